' Writes DXF TEXT entities to the open output file fileNO for shapes held in CadData. The labels
' are a sign beside the wall at row KabeNumber, a name for each room matched by Heyaban, and a
' name for each triangle on the MMKai level. Each routine reads coordinates from CadData rows and
' places the text around a midpoint, bounding-box centre or centroid. It then subtracts the
' offsets DxfWidthX(0) and DxfWidthY(0) and emits the same group-code sequence. Each entity begins
' with its name and ends with a "  0" code, so each call expects the stream to stand after a "  0"
' and leaves it that way.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.PowerPacks


Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ' CadData columns and codes read by the DXF labels below, as the writers store them.
    Private Const P_Code As Integer = 0, X1 As Integer = 1, Y1 As Integer = 2, X2 As Integer = 3, Y2 As Integer = 4
    ''' <summary>
    ''' VB is case-insensitive, so the lowercase x2, y1 and y2 used below are these same X2, Y1 and
    ''' Y2 columns.
    ''' </summary>
    Private Const nm As Integer = 5, MMKaiNo As Integer = 8, Heyaban As Integer = 9, WariKu As Integer = 14
    ''' <summary>
    ''' Kaku4 is the P_Code value HeyaHyojiDXF matches. ARCHICAD is the DxfCADType value that
    ''' switches the width factor to 0.
    ''' </summary>
    Private Const Kaku4 As Integer = 2, ARCHICAD As Integer = 0

    '垂壁・腰壁のサイン表示
    Private Sub TareKosiHyojiDXF()
        ' PaintSpace is the per-character width used to shift text back. A 2-character sign on a
        ' horizontal wall moves 2*200/2 = 200 units.
        Const PaintSpace As Integer = 200
        Dim Maji As String = ""


        ' Column 28 picks the sign. Any other value leaves Maji empty, yet a TEXT entity is still
        ' written with empty text and no shift.
        If CadData(KabeNumber, 28) = 1 Then
            Maji = "垂壁"
        ElseIf CadData(KabeNumber, 28) = 2 Then
            Maji = "垂腰壁"
        End If

        ' Horizontal wall: text is centred on the midpoint, 100 units above the line, rotation 0.
        ' Example: X1=1000, X2=3000 and a 2-character sign give x = 2000 - DxfWidthX(0) - 200.
        If CadData(KabeNumber, Y1) = CadData(KabeNumber, Y2) Then
            ' Group codes follow DXF: 8 layer, 62 colour number, 10/20 insertion point, 40 height,
            ' 1 text, 41 width factor, 50 rotation, and 0 introduces the next entity.
            PrintLine(fileNO, "TEXT")
            PrintLine(fileNO, "  8")
            PrintLine(fileNO, "6") '色
            PrintLine(fileNO, " 62")
            PrintLine(fileNO, "     4")
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, ((CadData(KabeNumber, X1) + CadData(KabeNumber, x2)) / 2) - DxfWidthX(0) - ((Len(Maji)) * PaintSpace / 2))
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, CadData(KabeNumber, y1) - DxfWidthY(0) + 100)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, "250.0")
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, Maji)
            PrintLine(fileNO, " 41")

            ' Group 41 is the width factor: 0 for ARCHICAD output, 0.8 otherwise. Every TEXT block
            ' here repeats this switch.
            If DxfCADType = ARCHICAD Then
                PrintLine(fileNO, "0")
            Else
                PrintLine(fileNO, "0.8")
            End If

            PrintLine(fileNO, " 50")
            PrintLine(fileNO, "0")
            PrintLine(fileNO, "  0")

        ElseIf CadData(KabeNumber, X1) = CadData(KabeNumber, x2) Then
            ' Vertical wall: text is rotated 90, placed 100 units left of the line, and moved down
            ' by half its length so it centres on the midpoint.
            PrintLine(fileNO, "TEXT")
            PrintLine(fileNO, "  8")
            PrintLine(fileNO, "6") '色
            PrintLine(fileNO, " 62")
            PrintLine(fileNO, "     4")
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, CadData(KabeNumber, X1) - DxfWidthX(0) - 100)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, ((CadData(KabeNumber, y1) + CadData(KabeNumber, y2)) / 2) - DxfWidthY(0) - ((Len(Maji)) * PaintSpace / 2))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, "250.0")
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, Maji)
            PrintLine(fileNO, " 41")

            If DxfCADType = ARCHICAD Then
                PrintLine(fileNO, "0")
            Else
                PrintLine(fileNO, "0.8")
            End If

            PrintLine(fileNO, " 50")
            PrintLine(fileNO, "90")
            PrintLine(fileNO, "  0")

        Else
            ' Sloped wall: x moves back by the full Len*200 rather than half, and y drops 125.
            ' Both are measured from the segment midpoint, with rotation 0.
            PrintLine(fileNO, "TEXT")
            PrintLine(fileNO, "  8")
            PrintLine(fileNO, "6") '色
            PrintLine(fileNO, " 62")
            PrintLine(fileNO, "     4")
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, ((CadData(KabeNumber, X1) + CadData(KabeNumber, x2)) / 2) - DxfWidthX(0) - ((Len(Maji)) * PaintSpace))
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, ((CadData(KabeNumber, y1) + CadData(KabeNumber, y2)) / 2) - DxfWidthY(0) - 125)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, "250.0")
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, Maji)
            PrintLine(fileNO, " 41")

            If DxfCADType = ARCHICAD Then
                PrintLine(fileNO, "0")
            Else
                PrintLine(fileNO, "0.8")
            End If

            PrintLine(fileNO, " 50")
            PrintLine(fileNO, "0")
            PrintLine(fileNO, "  0")
        End If
    End Sub

    '部屋名記名
    Private Sub HeyaHyojiDXF()
        Const PaintSpace As Integer = 200
        Dim Situmei As String = ""

        ' With On Error Resume Next, a failing statement, such as converting a CadData cell, is
        ' skipped and the loops carry on.
        On Error Resume Next

        ' Nothing is written when there are no lines or no rooms counted.
        If LineCount <= 0 Or Kaku4Count <= 0 Then
            Exit Sub
        End If

        '部屋名記名
        For HeyaNum As Integer = 1 To Kaku4Count
            ' Kosuu counts this room's matching edges across all lines and restarts at 0 for each
            ' room number.
            Dim Kosuu As Integer = 0

            For LineNumber As Integer = 1 To LineCount
                ' An edge belongs to the room when its Heyaban column equals the room number, its
                ' MMKaiNo column equals MMKai, and its P_Code is Kaku4.
                If CadData(LineNumber, Heyaban) = HeyaNum And CadData(LineNumber, MMKaiNo) = MMKai And CadData(LineNumber, P_Code) = Kaku4 Then
                    Kosuu = Kosuu + 1
                    ' The first edge seeds the box wxx1..wxx2, wyy1..wyy2 with its endpoints in
                    ' ascending order. These are shared fields, not locals, so their values remain
                    ' after the call.
                    If Kosuu = 1 Then
                        If CadData(LineNumber, X1) <= CadData(LineNumber, x2) Then
                            wxx1 = CadData(LineNumber, X1)
                            wxx2 = CadData(LineNumber, x2)
                        Else
                            wxx2 = CadData(LineNumber, X1)
                            wxx1 = CadData(LineNumber, x2)
                        End If
                        If CadData(LineNumber, y1) <= CadData(LineNumber, y2) Then
                            wyy1 = CadData(LineNumber, y1)
                            wyy2 = CadData(LineNumber, y2)
                        Else
                            wyy2 = CadData(LineNumber, y1)
                            wyy1 = CadData(LineNumber, y2)
                        End If
                    ElseIf (Kosuu = 2 Or Kosuu = 3 Or Kosuu = 4) Then
                        ' Edges 2 to 4 widen the box. Edges after the fourth are counted but
                        ' ignored.
                        If CadData(LineNumber, X1) <= CadData(LineNumber, x2) Then
                            If wxx1 > CadData(LineNumber, X1) Then wxx1 = CadData(LineNumber, X1)
                            If wxx2 < CadData(LineNumber, x2) Then wxx2 = CadData(LineNumber, x2)
                        Else
                            If wxx1 > CadData(LineNumber, x2) Then wxx1 = CadData(LineNumber, x2)
                            If wxx2 < CadData(LineNumber, X1) Then wxx2 = CadData(LineNumber, X1)
                        End If
                        If CadData(LineNumber, y1) <= CadData(LineNumber, y2) Then
                            If wyy1 > CadData(LineNumber, y1) Then wyy1 = CadData(LineNumber, y1)
                            If wyy2 < CadData(LineNumber, y2) Then wyy2 = CadData(LineNumber, y2)
                        Else
                            If wyy1 > CadData(LineNumber, y2) Then wyy1 = CadData(LineNumber, y2)
                            If wyy2 < CadData(LineNumber, y1) Then wyy2 = CadData(LineNumber, y1)
                        End If
                        ' The label is written only when the fourth edge is reached, so a room
                        ' with fewer than four matching edges gets none. Example: a box 0..3600 by
                        ' 0..2700 with a 3-character name gives x = 1800 - DxfWidthX(0) - 300 and
                        ' y = 1350 - DxfWidthY(0) - 125.
                        If Kosuu = 4 Then
                            Situmei = CadData(LineNumber, nm)
                            SitumeiHyoji = CadData(LineNumber, WariKu)
                            ' A WariKu value of 1, copied into the shared SitumeiHyoji, suppresses
                            ' the label.
                            If SitumeiHyoji = 1 Then
                            Else

                                PrintLine(fileNO, "TEXT")
                                PrintLine(fileNO, "  8")
                                ' Room and triangle labels use layer 20 and colour 3, unlike the
                                ' layer 6, colour 4 wall signs.
                                PrintLine(fileNO, "20") '色
                                PrintLine(fileNO, " 62")
                                PrintLine(fileNO, "     3")
                                PrintLine(fileNO, " 10")
                                PrintLine(fileNO, ((wxx1 + wxx2) / 2) - DxfWidthX(0) - ((Len(Situmei)) * PaintSpace / 2))
                                PrintLine(fileNO, " 20")
                                PrintLine(fileNO, ((wyy1 + wyy2) / 2) - DxfWidthY(0) - 125)
                                PrintLine(fileNO, " 40")
                                PrintLine(fileNO, "250.0")
                                PrintLine(fileNO, "  1")
                                PrintLine(fileNO, Situmei)
                                PrintLine(fileNO, " 41")

                                If DxfCADType = ARCHICAD Then
                                    PrintLine(fileNO, "0")
                                Else
                                    PrintLine(fileNO, "0.8")
                                End If

                                PrintLine(fileNO, " 50")
                                PrintLine(fileNO, "0")
                                PrintLine(fileNO, "  0")
                            End If
                        End If
                    End If
                End If

            Next
        Next

    End Sub
    '完成品の３角塗潰し
    Private Sub SankakuPaintDXF2()

        Const PaintSpace As Integer = 200
        Dim Situmei As String = ""

        ' wx and wy are Object arrays, so the sums below are late-bound under Option Strict Off.
        Dim wx(4), wy(4) As Object

        ' There is no On Error handler here, unlike HeyaHyojiDXF, so a runtime error reaches the
        ' caller.
        If LineCount = 0 Or Kaku3Count = 0 Then Exit Sub

        For HeyaNum As Integer = 1 To Kaku3Count
            Dim Kosuu As Integer = 0


            For LineNumber As Integer = 1 To LineCount
                ' Triangle lines have P_Code 5, a Heyaban equal to the triangle number and an
                ' MMKaiNo equal to MMKai. Only each line's first endpoint X1,Y1 is kept as a
                ' vertex.
                If CadData(LineNumber, Heyaban) = HeyaNum And CadData(LineNumber, MMKaiNo) = MMKai And CadData(LineNumber, P_Code) = 5 Then
                    Kosuu = Kosuu + 1
                    If Kosuu = 1 Then
                        wx(0) = CadData(LineNumber, X1)
                        wy(0) = CadData(LineNumber, y1)
                        wx(3) = CadData(LineNumber, X1)
                        wy(3) = CadData(LineNumber, y1)
                    ElseIf Kosuu = 2 Then
                        wx(1) = CadData(LineNumber, X1)
                        wy(1) = CadData(LineNumber, y1)
                    ElseIf Kosuu = 3 Then
                        If Kosuu = 3 Then
                            wx(2) = CadData(LineNumber, X1)
                            wy(2) = CadData(LineNumber, y1)
                        End If
                        ' The third line completes the triangle, and its nm and WariKu columns
                        ' supply the text and the suppress flag. A fourth or later line changes
                        ' nothing.
                        Situmei = CadData(LineNumber, nm)
                        SitumeiHyoji = CadData(LineNumber, WariKu)
                        If SitumeiHyoji = 1 Then
                        Else

                            PrintLine(fileNO, "TEXT")
                            PrintLine(fileNO, "  8")
                            PrintLine(fileNO, "20") '色
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     3")
                            PrintLine(fileNO, " 10")
                            ' Text is placed at the centroid. Example: vertices (0,0), (3000,0),
                            ' (0,3000) and a 2-character name give x = 1000 - DxfWidthX(0) - 200
                            ' and y = 1000 - DxfWidthY(0) - 125.
                            PrintLine(fileNO, ((wx(0) + wx(1) + wx(2)) / 3) - DxfWidthX(0) - ((Len(Situmei)) * PaintSpace / 2))
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, ((wy(0) + wy(1) + wy(2)) / 3) - DxfWidthY(0) - 125)
                            PrintLine(fileNO, " 40")
                            PrintLine(fileNO, "250.0")
                            PrintLine(fileNO, "  1")
                            PrintLine(fileNO, Situmei)
                            PrintLine(fileNO, " 41")

                            If DxfCADType = ARCHICAD Then
                                PrintLine(fileNO, "0")
                            Else
                                PrintLine(fileNO, "0.8")
                            End If

                            PrintLine(fileNO, " 50")
                            PrintLine(fileNO, "0")
                            PrintLine(fileNO, "  0")

                        End If

                    End If
                End If
            Next
        Next

    End Sub


End Class
