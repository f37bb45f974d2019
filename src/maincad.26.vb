' Turns two picked points into a stored line record, and shuts the offset dialog once
' HeikoHukusyaChk marks its work as done. LineNyuryoku fills one row of CadData at index
' LineCount, snapping each coordinate to tenths and putting the lower end first along the line's
' main direction; it does not advance LineCount. OffSetBordHyoji does nothing unless the flag is
' set; when it is, it locks the drawing controls and closes OffsetBord.
Option Strict Off
Option Explicit On

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Columns 1 to 4 get start X, start Y, end X, end Y. Each value is floored to one decimal
    ''' after adding 0.1 to the tenths count, so 12.34 becomes 12.3 but 12.39 becomes 12.4.
    ''' </summary>
    Private Sub LineNyuryoku()

        '*****  ﾗｲﾝCAD  ****************************************************************************************

        '----------  端点指示  ---------------------------------------------------------------

        If Int(PY1 * 10) / 10 = Int(PY3 * 10) / 10 Then

            ' The line counts as horizontal when both Y values truncate to the same tenth. Both Y
            ' columns then take PY1, so the stored line is exactly level, with the smaller X
            ' first.
            If PX1 < PX3 Then
                CadData(LineCount, 1) = Int(PX1 * 10 + 0.1) / 10
                CadData(LineCount, 2) = Int(PY1 * 10 + 0.1) / 10
                CadData(LineCount, 3) = Int(PX3 * 10 + 0.1) / 10
                CadData(LineCount, 4) = Int(PY1 * 10 + 0.1) / 10
            Else
                CadData(LineCount, 1) = Int(PX3 * 10 + 0.1) / 10
                CadData(LineCount, 2) = Int(PY1 * 10 + 0.1) / 10
                CadData(LineCount, 3) = Int(PX1 * 10 + 0.1) / 10
                CadData(LineCount, 4) = Int(PY1 * 10 + 0.1) / 10
            End If
        Else
            ' The vertical case mirrors the horizontal one: PX1 goes into both X columns and the
            ' smaller Y comes first.
            If Int(PX1 * 10) / 10 = Int(PX3 * 10) / 10 Then
                If PY1 < PY3 Then
                    CadData(LineCount, 1) = Int(PX1 * 10 + 0.1) / 10
                    CadData(LineCount, 2) = Int(PY1 * 10 + 0.1) / 10
                    CadData(LineCount, 3) = Int(PX1 * 10 + 0.1) / 10
                    CadData(LineCount, 4) = Int(PY3 * 10 + 0.1) / 10
                Else
                    CadData(LineCount, 1) = Int(PX1 * 10 + 0.1) / 10
                    CadData(LineCount, 2) = Int(PY3 * 10 + 0.1) / 10
                    CadData(LineCount, 3) = Int(PX1 * 10 + 0.1) / 10
                    CadData(LineCount, 4) = Int(PY1 * 10 + 0.1) / 10
                End If
            Else
                ' A slanted line is ordered along its longer span. For (0,5) to (3,1), X spans 3
                ' and Y spans 4, so Y decides and the point (3,1) is stored first.
                If Math.Abs(PX1 - PX3) >= Math.Abs(PY1 - PY3) Then
                    If PX1 < PX3 Then
                        CadData(LineCount, 1) = Int(PX1 * 10 + 0.1) / 10
                        CadData(LineCount, 2) = Int(PY1 * 10 + 0.1) / 10
                        CadData(LineCount, 3) = Int(PX3 * 10 + 0.1) / 10
                        CadData(LineCount, 4) = Int(PY3 * 10 + 0.1) / 10
                    Else
                        CadData(LineCount, 1) = Int(PX3 * 10 + 0.1) / 10
                        CadData(LineCount, 2) = Int(PY3 * 10 + 0.1) / 10
                        CadData(LineCount, 3) = Int(PX1 * 10 + 0.1) / 10
                        CadData(LineCount, 4) = Int(PY1 * 10 + 0.1) / 10
                    End If
                Else
                    If PY1 < PY3 Then
                        CadData(LineCount, 1) = Int(PX1 * 10 + 0.1) / 10
                        CadData(LineCount, 2) = Int(PY1 * 10 + 0.1) / 10
                        CadData(LineCount, 3) = Int(PX3 * 10 + 0.1) / 10
                        CadData(LineCount, 4) = Int(PY3 * 10 + 0.1) / 10
                    Else
                        CadData(LineCount, 1) = Int(PX3 * 10 + 0.1) / 10
                        CadData(LineCount, 2) = Int(PY3 * 10 + 0.1) / 10
                        CadData(LineCount, 3) = Int(PX1 * 10 + 0.1) / 10
                        CadData(LineCount, 4) = Int(PY1 * 10 + 0.1) / 10
                    End If
                End If
            End If

        End If


    End Sub


    Private Sub OffSetBordHyoji()

        If HeikoHukusyaChk = True Then

            ' Pending window messages are handled before the controls are disabled.
            System.Windows.Forms.Application.DoEvents()

            Panel入力状態.Enabled = False
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            ToolStrip1.Enabled = False
            main_bord.Enabled = False

            ' The flag is cleared before the dialog closes; the dialog's FormClosed gives the
            ' editing controls back.
            HeikoHukusyaChk = False
            RadioButton選択.Checked = True
            OffsetBord.Close()

        End If

    End Sub

End Class
