' Finds which floor section the point (WX, WY) falls in on the current floor, selecting the first
' match. For each section number t it builds one axis-aligned bounding box from the type-14 rows
' in CadData whose column 9 equals t, whose column 8 equals Kaisu and whose column 6 equals
' YukaKukakuHoko. If the point lies strictly inside that box, the section is selected and the
' search ends. If no box contains it, the selection is cleared.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Math
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub YukaEriaSerch3()

        TansenSentakuKaijo()
        Dim chk As Integer
        ' Sections are tried in ascending order, so when boxes overlap the lowest t wins.
        For t = 1 To YukaKukakuCount
            ' chk stays 0 until a matching row has seeded the box for this section.
            chk = 0
            For s = 1 To LineCount
                ' This branch and the next differ only in the column-6 value they require, so if
                ' YukaKukakuHoko is neither 1 nor 2, no row ever matches and nothing is selected.
                If YukaKukakuHoko = 1 And CadData(s, 9) = t And CadData(s, 8) = Kaisu And CadData(s, 0) = 14 And CadData(s, 6) = 1 Then
                    If chk = 0 Then
                        ' Endpoints may be stored in either order, so they are sorted first; x
                        ' from 50 to 10 gives wxx1 = 10 and wxx2 = 50.
                        If CadData(s, 1) <= CadData(s, 3) Then
                            wxx1 = CadData(s, 1)
                            wxx2 = CadData(s, 3)
                        Else
                            wxx2 = CadData(s, 1)
                            wxx1 = CadData(s, 3)
                        End If
                        If CadData(s, 2) <= CadData(s, 4) Then
                            wyy1 = CadData(s, 2)
                            wyy2 = CadData(s, 4)
                        Else
                            wyy2 = CadData(s, 2)
                            wyy1 = CadData(s, 4)
                        End If
                        chk = 1
                    Else
                        ' Later rows only widen the box, growing it to cover both of their
                        ' endpoints.
                        If CadData(s, 1) <= CadData(s, 3) Then
                            If wxx1 > CadData(s, 1) Then wxx1 = CadData(s, 1)
                            If wxx2 < CadData(s, 3) Then wxx2 = CadData(s, 3)
                        Else
                            If wxx1 > CadData(s, 3) Then wxx1 = CadData(s, 3)
                            If wxx2 < CadData(s, 1) Then wxx2 = CadData(s, 1)
                        End If
                        If CadData(s, 2) <= CadData(s, 4) Then
                            If wyy1 > CadData(s, 2) Then wyy1 = CadData(s, 2)
                            If wyy2 < CadData(s, 4) Then wyy2 = CadData(s, 4)
                        Else
                            If wyy1 > CadData(s, 4) Then wyy1 = CadData(s, 4)
                            If wyy2 < CadData(s, 2) Then wyy2 = CadData(s, 2)
                        End If
                    End If
                ElseIf YukaKukakuHoko = 2 And CadData(s, 9) = t And CadData(s, 8) = Kaisu And CadData(s, 0) = 14 And CadData(s, 6) = 2 Then
                    If chk = 0 Then
                        If CadData(s, 1) <= CadData(s, 3) Then
                            wxx1 = CadData(s, 1)
                            wxx2 = CadData(s, 3)
                        Else
                            wxx2 = CadData(s, 1)
                            wxx1 = CadData(s, 3)
                        End If
                        If CadData(s, 2) <= CadData(s, 4) Then
                            wyy1 = CadData(s, 2)
                            wyy2 = CadData(s, 4)
                        Else
                            wyy2 = CadData(s, 2)
                            wyy1 = CadData(s, 4)
                        End If
                        chk = 1
                    Else
                        If CadData(s, 1) <= CadData(s, 3) Then
                            If wxx1 > CadData(s, 1) Then wxx1 = CadData(s, 1)
                            If wxx2 < CadData(s, 3) Then wxx2 = CadData(s, 3)
                        Else
                            If wxx1 > CadData(s, 3) Then wxx1 = CadData(s, 3)
                            If wxx2 < CadData(s, 1) Then wxx2 = CadData(s, 1)
                        End If
                        If CadData(s, 2) <= CadData(s, 4) Then
                            If wyy1 > CadData(s, 2) Then wyy1 = CadData(s, 2)
                            If wyy2 < CadData(s, 4) Then wyy2 = CadData(s, 4)
                        Else
                            If wyy1 > CadData(s, 4) Then wyy1 = CadData(s, 4)
                            If wyy2 < CadData(s, 2) Then wyy2 = CadData(s, 2)
                        End If
                    End If
                End If
            Next
            ' A section with no matching rows is skipped, and the box left over from an earlier
            ' section is not tested.
            If chk = 0 Then

            Else
                ' The comparisons are strict, so a point on an edge never matches; with a box
                ' spanning x 10 to 50, WX = 10 fails. A zero-width box never matches either.
                If wxx1 < WX And WX < wxx2 And wyy1 < WY And WY < wyy2 Then
                    SentakuYukaKukakuCount = t
                    属性編集ToolStripMenuItem.Enabled = True
                    SentakuZumiChk = True
                    Exit Sub
                End If
            End If
        Next
        ' Reached only when no section's box contains the point.
        SentakuYukaKukakuCount = 0
        ItijiDataCount = 0
    End Sub
End Class
