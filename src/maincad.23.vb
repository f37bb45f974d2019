' Removes wall-type records from the shared CadData table when they lie outside a floor's
' perimeter line, handling floors 1 to 3 in turn. Each floor is first checked for a perimeter
' record (type 300) and for wall-type records. Its walls are then copied to KabeData1, KabeData2
' or KabeData3, with matching counts, before any deletion. For each wall, the endpoints are placed
' in ZahyoX1, ZahyoY1, ZahyoX2 and ZahyoY2 and 多角形点内外 is called; a ZahyoGaiChk result of True
' zeroes the record. DataSeiri and GamenSaihyoji then run for that floor, and Kaidate decides
' after which floor the loop stops.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub 外周ライン外削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 外周ライン外削除ToolStripMenuItem.Click
        ' flg_kabe does three jobs in turn: a yes/no flag, then the backup row counter, then the
        ' count of deleted records.
        Dim flg_gairain, flg_kabe, No_kabe, a, Kai As Integer
        flg_gairain = 0
        No_kabe = 0
        flg_kabe = 0
        ' Cadデータの範囲外は、処理しない
        If LineCount = 0 Then Exit Sub
        ' Answering No leaves all data unchanged; the dialog's default button is Yes.
        If MessageBox.Show("外周ライン外の壁等を削除します。" & vbCr & _
                            vbCr & "予定外部分で、壁等が削除されるかもしれません。" & vbCr & _
                            "必ず、今の状態を保存してから、操作してください。" & vbCr & vbCr & _
                              "よろしいですか？" & vbCr & vbCr & _
                              "＜注意＞" & vbCr & _
                              "斜め方向外周ラインに対して、斜め方向壁の確認が" & vbCr & _
                              "正確で無い場合があります。", "確認", MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then Exit Sub
        ' 表示されてなければ、表示する
        If 床外周ライン表示ToolStripMenu.Checked = False Then
            床外周ライン表示ToolStripMenu.Checked = True
            ' Redrawing here makes the perimeter line visible before any deletion runs.
            Call GamenSaihyoji()
        End If
        ' 階毎に処理する
        For Kai = 1 To 3
            ' MMKai is set to the current floor before the routines called below run.
            MMKai = Kai
            flg_gairain = 0
            flg_kabe = 0
            ' 外周ラインがあるか
            ' 階にある壁等があるか　（本当は間仕切りも含めて調べる必要あり）
            For a = 1 To LineCount
                ' Column 0 holds the record type and column 8 the floor number; type 300 marks a
                ' perimeter line.
                If CadData(a, 0) = 300 And CadData(a, 8) = Kai Then flg_gairain = 1
                ' Types 4, 6 and 74 are the records treated as walls and similar items throughout
                ' this routine.
                If (CadData(a, 0) = 4 Or CadData(a, 0) = 6 Or CadData(a, 0) = 74) And CadData(a, 8) = Kai Then flg_kabe = 1
            Next a
            ' 外周ラインがない時
            If flg_gairain = 0 Then
                MessageBox.Show(Kai & " 階の外周ラインが、入力されていません。", "注意", _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning, _
                                MessageBoxDefaultButton.Button1)
                ' Exit For ends processing for this floor and for every higher floor, not just
                ' this one.
                Exit For
            End If
            ' 壁がない時
            If flg_kabe = 0 Then
                MessageBox.Show(Kai & " 階の壁等が、入力されていません。", "注意", _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning, _
                                MessageBoxDefaultButton.Button1)
                Exit For
            End If
            ' 壁の位置が外周外でないか判断
            flg_kabe = 0
            ' 該当階の壁等を探す（ａ）　　　　　（Ｐ１からの壁等を検索）
            For a = 1 To LineCount
                ' Backup rows start at 1. For example, the third matching wall on floor 2 goes to
                ' KabeData2(3, 0..29), with all 30 columns copied before any zeroing happens.
                If (CadData(a, 0) = 4 Or CadData(a, 0) = 6 Or CadData(a, 0) = 74) And CadData(a, 8) = Kai Then
                    ' 壁等をバックアップ
                    If Kai = 1 Then  '//  1階なら
                        flg_kabe = flg_kabe + 1
                        For No_kabe = 0 To 29
                            KabeData1(flg_kabe, No_kabe) = CadData(a, No_kabe)
                        Next No_kabe
                    ElseIf Kai = 2 Then  ''//　　2階なら
                        flg_kabe = flg_kabe + 1
                        For No_kabe = 0 To 29
                            KabeData2(flg_kabe, No_kabe) = CadData(a, No_kabe)
                        Next No_kabe
                    ElseIf Kai = 3 Then  ''//　　3階なら
                        flg_kabe = flg_kabe + 1
                        For No_kabe = 0 To 29
                            KabeData3(flg_kabe, No_kabe) = CadData(a, No_kabe)
                        Next No_kabe
                    End If
                End If
            Next a
            ' データ数の代入　kabedata1count, kabedata2count, kabedata3count
            If Kai = 1 Then
                ' This count of backed-up rows is reset to 0 further down if nothing on the floor
                ' gets deleted.
                KabeData1Count = flg_kabe
            ElseIf Kai = 2 Then
                KabeData2Count = flg_kabe
            ElseIf Kai = 3 Then
                KabeData3Count = flg_kabe
            End If
            flg_kabe = 0
            ' 該当階の壁等を探す（ｂ）　　　　　（Ｐ２からの壁等を検索）
            KabeNumber = 1
            Do
                ' 該当階の壁等を探す（ｂ）　　　　　（Ｐ２からの壁等を検索）
                For a = KabeNumber To LineCount
                    ' Starting at the cursor means each wall record is tested exactly once per
                    ' floor.
                    If (CadData(a, 0) = 4 Or CadData(a, 0) = 6 Or CadData(a, 0) = 74) And _
                        CadData(a, 8) = Kai Then
                        KabeNumber = a
                        ZahyoX1 = CadData(KabeNumber, 1)
                        ZahyoY1 = CadData(KabeNumber, 2)
                        ' A type 6 record supplies only columns 1 and 2, so both endpoints become
                        ' the same point; other types take the second point from columns 3 and 4.
                        If CadData(a, 0) = 6 Then
                            ZahyoX2 = CadData(KabeNumber, 1)
                            ZahyoY2 = CadData(KabeNumber, 2)
                        Else
                            ZahyoX2 = CadData(KabeNumber, 3)
                            ZahyoY2 = CadData(KabeNumber, 4)
                        End If
                        Exit For    '//  該当壁等を見つけた
                    End If
                Next a
                ' After a For loop finishes without Exit For, a equals LineCount + 1, which means
                ' no further wall record exists on this floor.
                If a > LineCount Then Exit Do
                ' 内外部で判断
                ZahyoGaiChk = False
                ' The coordinates set above are the input prepared for this call, and ZahyoGaiChk
                ' is the only result read back. It is cleared just before the call so a True left
                ' by an earlier record cannot carry over.
                Call 多角形点内外()
                ' 外部にある壁なら
                If ZahyoGaiChk = True Then
                    ' 壁等を削除
                    flg_kabe = flg_kabe + 1
                    ' Zeroing all 30 columns also sets the type to 0, so the record no longer
                    ' matches types 4, 6 or 74 for the rest of the scan.
                    For No_kabe = 0 To 29
                        CadData(KabeNumber, No_kabe) = 0
                    Next No_kabe
                End If
                ' Stopping at the last record keeps the cursor from moving past LineCount.
                If KabeNumber = LineCount Then Exit Do  '//  壁が見つからない時は無限ループを無くす
                KabeNumber = KabeNumber + 1
            Loop
            ' Runs once per floor after all deletions, so zeroed rows stay in CadData until this
            ' point.
            Call DataSeiri()
            Call GamenSaihyoji()
            ' データ数の代入　kabedata1count, kabedata2count, kabedata3count
            If flg_kabe = 0 Then
                ' When nothing was deleted, the backup count for that floor is reset to 0.
                MessageBox.Show(Kai & " 階、外周ライン外の壁等は、存在していません。", "情報", _
                                 MessageBoxButtons.OK, MessageBoxIcon.Information, _
                                 MessageBoxDefaultButton.Button1)
                If Kai = 1 Then
                    KabeData1Count = 0
                ElseIf Kai = 2 Then
                    KabeData2Count = 0
                ElseIf Kai = 3 Then
                    KabeData3Count = 0
                End If
            Else
                MessageBox.Show(Kai & " 階、外周ライン外の壁等を、" & flg_kabe & " 箇所　削除しました。" & vbCr & _
                    vbCr & "内容は、「壁入力」画面で、" & vbCr & _
                    "「表示」「外周ライン外ＤＡＴＡ削除確認」または" & vbCr & _
                    "上段「外周ライン外ＤＡＴＡ削除確認」ボタン（白丸緑下地）" & vbCr & _
                    "で、確認できます。" & vbCr & vbCr & _
                    "グレーで表示される壁等は、修正または保存できません。" & vbCr & _
                    "今までの内容を修正する場合は、再度、読込が必要です。" & vbCr & vbCr & _
                    "削除された斜め壁の場合、" & vbCr & _
                    "操作説明書＜ワンポイント＞の修正が、適当と思われます。", _
                                "情報", MessageBoxButtons.OK, _
                                 MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
            ' Kaidate selects the last floor processed: 0 stops after floor 1, 1 stops after floor
            ' 2, and any other value lets all three floors run.
            If Kaidate = 0 Then   '//   下から１層手動なら
                If Kai = 1 Then
                    Exit For
                End If
            ElseIf Kaidate = 1 Then   '//   真ん中１層手動なら
                If Kai = 2 Then
                    Exit For
                End If
            End If
        Next Kai
    End Sub

End Class
