' Writes wall data for the drawing out as DXF text and collects unique points for later use.
' JuhukuHasiraCHKDXF adds the point in WorkDataX/WorkDataY to the 1-based WorkData table unless it
' is already there. KabeBairituHyojiDXF builds a label for wall KabeNumber from CadData columns
' 27–29 and writes it as a DXF TEXT entity to the open file fileNO. It relies on KabeTuyosaSantei
' reading KabeKyodo1 and leaving its result in KabeKyodo2.
Imports System
Imports System.Math
Imports System.IO.File
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub JuhukuHasiraCHKDXF()
        Dim V As Integer

        ' The first point is stored with no search. Once 2000 points are held, the flag is still
        ' set, but the new point is dropped.
        If WorkDataCount = 0 Then
            WorkDataJuhukuCHK = True
            WorkDataCount = 1
            WorkData(WorkDataCount, 0) = WorkDataX
            WorkData(WorkDataCount, 1) = WorkDataY
        ElseIf WorkDataCount = 2000 Then
            WorkDataJuhukuCHK = True
        Else
            ' A duplicate is found by a linear search of exact X and Y matches. On a match the sub
            ' exits, so neither the count nor WorkDataJuhukuCHK changes.
            For V = 1 To WorkDataCount
                If WorkDataX = WorkData(V, 0) And WorkDataY = WorkData(V, 1) Then
                    Exit Sub
                End If
            Next
            WorkDataJuhukuCHK = True
            WorkDataCount = WorkDataCount + 1
            WorkData(WorkDataCount, 0) = WorkDataX
            WorkData(WorkDataCount, 1) = WorkDataY
        End If
    End Sub

    Private Sub KabeBairituHyojiDXF()
        ' Sums three contributions from columns 27, 28 and 29. A code of 1 or less adds 0. A code
        ' of 60 adds the raw value from column 13, 14 or 15. Any other code is converted through
        ' KabeTuyosaSantei.
        Dim KabeBairituKB As String = ""
        If CadData(KabeNumber, 27) <= 1 Then
            KabeKyodo2 = 0
        Else
            If Val(CadData(KabeNumber, 27)) = 60 Then
                KabeKyodo2 = CadData(KabeNumber, 13)
            Else
                KabeKyodo1 = CadData(KabeNumber, 27)
                KabeTuyosaSantei()
            End If
        End If
        KabeBairituKB = Val(KabeKyodo2)
        If CadData(KabeNumber, 28) <= 1 Then
            KabeKyodo2 = 0
        Else
            If Val(CadData(KabeNumber, 28)) = 60 Then
                KabeKyodo2 = CadData(KabeNumber, 14)
            Else
                KabeKyodo1 = CadData(KabeNumber, 28)
                KabeTuyosaSantei()
            End If
        End If
        KabeBairituKB = Val(KabeBairituKB) + Val(KabeKyodo2)
        If CadData(KabeNumber, 29) <= 1 Then
            KabeKyodo2 = 0
        Else
            If Val(CadData(KabeNumber, 29)) = 60 Then
                KabeKyodo2 = CadData(KabeNumber, 15)
            Else
                KabeKyodo1 = CadData(KabeNumber, 29)
                KabeTuyosaSantei()
            End If
        End If
        KabeBairituKB = Val(KabeBairituKB) + Val(KabeKyodo2)
        ' Short sums gain one decimal, so 3 becomes "3.0" and 2.5 stays "2.5". Strings of four or
        ' more characters, such as "2.25", are left unformatted.
        If Len(KabeBairituKB) < 4 Then
            KabeBairituKB = Format(Val(KabeBairituKB), "0.0")
        End If
        If Val(KabeBairituKB) > 10 Then
            KabeBairituKB = "10.0"
        End If

        ' These overrides run after the cap, so they win over the computed sum. All three codes
        ' equal to 1 give "2.0". Code 58 or 59 in column 27 gives a fixed text label.
        If (CadData(KabeNumber, 27) = 1 And CadData(KabeNumber, 28) = 1 And CadData(KabeNumber, 29) = 1) Then
            KabeBairituKB = "2.0"
        End If
        If CadData(KabeNumber, 27) = 58 Then
            KabeBairituKB = "窓"
        ElseIf CadData(KabeNumber, 27) = 59 Then
            KabeBairituKB = "掃出"
        End If

        ' Emits DXF group-code/value pairs: layer 6, color 4, insertion point (10/20), height 250,
        ' text (1), width factor (41), and rotation (50). The trailing "  0" starts the next
        ' entity. Text width is estimated at 200 units per character. Example: a horizontal wall
        ' from X 1000 to 3000 with DxfWidthX(0)=0 and the label "2.5" gives X = 2000 − 300 = 1700.
        If CadData(KabeNumber, 2) = CadData(KabeNumber, 4) Then
            PrintLine(fileNO, "TEXT")
            PrintLine(fileNO, "  8")
            PrintLine(fileNO, "6")
            PrintLine(fileNO, " 62")
            PrintLine(fileNO, "     4")
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, (((CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2) - DxfWidthX(0)) - ((Len(KabeBairituKB) * 200) / 2))
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, (CadData(KabeNumber, 2) - DxfWidthY(0)) + 100)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, "250.0")
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, KabeBairituKB)
            PrintLine(fileNO, " 41")
            If DxfCADType = 0 Then
                PrintLine(fileNO, "0")
            Else
                PrintLine(fileNO, "0.8")
            End If
            PrintLine(fileNO, " 50")
            PrintLine(fileNO, "0")
            PrintLine(fileNO, "  0")

        ElseIf CadData(KabeNumber, 1) = CadData(KabeNumber, 3) Then 'X1 = X3
            PrintLine(fileNO, "TEXT")
            PrintLine(fileNO, "  8")
            PrintLine(fileNO, "6")
            PrintLine(fileNO, " 62")
            PrintLine(fileNO, "     4")
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, ((((CadData(KabeNumber, 1) - DxfWidthX(0)) - 100))))
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, (((CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2) - DxfWidthY(0)) - ((Len(KabeBairituKB) * 200) / 2))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, "250.0")
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, KabeBairituKB)
            PrintLine(fileNO, " 41")
            If DxfCADType = 0 Then
                PrintLine(fileNO, "0")
            Else
                PrintLine(fileNO, "0.8")
            End If
            PrintLine(fileNO, " 50")
            PrintLine(fileNO, "90")
            PrintLine(fileNO, "  0")

        Else
            ' A sloped wall gets its label offset left by the full estimated width and down by 125
            ' from the midpoint, with no rotation.
            PrintLine(fileNO, "TEXT")
            PrintLine(fileNO, "  8")
            PrintLine(fileNO, "6")
            PrintLine(fileNO, " 62")
            PrintLine(fileNO, "     4")
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, (((CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2) - DxfWidthX(0)) - (Len(KabeBairituKB) * 200))
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, (((CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2) - DxfWidthY(0)) - 125)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, "250.0")
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, KabeBairituKB)
            PrintLine(fileNO, " 41")
            If DxfCADType = 0 Then
                PrintLine(fileNO, "0")
            Else
                PrintLine(fileNO, "0.8")
            End If
            PrintLine(fileNO, " 50")
            PrintLine(fileNO, "0")
            PrintLine(fileNO, "  0")

        End If
    End Sub

End Class
