' Tidies the square floors (四角床) and triangle floors (三角床) kept as rows of CadData, in two passes
' that the user confirms one at a time. The first pass counts the rows tagged with each floor
' number in column 9. It blanks every row of any square floor without exactly four rows, or of any
' triangle without exactly three, then runs DataSeiri and reports how far Kaku4Count and
' Kaku3Count dropped. The second pass walks each kind from the highest floor number down and works
' out a reference point for each floor. It sets J_ZahyoX/Y, Kaisu, JuhukuKobetuNo and
' JuhukuYukaSeiri and calls YukaJuhukuCHK, and when YukaJuhukuUMU comes back True that floor is
' blanked and DataSeiri runs again. Both paths end at CHKEND, which restores Kaisu and resets
' JuhukuYukaSeiri before GamenSaihyoji.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub 部屋整理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 部屋整理ToolStripMenuItem.Click
        Dim i
        Dim a As Integer
        Dim aa As Integer
        Dim ii As Integer
        ' The overlap pass overwrites Kaisu with each checked floor's column 8, so the entry value
        ' is saved here and put back at CHKEND.
        Dim KaisuSV As Integer = Kaisu
        ' With no floors of either kind there is nothing to check, so the handler returns before
        ' any data is touched.
        If Kaku4Count = 0 And Kaku3Count = 0 Then
            MessageBox.Show("四角床・三角床が存在していませんので、" & vbCr & "中止します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        If MessageBox.Show("四角床・三角床に不具合が生じている場合、ＤＡＴＡを整理します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            ' Answering No skips only the fault pass; DataSeiri at SEIRI still runs.
            GoTo SEIRI
        End If
        ' The counts before the pass; DataSeiri renumbers the floors, so fewer afterwards are the
        ' floors it removed.
        Dim Irekawari1 As Integer = Kaku4Count
        Dim Irekawari2 As Integer = Kaku3Count
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        If Kaku4Count <> 0 Then
            ' Floor numbers run from 1 to Kaku4Count, and the rows of type 2, 21 or 10 whose
            ' column 9 equals i make up square floor i.
            For i = 1 To Kaku4Count
                Dim Kakuyuka_Kazu As Integer = 0
                For a = 1 To LineCount
                    If (CadData(a, 0) = 2 Or CadData(a, 0) = 21 Or CadData(a, 0) = 10) And CadData(a, 9) = i Then
                        Kakuyuka_Kazu = Kakuyuka_Kazu + 1
                    End If
                Next
                ' A square floor is kept only with exactly four rows. Any other count, for example
                ' three, zeroes columns 0 to 29 of each of its rows, which leaves type 0, so those
                ' rows match no floor type afterwards.
                If Kakuyuka_Kazu <> 4 Then
                    For a = 1 To LineCount
                        If (CadData(a, 0) = 2 Or CadData(a, 0) = 21 Or CadData(a, 0) = 10) And CadData(a, 9) = i Then
                            For aa = 0 To 29
                                CadData(a, aa) = 0
                            Next
                        End If
                    Next
                End If
            Next
        End If
        If Kaku3Count <> 0 Then
            ' Triangle floors get the same check, with rows of type 5 or 51 kept only when there
            ' are exactly three.
            For i = 1 To Kaku3Count
                Dim Kakuyuka_Kazu As Integer = 0
                For a = 1 To LineCount
                    If (CadData(a, 0) = 5 Or CadData(a, 0) = 51) And CadData(a, 9) = i Then
                        Kakuyuka_Kazu = Kakuyuka_Kazu + 1
                    End If
                Next
                If Kakuyuka_Kazu <> 3 Then
                    For a = 1 To LineCount
                        If (CadData(a, 0) = 5 Or CadData(a, 0) = 51) And CadData(a, 9) = i Then
                            For aa = 0 To 29
                                CadData(a, aa) = 0
                            Next
                        End If
                    Next
                End If
            Next
        End If
SEIRI:
        ' The counts compared below are read after this call.
        DataSeiri()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        If Irekawari1 = Kaku4Count And Irekawari2 = Kaku3Count Then
            MessageBox.Show("四角床・三角床に不具合は、" & vbCr & "生じていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            If Irekawari1 > Kaku4Count Then
                MessageBox.Show("四角床に、不具合が生じていましたので、" & vbCr & Irekawari1 - Kaku4Count & " 箇所、削除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
            If Irekawari2 > Kaku3Count Then
                MessageBox.Show("三角床に、不具合が生じていましたので、" & vbCr & Irekawari2 - Kaku3Count & " 箇所、削除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
        End If

        ' From here Irekawari1 counts the overlapping floors removed.
        Irekawari1 = 0
        If MessageBox.Show("四角床・三角床が重複している場合、整理します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            ' The value 50000 in ii marks the skipped pass, so CHKEND restores state and redraws
            ' but returns before the overlap summary.
            ii = 50000
            GoTo CHKEND
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        If Kaku4Count <> 0 Then
NYukaKensuKai1:
            For i = Kaku4Count To 1 Step -1

                ' kYcount numbers this floor's rows of type 2 or 21 in CadData order; rows of type
                ' 10 are not counted in this pass.
                Dim kYcount As Integer = 0
                For a = 1 To LineCount
                    If (CadData(a, 0) = 2 Or CadData(a, 0) = 21) And CadData(a, 9) = i Then
                        kYcount = kYcount + 1
                        ' When column 11 is zero, each row is a segment from (col 1, col 2) to
                        ' (col 3, col 4). The four segments' bounding box is built with its
                        ' minimum in VWxx1/VWyy1 and its maximum in VWxx3/VWyy3.
                        If CadData(a, 11) = 0 Then
                            If kYcount = 1 Then
                                If CadData(a, 1) <= CadData(a, 3) Then
                                    VWxx1 = CadData(a, 1)
                                    VWxx3 = CadData(a, 3)
                                Else
                                    VWxx3 = CadData(a, 1)
                                    VWxx1 = CadData(a, 3)
                                End If

                                If CadData(a, 2) <= CadData(a, 4) Then
                                    VWyy1 = CadData(a, 2)
                                    VWyy3 = CadData(a, 4)
                                Else
                                    VWyy3 = CadData(a, 2)
                                    VWyy1 = CadData(a, 4)
                                End If
                            ElseIf kYcount = 2 Or kYcount = 3 Or kYcount = 4 Then
                                If CadData(a, 1) <= CadData(a, 3) Then
                                    If VWxx1 > CadData(a, 1) Then VWxx1 = CadData(a, 1)
                                    If VWxx3 < CadData(a, 3) Then VWxx3 = CadData(a, 3)
                                Else
                                    If VWxx1 > CadData(a, 3) Then VWxx1 = CadData(a, 3)
                                    If VWxx3 < CadData(a, 1) Then VWxx3 = CadData(a, 1)
                                End If

                                If CadData(a, 2) <= CadData(a, 4) Then
                                    If VWyy1 > CadData(a, 2) Then VWyy1 = CadData(a, 2)
                                    If VWyy3 < CadData(a, 4) Then VWyy3 = CadData(a, 4)

                                Else
                                    If VWyy1 > CadData(a, 4) Then VWyy1 = CadData(a, 4)
                                    If VWyy3 < CadData(a, 2) Then VWyy3 = CadData(a, 2)
                                End If
                            End If

                            If kYcount = 4 Then
                                ' This is the box centre, truncated toward zero to one decimal: x
                                ' from 0 to 3.05 gives 3.05*10/2 = 15.25, Fix gives 15, so 1.5.
                                J_ZahyoX = Fix((VWxx1 + VWxx3) * 10 / 2) / 10
                                J_ZahyoY = Fix((VWyy1 + VWyy3) * 10 / 2) / 10

                                Kaisu = CadData(a, 8)
                                ' YukaJuhukuCHK is called with Kaisu, JuhukuKobetuNo,
                                ' JuhukuYukaSeiri and J_ZahyoX/Y as set here, and its answer is
                                ' read from YukaJuhukuUMU. Mode 41 is used in this segment branch
                                ' and 42 in the corner branch.
                                JuhukuKobetuNo = i '重複消去：再配置時に、四角床・三角床Kobetuｗとなる。
                                JuhukuYukaSeiri = 41   '重複消去用 (-41)より通常負荷
                                YukaJuhukuCHK()
                                If YukaJuhukuUMU = True Then
                                    Irekawari1 = Irekawari1 + 1

                                    For ii = 1 To LineCount
                                        If (CadData(ii, 0) = 2 Or CadData(ii, 0) = 21) And CadData(ii, 9) = i Then
                                            For aa = 0 To 29
                                                CadData(ii, aa) = 0
                                            Next
                                        End If
                                    Next
                                    ' DataSeiri renumbers after floor i is blanked, so Kaku4Count
                                    ' may drop. While i is still below the new count, the walk
                                    ' restarts from the new top; otherwise it carries on downward
                                    ' from i - 1.
                                    DataSeiri()

                                    ' The flag is cleared so the next floor's check starts from
                                    ' False.
                                    YukaJuhukuUMU = False
                                    If i < Kaku4Count Then GoTo NYukaKensuKai1
                                End If
                                ' Once the fourth row is handled, no further rows are scanned for
                                ' this floor.
                                Exit For
                            End If
                        ElseIf CadData(a, 11) <> 0 Then
                            If kYcount = 1 Then
                                VWxx1 = CadData(a, 1)
                                VWyy1 = CadData(a, 2)
                            ElseIf kYcount = 2 Then
                                VWxx2 = CadData(a, 1)
                                VWyy2 = CadData(a, 2)
                            ElseIf kYcount = 3 Then
                                VWxx3 = CadData(a, 1)
                                VWyy3 = CadData(a, 2)
                            ElseIf kYcount = 4 Then
                                VWxx4 = CadData(a, 1)
                                VWyy4 = CadData(a, 2)
                                J_ZahyoX = Fix((VWxx1 + VWxx3) * 10 / 2) / 10
                                J_ZahyoY = Fix((VWyy1 + VWyy3) * 10 / 2) / 10
                                Kaisu = CadData(a, 8)
                                JuhukuKobetuNo = i '重複消去：再配置時に、四角床・三角床Kobetuｗとなる。
                                JuhukuYukaSeiri = 42   '重複消去用 (-42)より通常負荷
                                YukaJuhukuCHK()
                                If YukaJuhukuUMU = True Then

                                    Irekawari1 = Irekawari1 + 1
                                    For ii = 1 To LineCount
                                        If (CadData(ii, 0) = 2 Or CadData(ii, 0) = 21) And CadData(ii, 9) = i Then
                                            For aa = 0 To 29
                                                CadData(ii, aa) = 0
                                            Next
                                        End If
                                    Next
                                    DataSeiri()

                                    YukaJuhukuUMU = False
                                    ' This branch uses the same restart rule as the segment
                                    ' branch.
                                    If i < Kaku4Count Then GoTo NYukaKensuKai1
                                End If
                                Exit For
                            End If
                        End If
                    End If
                Next
            Next
        End If

        If Kaku3Count <> 0 Then
NYukaKensuKai:
            ' Triangle floors get the same downward walk with a restart, using mode 30.
            For i = Kaku3Count To 1 Step -1
                ' The rows' start points (col 1, col 2), in CadData order, become vertices 0, 1
                ' and 2.
                Dim sYcount As Integer = 0
                For a = 1 To LineCount
                    If (CadData(a, 0) = 5 Or CadData(a, 0) = 51) And CadData(a, 9) = i Then
                        sYcount = sYcount + 1
                        If sYcount = 1 Then
                            SankakuX(0) = CadData(a, 1)
                            SankakuY(0) = CadData(a, 2)
                        ElseIf sYcount = 2 Then
                            SankakuX(1) = CadData(a, 1)
                            SankakuY(1) = CadData(a, 2)
                        ElseIf sYcount = 3 Then
                            SankakuX(2) = CadData(a, 1)
                            SankakuY(2) = CadData(a, 2)
                            ' Goukei is the midpoint of vertices 1 and 2, and moving a third of
                            ' the way from it toward vertex 0 gives the centroid (x0+x1+x2)/3.
                            ' With x = 0, 3 and 6, Goukei is 4.5 and 4.5 - 4.5/3 gives 3.0. The
                            ' two branches differ only in the sign of the step, and Fix truncates
                            ' the result to one decimal.
                            Dim Goukei = (SankakuX(1) + SankakuX(2)) / 2

                            If SankakuX(0) < Goukei Then
                                J_ZahyoX = Fix((Goukei - ((Goukei - SankakuX(0)) / 3)) * 10) / 10
                            Else
                                J_ZahyoX = Fix((Goukei + ((SankakuX(0) - Goukei) / 3)) * 10) / 10
                            End If

                            Goukei = (SankakuY(1) + SankakuY(2)) / 2

                            If SankakuY(0) < Goukei Then
                                J_ZahyoY = Fix((Goukei - ((Goukei - SankakuY(0)) / 3)) * 10) / 10
                            Else
                                J_ZahyoY = Fix((Goukei + ((SankakuY(0) - Goukei) / 3)) * 10) / 10
                            End If
                            Kaisu = CadData(a, 8)
                            JuhukuKobetuNo = i '重複消去：再配置時に、四角床・三角床Kobetuｗとなる。
                            JuhukuYukaSeiri = 30   '重複消去用 (-30)より通常負荷
                            YukaJuhukuCHK()
                            If YukaJuhukuUMU = True Then

                                Irekawari1 = Irekawari1 + 1

                                For ii = 1 To LineCount
                                    If (CadData(ii, 0) = 5 Or CadData(ii, 0) = 51) And CadData(ii, 9) = i Then
                                        For aa = 0 To 29
                                            CadData(ii, aa) = 0
                                        Next
                                    End If
                                Next
                                DataSeiri()

                                YukaJuhukuUMU = False
                                ' DataSeiri has renumbered, so the walk restarts from the new
                                ' Kaku3Count when i is below it.
                                If i < Kaku3Count Then GoTo NYukaKensuKai
                            End If
                            ' Rows past the third one of this floor are not read.
                            Exit For
                        End If
                    End If
                Next
            Next
        End If

CHKEND:

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' Whether the pass ran or was skipped, JuhukuYukaSeiri goes back to 0 and Kaisu to its
        ' entry value before the redraw.
        JuhukuYukaSeiri = 0
        Kaisu = KaisuSV
        GamenSaihyoji()
        If ii = 50000 Then Exit Sub

        ' Irekawari1 holds the floors removed as overlaps by both the square walk and the triangle
        ' walk together.
        If Irekawari1 = 0 Then
            MessageBox.Show("四角床・三角床の重複箇所は、有りません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            MessageBox.Show("四角床・三角床の重複が、確認できましたので、" & vbCr & "削除しました。" & vbCr & vbCr & "箇所数＝  " & Irekawari1, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If

    End Sub

End Class
