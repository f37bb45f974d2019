' Snaps the working point WX/WY to the nearest segment endpoint within Gosa of it, taking
' candidates from the per-floor background arrays DxfData1 to DxfData3, the plan-line array
' CadData and the temporary-line array ItijiData. Which arrays are searched and which records
' qualify depend on the checked menu items, the floor number Kaisu, the upper/lower floor radio
' buttons, WorkSentakuSyile and WorkStyle. Each qualifying endpoint goes into a local table with
' its distance, and a scan keeps the first one with the smallest distance. On a hit WX/WY are
' overwritten with that endpoint and TanTenChk is set True; on a miss the console beeps. All
' inputs and outputs are form-level fields, so WX/WY must hold the cursor position on entry.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Security.Cryptography.X509Certificates
Imports System.Text.RegularExpressions.Regex
Imports System.Media
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '─────────────────────────────────
    Private Sub TanTen()
        ' Any runtime error in the search jumps to the warning box at the end. WX/WY keep whatever
        ' value they held at that moment, which may already be a snapped point.
        On Error GoTo onerror

        ' These are late-bound Object variables. TantenCount is the number of candidates stored so
        ' far. TanTen is the distance of the best candidate, and it stays 0 until a candidate is
        ' picked.
        Dim TantenCount, TanTen As Object
        TantenCount = 0 : TanTen = 0
        ' This table has no declared type, so its elements are Object. Column 0 holds the endpoint
        ' X, column 1 its Y and column 2 its distance from the cursor. Rows start at 1, and row 0
        ' is unused.
        Dim TanTenPnt(200, 2)
        Dim ni, Tno As Integer
        ' The cursor position is saved before any snap moves WX/WY. Later searches restore it so
        ' that they measure from the cursor, not from an earlier snap.
        Dim CurX, CurY As Object
        CurX = WX : CurY = WY

RETRY:
        ' This path runs when either background display item is checked. If neither is checked but
        ' the plain display item is, the search starts directly at the 一般表示 label. If none of the
        ' three is checked, the method beeps.
        If 一般バックデータ表示ToolStripMenuItem.Checked Or バックデータ表示ToolStripMenuItem.Checked Then

            ' Each floor first searches its own background array and then, depending on the radio
            ' buttons, one neighbouring floor's array. A Kaisu outside 1 to 3 matches no branch
            ' and falls through to the beep.
            If Kaisu = 1 Then
                If DxfData1count > 0 Then
                    ' Each background record is one segment. Columns 1-2 hold one end and columns
                    ' 3-4 the other. Tno = 1 reads columns 1 and 2, and Tno = 2 reads columns 3
                    ' and 4.
                    For ni = 1 To DxfData1count
                        For Tno = 1 To 2
                            ' The hit test is a square box of half-width Gosa, not a circle. For
                            ' example, with Gosa = 5 and the cursor at (100,100), the point
                            ' (104,104) passes even though its distance of about 5.66 is larger
                            ' than Gosa.
                            If WX - Gosa <= DxfData1(ni, Tno * 2 - 1) And DxfData1(ni, Tno * 2 - 1) <= WX + Gosa And WY - Gosa <= DxfData1(ni, Tno * 2) And DxfData1(ni, Tno * 2) <= WY + Gosa Then
                                TantenCount = TantenCount + 1
                                TanTenPnt(TantenCount, 0) = DxfData1(ni, Tno * 2 - 1)
                                TanTenPnt(TantenCount, 1) = DxfData1(ni, Tno * 2)
                                ' The distance is Euclidean. For the cursor at (100,100) and the
                                ' endpoint (104,103) it is sqrt(16+9) = 5. The smallest value
                                ' later decides the snap.
                                TanTenPnt(TantenCount, 2) = Math.Sqrt(((WX - DxfData1(ni, Tno * 2 - 1)) ^ 2) + ((WY - DxfData1(ni, Tno * 2)) ^ 2))
                                ' The search stops at the 20th candidate. Endpoints after that are
                                ' never compared, so a nearer point later in the array can be
                                ' missed.
                                If TantenCount = 20 Then GoTo SEARCHEND1
                            End If
                        Next
                    Next
                End If

                ' On floor 1 the only neighbour is the upper floor, which is DxfData2. The
                ' lower-floor radio button has no effect here.
                If RadioButton上階.Checked And DxfData2count > 0 Then
                    For ni = 1 To DxfData2count
                        For Tno = 1 To 2
                            If WX - Gosa <= DxfData2(ni, Tno * 2 - 1) And DxfData2(ni, Tno * 2 - 1) <= WX + Gosa And WY - Gosa <= DxfData2(ni, Tno * 2) And DxfData2(ni, Tno * 2) <= WY + Gosa Then
                                TantenCount = TantenCount + 1
                                TanTenPnt(TantenCount, 0) = DxfData2(ni, Tno * 2 - 1)
                                TanTenPnt(TantenCount, 1) = DxfData2(ni, Tno * 2)
                                TanTenPnt(TantenCount, 2) = Math.Sqrt(((WX - DxfData2(ni, Tno * 2 - 1)) ^ 2) + ((WY - DxfData2(ni, Tno * 2)) ^ 2))
                                If TantenCount = 20 Then GoTo SEARCHEND1
                            End If
                        Next
                    Next
                End If

                ' When the plain display is also checked, a miss here still lets the plan and
                ' temporary lines be searched. Otherwise the method beeps and leaves WX/WY at the
                ' cursor.
                If TantenCount = 0 Then
                    If 一般バックデータ表示ToolStripMenuItem.Checked Then GoTo 一般表示 Else GoTo TanTenChkEND
                End If
SEARCHEND1:
                ' This scan picks the minimum. The first candidate seeds WX/WY/TanTen, and a later
                ' one replaces it only if its distance is strictly smaller, so on a tie the
                ' earlier array position wins.
                For ni = 1 To TantenCount
                    If ni = 1 Then
                        WX = TanTenPnt(ni, 0) : WY = TanTenPnt(ni, 1) : TanTen = TanTenPnt(ni, 2)
                    Else
                        If TanTen > TanTenPnt(ni, 2) Then
                            WX = TanTenPnt(ni, 0) : WY = TanTenPnt(ni, 1) : TanTen = TanTenPnt(ni, 2)
                        End If
                    End If
                Next
                ' When 一般バックデータ表示 is checked, the plan-line search follows. WX/WY are set
                ' back to the cursor there, so that search and its distances are cursor-based.
                ' TantenCount and TanTen carry over into it.
                TanTenChk = True : If 一般バックデータ表示ToolStripMenuItem.Checked Then GoTo 一般表示 Else Exit Sub
            ElseIf Kaisu = 2 Then
                ' Floor 2 searches DxfData2 first. The lower and upper choices below are
                ' exclusive: when the lower-floor button is checked, DxfData3 is not searched.
                If DxfData2count > 0 Then
                    For ni = 1 To DxfData2count
                        For Tno = 1 To 2
                            If WX - Gosa <= DxfData2(ni, Tno * 2 - 1) And DxfData2(ni, Tno * 2 - 1) <= WX + Gosa And WY - Gosa <= DxfData2(ni, Tno * 2) And DxfData2(ni, Tno * 2) <= WY + Gosa Then
                                TantenCount = TantenCount + 1
                                TanTenPnt(TantenCount, 0) = DxfData2(ni, Tno * 2 - 1)
                                TanTenPnt(TantenCount, 1) = DxfData2(ni, Tno * 2)
                                TanTenPnt(TantenCount, 2) = Math.Sqrt(((WX - DxfData2(ni, Tno * 2 - 1)) ^ 2) + ((WY - DxfData2(ni, Tno * 2)) ^ 2))
                                If TantenCount = 20 Then GoTo SEARCHEND2
                            End If
                        Next
                    Next
                End If

                If RadioButton下階.Checked And DxfData1count > 0 Then
                    For ni = 1 To DxfData1count
                        For Tno = 1 To 2
                            If WX - Gosa <= DxfData1(ni, Tno * 2 - 1) And DxfData1(ni, Tno * 2 - 1) <= WX + Gosa And WY - Gosa <= DxfData1(ni, Tno * 2) And DxfData1(ni, Tno * 2) <= WY + Gosa Then
                                TantenCount = TantenCount + 1
                                TanTenPnt(TantenCount, 0) = DxfData1(ni, Tno * 2 - 1)
                                TanTenPnt(TantenCount, 1) = DxfData1(ni, Tno * 2)
                                TanTenPnt(TantenCount, 2) = Math.Sqrt(((WX - DxfData1(ni, Tno * 2 - 1)) ^ 2) + ((WY - DxfData1(ni, Tno * 2)) ^ 2))
                                If TantenCount = 20 Then GoTo SEARCHEND2
                            End If
                        Next
                    Next
                ElseIf RadioButton上階.Checked And DxfData3count > 0 Then
                    ' The upper neighbour of floor 2 is DxfData3. It is searched only when the
                    ' lower-floor button is not checked.
                    For ni = 1 To DxfData3count
                        For Tno = 1 To 2
                            If WX - Gosa <= DxfData3(ni, Tno * 2 - 1) And DxfData3(ni, Tno * 2 - 1) <= WX + Gosa And WY - Gosa <= DxfData3(ni, Tno * 2) And DxfData3(ni, Tno * 2) <= WY + Gosa Then
                                TantenCount = TantenCount + 1
                                TanTenPnt(TantenCount, 0) = DxfData3(ni, Tno * 2 - 1)
                                TanTenPnt(TantenCount, 1) = DxfData3(ni, Tno * 2)
                                TanTenPnt(TantenCount, 2) = Math.Sqrt(((WX - DxfData3(ni, Tno * 2 - 1)) ^ 2) + ((WY - DxfData3(ni, Tno * 2)) ^ 2))
                                If TantenCount = 20 Then GoTo SEARCHEND2
                            End If
                        Next
                    Next
                End If


                ' This is the same fallback as floor 1: go on to the plan lines if the plain
                ' display is also checked, otherwise beep.
                If TantenCount = 0 Then
                    If 一般バックデータ表示ToolStripMenuItem.Checked Then GoTo 一般表示 Else GoTo TanTenChkEND
                End If
SEARCHEND2:
                For ni = 1 To TantenCount
                    If ni = 1 Then
                        WX = TanTenPnt(ni, 0) : WY = TanTenPnt(ni, 1) : TanTen = TanTenPnt(ni, 2)
                    Else
                        If TanTen > TanTenPnt(ni, 2) Then
                            WX = TanTenPnt(ni, 0) : WY = TanTenPnt(ni, 1) : TanTen = TanTenPnt(ni, 2)
                        End If
                    End If
                Next
                TanTenChk = True : If 一般バックデータ表示ToolStripMenuItem.Checked Then GoTo 一般表示 Else Exit Sub
            ElseIf Kaisu = 3 Then
                ' Floor 3 has only a lower neighbour, DxfData2. The upper-floor button is ignored
                ' here.
                If DxfData3count > 0 Then
                    For ni = 1 To DxfData3count
                        For Tno = 1 To 2
                            If WX - Gosa <= DxfData3(ni, Tno * 2 - 1) And DxfData3(ni, Tno * 2 - 1) <= WX + Gosa And WY - Gosa <= DxfData3(ni, Tno * 2) And DxfData3(ni, Tno * 2) <= WY + Gosa Then
                                TantenCount = TantenCount + 1
                                TanTenPnt(TantenCount, 0) = DxfData3(ni, Tno * 2 - 1)
                                TanTenPnt(TantenCount, 1) = DxfData3(ni, Tno * 2)
                                TanTenPnt(TantenCount, 2) = Math.Sqrt(((WX - DxfData3(ni, Tno * 2 - 1)) ^ 2) + ((WY - DxfData3(ni, Tno * 2)) ^ 2))
                                If TantenCount = 20 Then GoTo SEARCHEND3
                            End If
                        Next
                    Next
                End If

                If RadioButton下階.Checked And DxfData2count > 0 Then
                    For ni = 1 To DxfData2count
                        For Tno = 1 To 2
                            If WX - Gosa <= DxfData2(ni, Tno * 2 - 1) And DxfData2(ni, Tno * 2 - 1) <= WX + Gosa And WY - Gosa <= DxfData2(ni, Tno * 2) And DxfData2(ni, Tno * 2) <= WY + Gosa Then
                                TantenCount = TantenCount + 1
                                TanTenPnt(TantenCount, 0) = DxfData2(ni, Tno * 2 - 1)
                                TanTenPnt(TantenCount, 1) = DxfData2(ni, Tno * 2)
                                TanTenPnt(TantenCount, 2) = Math.Sqrt(((WX - DxfData2(ni, Tno * 2 - 1)) ^ 2) + ((WY - DxfData2(ni, Tno * 2)) ^ 2))
                                If TantenCount = 20 Then GoTo SEARCHEND3
                            End If
                        Next
                    Next
                End If


                If TantenCount = 0 Then
                    If 一般バックデータ表示ToolStripMenuItem.Checked Then GoTo 一般表示 Else GoTo TanTenChkEND
                End If
SEARCHEND3:
                For ni = 1 To TantenCount
                    If ni = 1 Then
                        WX = TanTenPnt(ni, 0) : WY = TanTenPnt(ni, 1) : TanTen = TanTenPnt(ni, 2)
                    Else
                        If TanTen > TanTenPnt(ni, 2) Then
                            WX = TanTenPnt(ni, 0) : WY = TanTenPnt(ni, 1) : TanTen = TanTenPnt(ni, 2)
                        End If
                    End If
                Next
                ' This method never sets TanTenChk back to False. On a miss it keeps whatever
                ' value it had before the call.
                TanTenChk = True : If 一般バックデータ表示ToolStripMenuItem.Checked Then GoTo 一般表示 Else Exit Sub
            End If
        ElseIf 一般表示ToolStripMenuItem.Checked Then
一般表示:
            ' Entry point for the plan-line search. It is reached directly or through GoTo from
            ' the background search, and in both cases the distances are measured from the saved
            ' cursor.
            WX = CurX : WY = CurY

            ' With no plan lines this skips straight to the temporary-line search.
            If LineCount = 0 Then GoTo 自動端点取り終了
            For ni = 1 To LineCount
                ' When the auxiliary-line display item is unchecked, records whose column 0 equals
                ' 1 are skipped as a whole. The GoTo jumps to the label placed just before this
                ' loop's Next.
                If 補助線表示ToolStripMenuItem.Checked = False And CadData(ni, 0) = 1 Then GoTo TanTenCheckEnd
                ' CadData uses the same layout for its endpoints, columns 1 to 4. Column 0 holds a
                ' code that the branches below filter on, and column 8 holds a floor number that
                ' is compared with Kaisu.
                For Tno = 1 To 2

                    '───IF文が多いため　ここに記入するif文は全部なめると思って下さい

                    '─point選択時─────────────────────────────────
                    If WorkSentakuSyile = 0 Then
                        '───ディメンション時」
                        If WorkStyle = 31 Then
                            ' In WorkStyle 31, only codes 1, 2 and 5 on the current floor count.
                            If WX - Gosa <= CadData(ni, Tno * 2 - 1) And CadData(ni, Tno * 2 - 1) <= WX + Gosa And WY - Gosa <= CadData(ni, Tno * 2) And CadData(ni, Tno * 2) <= WY + Gosa Then
                                If (CadData(ni, 0) = 1 Or CadData(ni, 0) = 2 Or CadData(ni, 0) = 5) And CadData(ni, 8) = Kaisu Then
                                    TantenCount = TantenCount + 1
                                    TanTenPnt(TantenCount, 0) = CadData(ni, Tno * 2 - 1)
                                    TanTenPnt(TantenCount, 1) = CadData(ni, Tno * 2)
                                    TanTenPnt(TantenCount, 2) = Math.Sqrt(((WX - CadData(ni, Tno * 2 - 1)) ^ 2) + ((WY - CadData(ni, Tno * 2)) ^ 2))
                                    If TantenCount = 20 Then GoTo SEARCHEND
                                End If
                            End If
                            '───銅筋伏図時
                        ElseIf WorkStyle = 301 Then
                            ' WorkStyle 301 accepts only code 300 on the current floor, so any
                            ' other record is never snapped to in this mode.
                            If WX - Gosa <= CadData(ni, Tno * 2 - 1) And CadData(ni, Tno * 2 - 1) <= WX + Gosa And WY - Gosa <= CadData(ni, Tno * 2) And CadData(ni, Tno * 2) <= WY + Gosa Then
                                If CadData(ni, 0) = 300 And CadData(ni, 8) = Kaisu Then
                                    TantenCount = TantenCount + 1
                                    TanTenPnt(TantenCount, 0) = CadData(ni, Tno * 2 - 1)
                                    TanTenPnt(TantenCount, 1) = CadData(ni, Tno * 2)
                                    TanTenPnt(TantenCount, 2) = Math.Sqrt(((WX - CadData(ni, Tno * 2 - 1)) ^ 2) + ((WY - CadData(ni, Tno * 2)) ^ 2))
                                    If TantenCount = 20 Then GoTo SEARCHEND
                                End If
                            End If

                        Else
                            '───1時、2時の時
                            If Kaisu = 1 Then
                                ' On floor 1, codes 1, 2, 21, 5 and 51 on floor 1 count. Codes 4,
                                ' 41 and 6 count only when the 床入力時柱壁表示 item is checked.
                                If WX - Gosa <= CadData(ni, Tno * 2 - 1) And CadData(ni, Tno * 2 - 1) <= WX + Gosa And WY - Gosa <= CadData(ni, Tno * 2) And CadData(ni, Tno * 2) <= WY + Gosa And _
                                  (CadData(ni, 0) = 1 Or CadData(ni, 0) = 2 Or CadData(ni, 0) = 21 Or CadData(ni, 0) = 5 Or CadData(ni, 0) = 51) And CadData(ni, 8) = Kaisu Then
                                    TantenCount = TantenCount + 1
                                    TanTenPnt(TantenCount, 0) = CadData(ni, Tno * 2 - 1)
                                    TanTenPnt(TantenCount, 1) = CadData(ni, Tno * 2)
                                    TanTenPnt(TantenCount, 2) = Math.Sqrt(((WX - CadData(ni, Tno * 2 - 1)) ^ 2) + ((WY - CadData(ni, Tno * 2)) ^ 2))
                                    If TantenCount = 20 Then GoTo SEARCHEND
                                ElseIf 床入力時柱壁表示ToolStripMenuItem.Checked And _
                                  WX - Gosa <= CadData(ni, Tno * 2 - 1) And CadData(ni, Tno * 2 - 1) <= WX + Gosa And WY - Gosa <= CadData(ni, Tno * 2) And CadData(ni, Tno * 2) <= WY + Gosa And _
                                  (CadData(ni, 0) = 4 Or CadData(ni, 0) = 41 Or CadData(ni, 0) = 6) And CadData(ni, 8) = Kaisu Then
                                    TantenCount = TantenCount + 1
                                    TanTenPnt(TantenCount, 0) = CadData(ni, Tno * 2 - 1)
                                    TanTenPnt(TantenCount, 1) = CadData(ni, Tno * 2)
                                    TanTenPnt(TantenCount, 2) = Math.Sqrt(((WX - CadData(ni, Tno * 2 - 1)) ^ 2) + ((WY - CadData(ni, Tno * 2)) ^ 2))
                                    If TantenCount = 20 Then GoTo SEARCHEND
                                End If
                            ElseIf Kaisu = 2 Or Kaisu = 3 Then
                                ' On floors 2 and 3, codes 1, 2, 21, 5 and 51 also match on the
                                ' floor below. For example, with Kaisu = 3 a record with column 8
                                ' = 2 qualifies. Codes 4, 41 and 6 still need the exact floor and
                                ' the checked menu item.
                                If WX - Gosa <= CadData(ni, Tno * 2 - 1) And CadData(ni, Tno * 2 - 1) <= WX + Gosa And WY - Gosa <= CadData(ni, Tno * 2) And CadData(ni, Tno * 2) <= WY + Gosa And _
                                  (CadData(ni, 0) = 1 Or CadData(ni, 0) = 2 Or CadData(ni, 0) = 21 Or CadData(ni, 0) = 5 Or CadData(ni, 0) = 51) And (CadData(ni, 8) = Kaisu Or CadData(ni, 8) = (Kaisu - 1)) Then
                                    TantenCount = TantenCount + 1
                                    TanTenPnt(TantenCount, 0) = CadData(ni, Tno * 2 - 1)
                                    TanTenPnt(TantenCount, 1) = CadData(ni, Tno * 2)
                                    TanTenPnt(TantenCount, 2) = Math.Sqrt(((WX - CadData(ni, Tno * 2 - 1)) ^ 2) + ((WY - CadData(ni, Tno * 2)) ^ 2))
                                    If TantenCount = 20 Then GoTo SEARCHEND
                                ElseIf 床入力時柱壁表示ToolStripMenuItem.Checked And _
                                    WX - Gosa <= CadData(ni, Tno * 2 - 1) And CadData(ni, Tno * 2 - 1) <= WX + Gosa And WY - Gosa <= CadData(ni, Tno * 2) And CadData(ni, Tno * 2) <= WY + Gosa And _
                                    (CadData(ni, 0) = 4 Or CadData(ni, 0) = 41 Or CadData(ni, 0) = 6) And CadData(ni, 8) = Kaisu Then
                                    TantenCount = TantenCount + 1
                                    TanTenPnt(TantenCount, 0) = CadData(ni, Tno * 2 - 1)
                                    TanTenPnt(TantenCount, 1) = CadData(ni, Tno * 2)
                                    TanTenPnt(TantenCount, 2) = Math.Sqrt(((WX - CadData(ni, Tno * 2 - 1)) ^ 2) + ((WY - CadData(ni, Tno * 2)) ^ 2))
                                    If TantenCount = 20 Then GoTo SEARCHEND
                                End If
                            End If
                        End If


                        '////////////////////////////////////////////////////////////////////////////////////
                        '─maizen────────────────────────────────────────────────────────────────────────────
                    ElseIf WorkSentakuSyile = 2 Then
                        ' Mode 2 applies no code or floor filter, so any plan-line endpoint inside
                        ' the box qualifies.
                        If WX - Gosa <= CadData(ni, Tno * 2 - 1) And CadData(ni, Tno * 2 - 1) <= WX + Gosa And WY - Gosa <= CadData(ni, Tno * 2) And CadData(ni, Tno * 2) <= WY + Gosa Then
                            TantenCount = TantenCount + 1
                            TanTenPnt(TantenCount, 0) = CadData(ni, Tno * 2 - 1)
                            TanTenPnt(TantenCount, 1) = CadData(ni, Tno * 2)
                            TanTenPnt(TantenCount, 2) = Math.Sqrt(((WX - CadData(ni, Tno * 2 - 1)) ^ 2) + ((WY - CadData(ni, Tno * 2)) ^ 2))
                            If TantenCount = 20 Then GoTo SEARCHEND
                        End If

                        '───床入力時
                    ElseIf WorkSentakuSyile = 11 Then
                        ' In mode 11 on floor 1 with the 床入力時柱壁表示 item unchecked, codes 1, 2 and 5
                        ' on floor 1 or floor 2 both count.
                        If 床入力時柱壁表示ToolStripMenuItem.Checked = False And Kaisu = 1 Then
                            If WX - Gosa <= CadData(ni, Tno * 2 - 1) And CadData(ni, Tno * 2 - 1) <= WX + Gosa And WY - Gosa <= CadData(ni, Tno * 2) And CadData(ni, Tno * 2) <= WY + Gosa Then
                                If (CadData(ni, 0) = 1 Or CadData(ni, 0) = 2 Or CadData(ni, 0) = 5) And (CadData(ni, 8) = 1 Or CadData(ni, 8) = 2) Then
                                    TantenCount = TantenCount + 1
                                    TanTenPnt(TantenCount, 0) = CadData(ni, Tno * 2 - 1)
                                    TanTenPnt(TantenCount, 1) = CadData(ni, Tno * 2)
                                    TanTenPnt(TantenCount, 2) = Math.Sqrt(((WX - CadData(ni, Tno * 2 - 1)) ^ 2) + ((WY - CadData(ni, Tno * 2)) ^ 2))
                                    If TantenCount = 20 Then GoTo SEARCHEND
                                End If
                            End If
                        Else
                            ' In every other mode-11 case, any code counts, but only on the
                            ' current floor.
                            If WX - Gosa <= CadData(ni, Tno * 2 - 1) And CadData(ni, Tno * 2 - 1) <= WX + Gosa And WY - Gosa <= CadData(ni, Tno * 2) And CadData(ni, Tno * 2) <= WY + Gosa Then
                                If CadData(ni, 8) = Kaisu Then
                                    TantenCount = TantenCount + 1
                                    TanTenPnt(TantenCount, 0) = CadData(ni, Tno * 2 - 1)
                                    TanTenPnt(TantenCount, 1) = CadData(ni, Tno * 2)
                                    TanTenPnt(TantenCount, 2) = Math.Sqrt(((WX - CadData(ni, Tno * 2 - 1)) ^ 2) + ((WY - CadData(ni, Tno * 2)) ^ 2))
                                    If TantenCount = 20 Then GoTo SEARCHEND
                                End If
                            End If
                        End If


                    Else
                        '///////////////////////////////////////////////////////////////////////////////////
                        If WX - Gosa <= CadData(ni, Tno * 2 - 1) And CadData(ni, Tno * 2 - 1) <= WX + Gosa And WY - Gosa <= CadData(ni, Tno * 2) And CadData(ni, Tno * 2) <= WY + Gosa Then
                            ' Modes not handled above accept any code, but only on the current
                            ' floor.
                            If CadData(ni, 8) = Kaisu Then
                                TantenCount = TantenCount + 1
                                TanTenPnt(TantenCount, 0) = CadData(ni, Tno * 2 - 1)
                                TanTenPnt(TantenCount, 1) = CadData(ni, Tno * 2)
                                TanTenPnt(TantenCount, 2) = Math.Sqrt(((WX - CadData(ni, Tno * 2 - 1)) ^ 2) + ((WY - CadData(ni, Tno * 2)) ^ 2))
                                If TantenCount = 20 Then GoTo SEARCHEND
                            End If
                        End If
                    End If
                Next

' This label sits before Next so that skipped records move straight on to the next ni.
TanTenCheckEnd:
            Next
SEARCHEND:
            ' When the plan lines give no candidate and none was carried over, the nearest-point
            ' scan is skipped and WX/WY stay at the cursor.
            If TantenCount = 0 Then GoTo 自動端点取り終了
            ' Candidates carried over from the background search are included here, so the nearest
            ' of both sources wins.
            For ni = 1 To TantenCount
                If ni = 1 Then
                    WX = TanTenPnt(ni, 0) : WY = TanTenPnt(ni, 1) : TanTen = TanTenPnt(ni, 2)
                Else
                    If TanTen > TanTenPnt(ni, 2) Then
                        WX = TanTenPnt(ni, 0) : WY = TanTenPnt(ni, 1) : TanTen = TanTenPnt(ni, 2)
                    End If
                End If
            Next
            ' The snap found here is only provisional. The temporary-line section resets WX/WY to
            ' the cursor and then rescans every candidate.
            TanTenChk = True

自動端点取り終了:
            ' Temporary lines are searched around the cursor too, even after a snap. Their
            ' candidates are appended after the earlier ones, and the loop at SEARCHEND4 compares
            ' all of them.
            WX = CurX : WY = CurY
            ' ItijiData uses the same column layout as CadData. Its filters depend on
            ' WorkSentakuSyile and Kaisu only; WorkStyle is not consulted.
            If ItijiDataCount <> 0 Then
                For ni = 1 To ItijiDataCount
                    For Tno = 1 To 2
                        ' Mode 0 uses the same code set 1, 2, 21, 5 and 51 as the plan lines.
                        ' Floors 2 and 3 also accept the floor below, and a Kaisu outside 1 to 3
                        ' adds nothing.
                        If WorkSentakuSyile = 0 Then 'point選択時
                            If Kaisu = 1 Then
                                If WX - Gosa <= ItijiData(ni, Tno * 2 - 1) And ItijiData(ni, Tno * 2 - 1) <= WX + Gosa And WY - Gosa <= ItijiData(ni, Tno * 2) And ItijiData(ni, Tno * 2) <= WY + Gosa Then
                                    If (ItijiData(ni, 0) = 1 Or ItijiData(ni, 0) = 2 Or ItijiData(ni, 0) = 21 Or ItijiData(ni, 0) = 5 Or ItijiData(ni, 0) = 51) And ItijiData(ni, 8) = Kaisu Then
                                        TantenCount = TantenCount + 1
                                        TanTenPnt(TantenCount, 0) = ItijiData(ni, Tno * 2 - 1)
                                        TanTenPnt(TantenCount, 1) = ItijiData(ni, Tno * 2)
                                        TanTenPnt(TantenCount, 2) = Math.Sqrt(((WX - ItijiData(ni, Tno * 2 - 1)) ^ 2) + ((WY - ItijiData(ni, Tno * 2)) ^ 2))
                                        If TantenCount = 20 Then GoTo SEARCHEND4
                                    End If
                                End If
                            ElseIf Kaisu = 2 Or Kaisu = 3 Then
                                If WX - Gosa <= ItijiData(ni, Tno * 2 - 1) And ItijiData(ni, Tno * 2 - 1) <= WX + Gosa And WY - Gosa <= ItijiData(ni, Tno * 2) And ItijiData(ni, Tno * 2) <= WY + Gosa Then
                                    If (ItijiData(ni, 0) = 1 Or ItijiData(ni, 0) = 2 Or ItijiData(ni, 0) = 21 Or ItijiData(ni, 0) = 5 Or ItijiData(ni, 0) = 51) And (ItijiData(ni, 8) = Kaisu Or ItijiData(ni, 8) = (Kaisu - 1)) Then
                                        TantenCount = TantenCount + 1
                                        TanTenPnt(TantenCount, 0) = ItijiData(ni, Tno * 2 - 1)
                                        TanTenPnt(TantenCount, 1) = ItijiData(ni, Tno * 2)
                                        TanTenPnt(TantenCount, 2) = Math.Sqrt(((WX - ItijiData(ni, Tno * 2 - 1)) ^ 2) + ((WY - ItijiData(ni, Tno * 2)) ^ 2))
                                        If TantenCount = 20 Then GoTo SEARCHEND4
                                    End If
                                End If
                            End If
                        ElseIf WorkSentakuSyile = 2 Then 'maizen
                            ' Mode 2 again accepts any temporary-line endpoint inside the box.
                            If WX - Gosa <= ItijiData(ni, Tno * 2 - 1) And ItijiData(ni, Tno * 2 - 1) <= WX + Gosa And WY - Gosa <= ItijiData(ni, Tno * 2) And ItijiData(ni, Tno * 2) <= WY + Gosa Then
                                TantenCount = TantenCount + 1
                                TanTenPnt(TantenCount, 0) = ItijiData(ni, Tno * 2 - 1)
                                TanTenPnt(TantenCount, 1) = ItijiData(ni, Tno * 2)
                                TanTenPnt(TantenCount, 2) = Math.Sqrt(((WX - ItijiData(ni, Tno * 2 - 1)) ^ 2) + ((WY - ItijiData(ni, Tno * 2)) ^ 2))
                                If TantenCount = 20 Then GoTo SEARCHEND4
                            End If
                        Else

                            ' Every other mode needs only a floor match.
                            If WX - Gosa <= ItijiData(ni, Tno * 2 - 1) And ItijiData(ni, Tno * 2 - 1) <= WX + Gosa And WY - Gosa <= ItijiData(ni, Tno * 2) And ItijiData(ni, Tno * 2) <= WY + Gosa Then
                                If ItijiData(ni, 8) = Kaisu Then
                                    TantenCount = TantenCount + 1
                                    TanTenPnt(TantenCount, 0) = ItijiData(ni, Tno * 2 - 1)
                                    TanTenPnt(TantenCount, 1) = ItijiData(ni, Tno * 2)
                                    TanTenPnt(TantenCount, 2) = Math.Sqrt(((WX - ItijiData(ni, Tno * 2 - 1)) ^ 2) + ((WY - ItijiData(ni, Tno * 2)) ^ 2))
                                    If TantenCount = 20 Then GoTo SEARCHEND4
                                End If
                            End If



                        End If
                    Next
                Next
            End If

            ' TanTen is assigned only when at least one candidate exists, so this test amounts to
            ' "no candidate from any source". In that case the method beeps and WX/WY stay at the
            ' cursor.
            If TantenCount = 0 And TanTen = 0 Then GoTo TanTenChkEND
SEARCHEND4:
            ' This scan sees every candidate in the table: background, plan and temporary.
            For ni = 1 To TantenCount
                ' The earlier candidates come first, so a temporary-line candidate must be
                ' strictly nearer to replace an earlier snap.
                If ni = 1 Then
                    WX = TanTenPnt(ni, 0) : WY = TanTenPnt(ni, 1) : TanTen = TanTenPnt(ni, 2)
                Else
                    If TanTen > TanTenPnt(ni, 2) Then
                        WX = TanTenPnt(ni, 0) : WY = TanTenPnt(ni, 1) : TanTen = TanTenPnt(ni, 2)
                    End If
                End If
            Next
            ' A snap was made. WX/WY now hold the nearest endpoint and TanTen holds its distance
            ' from the cursor.
            TanTenChk = True
            Exit Sub
        Else
        End If
        ' This line is reached when none of the display items is checked, or when the background
        ' path ran with a Kaisu outside 1 to 3.
        GoTo TanTenChkEND
TanTenChkEND:
        ' The beep is the only signal that no endpoint was found. WX/WY are left as they were on
        ' entry.
        System.Console.Beep()

        Exit Sub

onerror:
        ' This handler catches every runtime error raised in the method, then exits without
        ' changing TanTenChk.
        MessageBox.Show("端点部分がオーバーフローしました。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

    End Sub

End Class
