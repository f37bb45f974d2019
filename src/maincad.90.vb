' Part of the main CAD form that moves data between the shared CadData rows and the controls of
' this form and of zokuseihensyu. LineSarch sets WorkLine, and the wall loader then copies that
' row's spec codes, direct strengths, reinforcement flag, joint and foundation grades and color
' into the editor. Computed strengths go through the KabeKyodo1 and KabeKyodo2 fields around
' KabeTuyosaSantei, so those fields must be set and read in that order. The remaining handlers
' work from control Tags and checkbox states: choosing the DXF origin, setting the ground factor,
' enabling a menu item when the backup file exists, and selecting the text of an entered field.
' The story cleanup zeroes CadData rows, then calls DataSeiri and GamenSaihyoji.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form


#Region " 壁仕様読込 "

    ''' <summary>
    ''' A result of 0 after LineSarch means no row was found, and the method only beeps. Columns 27,
    ''' 28 and 29 hold three wall spec codes, with -1 for an unused slot. Each code is paired with
    ''' the direct strength in column 13, 14 or 15.
    ''' </summary>
    Private Sub 壁仕様読込()
        ' Reset first so that a value left over from an earlier search cannot look like a hit.
        WorkLine = 0
        LineSarch()
        If WorkLine > 0 Then
            '壁情報有り
            'コンボボックス初期化
            If CadData(WorkLine, 27) = -1 Then
                ' An unused slot clears the combo selection and shows a computed strength of "0"
                ' in the label.
                zokuseihensyu.Combo耐震Ｃｏｎ1.SelectedIndex = -1
                zokuseihensyu.Label耐震Ｃｏｎ1.Text = "0"
                zokuseihensyu.Text耐力1.Text = "0"
                zokuseihensyu.Label耐震Ｃｏｎ1.Visible = True
                zokuseihensyu.Text耐力1.Visible = False
            Else
                For i As Integer = 0 To zokuseihensyu.Combo耐震Ｃｏｎ1.Items.Count - 1
                    ' The code is matched against the item text up to its first space. Str(60)
                    ' gives " 60", Trim makes it "60", and that matches an item such as "60 …". If
                    ' no item matches, the combo text is left as it was.
                    If (Trim(Str(CadData(WorkLine, 27))) = Microsoft.VisualBasic.Left(zokuseihensyu.Combo耐震Ｃｏｎ1.Items(i).ToString, InStr(zokuseihensyu.Combo耐震Ｃｏｎ1.Items(i).ToString, " ") - 1)) Then
                        zokuseihensyu.Combo耐震Ｃｏｎ1.Text = zokuseihensyu.Combo耐震Ｃｏｎ1.Items(i).ToString
                        Exit For
                    End If
                Next

                ' Code 60 takes a strength entered by hand. The value in column 13 goes into the
                ' visible text box, and the computed label is hidden and zeroed.
                If Val(CadData(WorkLine, 27)) = 60 Then
                    zokuseihensyu.Text耐力1.Text = CadData(WorkLine, 13)
                    zokuseihensyu.Text耐力1.Visible = True
                    zokuseihensyu.Label耐震Ｃｏｎ1.Text = "0"
                    zokuseihensyu.Label耐震Ｃｏｎ1.Visible = False
                Else
                    ' The label is filled from KabeKyodo2 after KabeTuyosaSantei runs, so
                    ' KabeKyodo1 has to hold this slot's code before the call.
                    KabeKyodo1 = CadData(WorkLine, 27)
                    KabeTuyosaSantei()
                    zokuseihensyu.Label耐震Ｃｏｎ1.Text = KabeKyodo2
                    zokuseihensyu.Label耐震Ｃｏｎ1.Visible = True
                    zokuseihensyu.Text耐力1.Text = "0"
                    zokuseihensyu.Text耐力1.Visible = False

                End If

            End If

            ' Second slot, the same logic using spec column 28 and strength column 14.
            If CadData(WorkLine, 28) = -1 Then
                zokuseihensyu.Combo耐震Ｃｏｎ2.SelectedIndex = -1
                zokuseihensyu.Label耐震Ｃｏｎ2.Text = "0"
                zokuseihensyu.Text耐力2.Text = "0"
                zokuseihensyu.Label耐震Ｃｏｎ2.Visible = True
                zokuseihensyu.Text耐力2.Visible = False
            Else
                For i As Integer = 0 To zokuseihensyu.Combo耐震Ｃｏｎ2.Items.Count - 1
                    If (Trim(Str(CadData(WorkLine, 28))) = Microsoft.VisualBasic.Left(zokuseihensyu.Combo耐震Ｃｏｎ2.Items(i).ToString, InStr(zokuseihensyu.Combo耐震Ｃｏｎ2.Items(i).ToString, " ") - 1)) Then
                        zokuseihensyu.Combo耐震Ｃｏｎ2.Text = zokuseihensyu.Combo耐震Ｃｏｎ2.Items(i).ToString
                        Exit For
                    End If
                Next

                If Val(CadData(WorkLine, 28)) = 60 Then
                    zokuseihensyu.Text耐力2.Text = CadData(WorkLine, 14)
                    zokuseihensyu.Text耐力2.Visible = True
                    zokuseihensyu.Label耐震Ｃｏｎ2.Text = "0"
                    zokuseihensyu.Label耐震Ｃｏｎ2.Visible = False
                Else
                    KabeKyodo1 = CadData(WorkLine, 28)
                    KabeTuyosaSantei()
                    zokuseihensyu.Label耐震Ｃｏｎ2.Text = KabeKyodo2
                    zokuseihensyu.Label耐震Ｃｏｎ2.Visible = True
                    zokuseihensyu.Text耐力2.Text = "0"
                    zokuseihensyu.Text耐力2.Visible = False

                End If

            End If

            ' Third slot, the same logic using spec column 29 and strength column 15.
            If CadData(WorkLine, 29) = -1 Then
                zokuseihensyu.Combo耐震Ｃｏｎ3.SelectedIndex = -1
                zokuseihensyu.Label耐震Ｃｏｎ3.Text = "0"
                zokuseihensyu.Text耐力3.Text = "0"
                zokuseihensyu.Label耐震Ｃｏｎ3.Visible = True
                zokuseihensyu.Text耐力3.Visible = False
            Else
                For i As Integer = 0 To zokuseihensyu.Combo耐震Ｃｏｎ3.Items.Count - 1
                    If (Trim(Str(CadData(WorkLine, 29))) = Microsoft.VisualBasic.Left(zokuseihensyu.Combo耐震Ｃｏｎ3.Items(i).ToString, InStr(zokuseihensyu.Combo耐震Ｃｏｎ3.Items(i).ToString, " ") - 1)) Then
                        zokuseihensyu.Combo耐震Ｃｏｎ3.Text = zokuseihensyu.Combo耐震Ｃｏｎ3.Items(i).ToString
                        Exit For
                    End If
                Next

                If Val(CadData(WorkLine, 29)) = 60 Then
                    zokuseihensyu.Text耐力3.Text = CadData(WorkLine, 15)
                    zokuseihensyu.Text耐力3.Visible = True
                    zokuseihensyu.Label耐震Ｃｏｎ3.Text = "0"
                    zokuseihensyu.Label耐震Ｃｏｎ3.Visible = False
                Else
                    KabeKyodo1 = CadData(WorkLine, 29)
                    KabeTuyosaSantei()
                    zokuseihensyu.Label耐震Ｃｏｎ3.Text = KabeKyodo2
                    zokuseihensyu.Label耐震Ｃｏｎ3.Visible = True
                    zokuseihensyu.Text耐力3.Text = "0"
                    zokuseihensyu.Text耐力3.Visible = False

                End If

            End If

            ' Only the value 100 in column 26 selects the reinforced radio button; every other
            ' value selects the current-state one.
            If CadData(WorkLine, 26) = 100 Then
                zokuseihensyu.Radio補強.Checked = True
            Else
                zokuseihensyu.Radio現況.Checked = True
            End If
            ' Column 16 values 0 to 4 set the joint spec text. Any other value leaves the combo
            ' text unchanged.
            If CadData(WorkLine, 16) = 0 Then
                zokuseihensyu.Combo耐震Ｃｏｎ4.Text = "概要の接合部仕様"
            ElseIf CadData(WorkLine, 16) = 1 Then
                zokuseihensyu.Combo耐震Ｃｏｎ4.Text = "接合部　Ⅰ"
            ElseIf CadData(WorkLine, 16) = 2 Then
                zokuseihensyu.Combo耐震Ｃｏｎ4.Text = "接合部　Ⅱ"
            ElseIf CadData(WorkLine, 16) = 3 Then
                zokuseihensyu.Combo耐震Ｃｏｎ4.Text = "接合部　Ⅲ"
            ElseIf CadData(WorkLine, 16) = 4 Then
                zokuseihensyu.Combo耐震Ｃｏｎ4.Text = "接合部　Ⅳ"
            End If
            ' Column 23 values 0 to 3 set the foundation spec text. Any other value leaves the
            ' combo text unchanged.
            If CadData(WorkLine, 23) = 0 Then
                zokuseihensyu.Combo耐震Ｃｏｎ5.Text = "概要の基礎仕様"
            ElseIf CadData(WorkLine, 23) = 1 Then
                zokuseihensyu.Combo耐震Ｃｏｎ5.Text = "基礎　Ⅰ"
            ElseIf CadData(WorkLine, 23) = 2 Then
                zokuseihensyu.Combo耐震Ｃｏｎ5.Text = "基礎　Ⅱ"
            ElseIf CadData(WorkLine, 23) = 3 Then
                zokuseihensyu.Combo耐震Ｃｏｎ5.Text = "基礎　Ⅲ"
            End If
            ' Column 9 values 11 to 19 select color radios 1 to 9, so 15 selects Radio色5. Every
            ' other value, 0 included, falls to Radio色0.
            If Val(CadData(WorkLine, 9)) = 11 Then
                zokuseihensyu.Radio色1.Checked = True
            ElseIf Val(CadData(WorkLine, 9)) = 12 Then
                zokuseihensyu.Radio色2.Checked = True
            ElseIf Val(CadData(WorkLine, 9)) = 13 Then
                zokuseihensyu.Radio色3.Checked = True
            ElseIf Val(CadData(WorkLine, 9)) = 14 Then
                zokuseihensyu.Radio色4.Checked = True
            ElseIf Val(CadData(WorkLine, 9)) = 15 Then
                zokuseihensyu.Radio色5.Checked = True
            ElseIf Val(CadData(WorkLine, 9)) = 16 Then
                zokuseihensyu.Radio色6.Checked = True
            ElseIf Val(CadData(WorkLine, 9)) = 17 Then
                zokuseihensyu.Radio色7.Checked = True
            ElseIf Val(CadData(WorkLine, 9)) = 18 Then
                zokuseihensyu.Radio色8.Checked = True
            ElseIf Val(CadData(WorkLine, 9)) = 19 Then
                zokuseihensyu.Radio色9.Checked = True
            Else
                zokuseihensyu.Radio色0.Checked = True
            End If
            ' After a load, the spec-load checkbox is returned to the default control color and
            ' unchecked.
            zokuseihensyu.Check仕様読込.BackColor = Color.FromKnownColor(KnownColor.Control)
            zokuseihensyu.Check仕様読込.Checked = False
        Else
            ' No wall row was found, so no editor control is touched.
            Console.Beep()
        End If


    End Sub


#End Region

#Region " 液状化、３間、セットバックにより地震係数へ反映 "

    ''' <summary>
    ''' Both checkboxes share this handler. Only when both are checked is option 2 forced with a
    ''' factor of 1.5 and option 1 locked. Any other combination re-enables and selects option 1 and
    ''' clears the factor text, which also overwrites anything typed there.
    ''' </summary>
    Private Sub Check震度液状_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        Check震度液状1.CheckedChanged, Check震度液状2.CheckedChanged

        If Check震度液状1.Checked And Check震度液状2.Checked Then
            Radio地盤割増2.Checked = True
            Text地盤割増係数.Text = "1.5"
            Radio地盤割増1.Enabled = False
        Else
            Radio地盤割増1.Enabled = True
            Radio地盤割増1.Checked = True
            Text地盤割増係数.Text = ""
        End If

    End Sub


#End Region

#Region " 操作 - 読込（ＤＸＦ読込 - 原点指定）イベント "

    ''' <summary>
    ''' All five origin menu items share this handler. The clicked item's Tag must be stored in
    ''' DXF_GentenIchi before 読込操作DXF runs, so the read uses that origin.
    ''' </summary>
    Private Sub ＤＸＦ読込原点ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        原点左上ToolStripMenuItem.Click, 原点左下ToolStripMenuItem.Click, 原点中央ToolStripMenuItem.Click, 原点右上ToolStripMenuItem.Click, 原点右下ToolStripMenuItem.Click

        DXF_GentenIchi = sender.tag
        読込操作DXF()

    End Sub

#End Region

#Region " 操作 - 読込（バックＤＡＴＡ表示）イベント "

    ''' <summary>
    ''' Runs on each hover, so the item's state follows whether WorkBack.Datn exists in KihonFolder
    ''' at that moment.
    ''' </summary>
    Private Sub バックＤＡＴＡ読込ToolStripMenuItem_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バックＤＡＴＡ読込ToolStripMenuItem.MouseEnter
        Dim FILE_NAME As String
        Dim buf As String
        FILE_NAME = KihonFolder & "\" & "WorkBack.Datn"
        buf = Dir(FILE_NAME)
        ' Dir returns an empty string when no file matches the path.
        If buf = "" Then
            保存ＤＡＴＡ読込ToolStripMenuItem.Enabled = False
        Else
            保存ＤＡＴＡ読込ToolStripMenuItem.Enabled = True
        End If


    End Sub

#End Region


#Region " 操作 - ＤＡＴＡ - 階上ＤＡＴＡ削除 "

    ''' <summary>
    ''' Runs only when some row sits on a story above the configured count and the user answers Yes;
    ''' otherwise nothing changes.
    ''' </summary>
    Private Sub 階上ＤＡＴＡ削除()
        Dim index1 As Integer
        Dim index2 As Integer

        '該当あるか？
        If LineCount = 0 Then Exit Sub
        ' The scan covers rows 0 through LineCount inclusive. With Kaidate = 1, a row whose column
        ' 8 is 3 or more counts as above.
        For index1 = 0 To LineCount
            If CadData(index1, 8) >= Kaidate + 2 Then
                Exit For
            End If
        Next
        ' If the loop finished without Exit For, index1 ends at LineCount + 1, meaning no row
        ' qualified.
        If index1 = LineCount + 1 Then Exit Sub

        If MessageBox.Show("設定の階数より、上の階にＤＡＴＡが存在します。" & _
                            vbCr & vbCr & "階上のＤＡＴＡを全て削除します。" & _
                            vbCr & vbCr & "よろしいですか？", "確認", _
                             MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                             MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then Exit Sub

        ' All 30 columns (0 to 29) are zeroed for rows above the story count. Rows whose column 0
        ' is 8 are zeroed too, whatever their story.
        For index1 = 0 To LineCount
            If CadData(index1, 8) >= Kaidate + 2 Or CadData(index1, 0) = 8 Then
                For index2 = 0 To 29
                    CadData(index1, index2) = 0
                Next
            End If
        Next
        ' Rows are zeroed in place, then HozonCHK is set and DataSeiri and GamenSaihyoji are
        ' called in that order.
        HozonCHK = True
        DataSeiri()
        GamenSaihyoji()


    End Sub

#End Region

#Region " 基本情報　テキストボックスエンター(Text---_Enter) "

    ''' <summary>
    ''' One Enter handler serves every listed text box. Each box's Tag, from 1 to 24, picks which
    ''' box gets SelectAll, so a new box needs a matching Tag and branch. An unlisted Tag selects
    ''' nothing.
    ''' </summary>
    Private Sub Text建物名称_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    Text調査年月日1.Enter, Text調査年月日2.Enter, Text調査年月日3.Enter, TextVER1.Enter, TextVER2.Enter, TextVER3.Enter, _
        Text地盤注意事項.Enter, Text地形注意事項.Enter, Text基礎注意事項.Enter, Textその他注意事項.Enter, _
        Text１間寸法.Enter, Text最深積雪量.Enter, Text診断者電話.Enter, Text診断者連絡先.Enter, _
            Text建物名称.Enter, Text所在地.Enter, Text診断者所属.Enter, Text診断者名前.Enter, Text講習番号.Enter, Text公共団体.Enter, _
            Text依頼者.Enter, Text地域係数他.Enter, Text築年.Enter, Text地盤割増係数.Enter

        If sender.tag = 1 Then
            Text建物名称.SelectAll()
        ElseIf sender.tag = 2 Then
            Text所在地.SelectAll()
        ElseIf sender.tag = 3 Then
            Text依頼者.SelectAll()
        ElseIf sender.tag = 4 Then
            Text地域係数他.SelectAll()
        ElseIf sender.tag = 5 Then
            Text診断者名前.SelectAll()
        ElseIf sender.tag = 6 Then
            Text公共団体.SelectAll()
        ElseIf sender.tag = 7 Then
            Text講習番号.SelectAll()
        ElseIf sender.tag = 8 Then
            Text診断者所属.SelectAll()
        ElseIf sender.tag = 9 Then
            Text診断者連絡先.SelectAll()
        ElseIf sender.tag = 10 Then
            Text診断者電話.SelectAll()
        ElseIf sender.tag = 11 Then
            Text築年.SelectAll()
        ElseIf sender.tag = 12 Then
            Text地盤割増係数.SelectAll()
        ElseIf sender.tag = 13 Then
            Text１間寸法.SelectAll()
        ElseIf sender.tag = 14 Then
            Text最深積雪量.SelectAll()

        ElseIf sender.tag = 15 Then
            Text調査年月日1.SelectAll()
        ElseIf sender.tag = 16 Then
            Text調査年月日2.SelectAll()
        ElseIf sender.tag = 17 Then
            Text調査年月日3.SelectAll()
        ElseIf sender.tag = 18 Then
            TextVER1.SelectAll()
        ElseIf sender.tag = 19 Then
            TextVER2.SelectAll()
        ElseIf sender.tag = 20 Then
            TextVER3.SelectAll()

        ElseIf sender.tag = 21 Then
            Text地盤注意事項.SelectAll()
        ElseIf sender.tag = 22 Then
            Text地形注意事項.SelectAll()
        ElseIf sender.tag = 23 Then
            Text基礎注意事項.SelectAll()
        ElseIf sender.tag = 24 Then
            Textその他注意事項.SelectAll()
        End If
        ' When focus arrives while a mouse button is held, m_bFlag is set to True. This handler
        ' never clears it.
        If MouseButtons <> Windows.Forms.MouseButtons.None Then
            m_bFlag = True
        End If
    End Sub

#End Region

End Class
