' Draws triangular and four-corner floor outlines and their room-name labels onto the form's
' shared Graphics object g, draws the dotted or solid lines from the level below the current one,
' and turns three Base64 fields into UTF-8 text. The two polygon routines read their corners from
' shared string arrays (SankakuX/SankakuY or YukaZahyo) and copy them into the shared aaaX/aaaY
' arrays. They choose pen and brush colours from WorkStyle, the floor-fill menu item,
' WorkSentakuSyile and YukaZokuSei. Labels are drawn only when the room-name menu item is checked,
' SitumeiHyoji is not 1 and Heyamei is not "0".
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Text
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.Math
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    '図面に関する宣言


#Region "図面表示"

#Region "図面表示ルーチン"

    ''' <summary>
    ''' Fills and outlines a triangle from the first three SankakuX/SankakuY entries, then centres
    ''' Situmei on the triangle's centroid; the Finally block disposes pen, brush, font and format
    ''' even when an Exit Sub inside Try returns early.
    ''' </summary>
    Private Sub SankakuPaint1()

        Dim Point1() As Point
        Dim Kx() As Integer
        Dim Ky() As Integer

        Dim MojiX As Single
        Dim MojiY As Single

        ' Font size defaults to 250 and becomes Fix(10 / scaleFactor) above 0.04, e.g. scaleFactor
        ' 0.1 gives 100; at 0.04 both formulas give 250, so the size does not jump.
        Dim m As Integer = 250
        Dim l As Integer

        '畳寸法文字の設定
        If scaleFactor > 0.04 Then
            m = Fix(10 / scaleFactor)
        End If
        Dim mFont As New Font("ＭＳ ゴシック", m, System.Drawing.FontStyle.Regular)
        Dim sFormat As New Drawing.StringFormat()

        ' These placeholder corners are discarded by the ReDim before any drawing, because ReDim
        ' without Preserve clears the array.
        ReDim Point1(2)

        Point1(0).X = -3000
        Point1(0).Y = -3000
        Point1(1).X = -1000
        Point1(1).Y = -3000
        Point1(2).X = -2500
        Point1(2).Y = -500

        '宣言
        Dim pen As System.Drawing.Pen
        Dim semihorizontalbrush As System.Drawing.SolidBrush
        pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
        semihorizontalbrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))

        Try
        ReDim Kx(3)
        ReDim Ky(3)

        ' Four entries are copied although only three are drawn; Val turns non-numeric text into
        ' 0, and Int later truncates toward negative infinity.
        aaaX(0) = Val(SankakuX(0))
        aaaY(0) = Val(SankakuY(0))

        aaaX(1) = Val(SankakuX(1))
        aaaY(1) = Val(SankakuY(1))

        aaaX(2) = Val(SankakuX(2))
        aaaY(2) = Val(SankakuY(2))

        aaaX(3) = Val(SankakuX(3))
        aaaY(3) = Val(SankakuY(3))

        '4点のデータを座標データ配列に格納する。
        For l = 0 To 3
            Kx(l) = Int(Val((aaaX(l))))   'X座標
            Ky(l) = Int(Val((aaaY(l))))   'Y座標
        Next

        ReDim Point1(2)

        Point1(0).X = Kx(0)
        Point1(0).Y = Ky(0)
        Point1(1).X = Kx(1)
        Point1(1).Y = Ky(1)
        Point1(2).X = Kx(2)
        Point1(2).Y = Ky(2)


        '### WorkStyleによる処理 ###
        '### 新規入力時 ###
        If (WorkStyle = 4 Or WorkStyle = 5 Or WorkStyle = 6 Or WorkStyle = 110) Then

            pen.Dispose()
            pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
            semihorizontalbrush.Dispose()
            semihorizontalbrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 204, 255)))

            g.FillPolygon(semihorizontalbrush, Point1, Drawing2D.FillMode.Winding)
            g.DrawPolygon(pen, Point1)

            If 部屋名表示ToolStripMenuItem.Checked = False Then Exit Sub
            If SitumeiHyoji = 1 Then Exit Sub
            If Heyamei = "0" Then Exit Sub

            ' Flipping the Y axis keeps text upright in a drawing whose Y axis runs upward, which
            ' is why MojiY is negated; the second ScaleTransform(1, -1) undoes the flip for later
            ' drawing.
            g.ScaleTransform(1, -1)

            semihorizontalbrush.Dispose()
            semihorizontalbrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))

            ' Centroid of the three corners, e.g. (0,0), (300,0), (0,300) gives (100,100); a 200
            ' by 40 label then starts at MojiX 0 and MojiY -120.
            Kx(0) = Int((Val(aaaX(0)) + Val(aaaX(1)) + Val(aaaX(2))) / 3)
            Ky(0) = Int((Val(aaaY(0)) + Val(aaaY(1)) + Val(aaaY(2))) / 3)
            Dim mojisize1 As SizeF

            ' Measured with gM rather than g, with wrapping limited to 3000 units wide, so the
            ' label is centred on its measured size.
            mojisize1 = gM.MeasureString(Situmei, mFont, 3000, sFormat)
            MojiX = Kx(0) - Math.Round(mojisize1.Width / 2, 0)
            MojiY = -Ky(0) - Math.Round(mojisize1.Height / 2, 0)

            g.DrawString(Situmei, mFont, semihorizontalbrush, MojiX, MojiY)
            g.ScaleTransform(1, -1)

            '### それ以外は常に「実寸」 ###
        Else
            If 床入力時塗床表示ToolStripMenuItem.Checked = True Then
                ' The initial brush is disposed and replaced only when WorkSentakuSyile is 0;
                ' otherwise the fill uses the pale cyan brush made at the start.
                If WorkSentakuSyile = 0 Then semihorizontalbrush.Dispose()
                ''マウス選択したものを透かしで表示    
                If WorkSentakuSyile = 0 Then
                    ' YukaZokuSei 1 fills pale blue, 2 fills grey, and any other value pale cyan.
                    If YukaZokuSei = 1 Then
                        semihorizontalbrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(215, 215, 255)))
                    ElseIf YukaZokuSei = 2 Then
                        semihorizontalbrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(235, 235, 235)))
                    Else
                        semihorizontalbrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))
                    End If
                End If

                g.FillPolygon(semihorizontalbrush, Point1, Drawing2D.FillMode.Winding)
            End If

            pen.Dispose()
            pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
            g.DrawPolygon(pen, Point1)
            If 部屋名表示ToolStripMenuItem.Checked = False Then Exit Sub
            If SitumeiHyoji = 1 Then Exit Sub
            If Heyamei = "0" Then Exit Sub

            g.ScaleTransform(1, -1)

            semihorizontalbrush.Dispose()
            semihorizontalbrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))

            Kx(0) = Int((Val(aaaX(0)) + Val(aaaX(1)) + Val(aaaX(2))) / 3)
            Ky(0) = Int((Val(aaaY(0)) + Val(aaaY(1)) + Val(aaaY(2))) / 3)
            Dim mojisize1 As Drawing.SizeF

            ' This branch measures with g itself, unlike the new-input branch.
            mojisize1 = g.MeasureString(Situmei, mFont, 3000, sFormat)
            MojiX = Kx(0) - Math.Round(mojisize1.Width / 2, 0)
            MojiY = -Ky(0) - Math.Round(mojisize1.Height / 2, 0)

            g.DrawString(Situmei, mFont, semihorizontalbrush, MojiX, MojiY)
            g.ScaleTransform(1, -1)

        End If
        Finally
            pen.Dispose()
            semihorizontalbrush.Dispose()
            mFont.Dispose()
            sFormat.Dispose()
        End Try



    End Sub

    '### 畳データによる描画を行う ###
    '============================================================================
    '=Call Kaitenーーー（4ｶｲﾃﾝデータ描画ルーチン-途中開口ﾃﾞｰﾀは描画しない）----=
    '============================================================================
    Private Sub Kaiten4Paint1()

        ' Same drawing as SankakuPaint1 but for four corners taken from YukaZahyo, where column 0
        ' is X and column 1 is Y.
        Dim Point1() As Point
        Dim Kx() As Integer
        Dim Ky() As Integer

        Dim MojiX As Single
        Dim MojiY As Single

        Dim m As Integer = 250
        Dim l As Integer

        '畳寸法文字の設定
        If scaleFactor > 0.04 Then
            m = Fix(10 / scaleFactor)
        End If
        Dim mFont As New Font("ＭＳ ゴシック", m, System.Drawing.FontStyle.Regular)
        Dim sFormat As New Drawing.StringFormat()

        ReDim Point1(2)

        Point1(0).X = -3000
        Point1(0).Y = -3000
        Point1(1).X = -1000
        Point1(1).Y = -3000
        Point1(2).X = -2500
        Point1(2).Y = -500

        '宣言
        Dim pen As System.Drawing.Pen
        Dim semihorizontalbrush As System.Drawing.SolidBrush
        pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
        semihorizontalbrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))


        Try
        ' Slot 4 repeats corner 0 to close the loop, but only slots 0 to 3 reach Point1;
        ' DrawPolygon closes the shape by itself.
        ReDim Kx(4)
        ReDim Ky(4)

        aaaX(0) = Val(YukaZahyo(0, 0))
        aaaY(0) = Val(YukaZahyo(0, 1))

        aaaX(1) = Val(YukaZahyo(1, 0))
        aaaY(1) = Val(YukaZahyo(1, 1))

        aaaX(2) = Val(YukaZahyo(2, 0))
        aaaY(2) = Val(YukaZahyo(2, 1))

        aaaX(3) = Val(YukaZahyo(3, 0))
        aaaY(3) = Val(YukaZahyo(3, 1))

        aaaX(4) = Val(YukaZahyo(0, 0))
        aaaY(4) = Val(YukaZahyo(0, 1))

        '4点のデータを座標データ配列に格納する。
        For l = 0 To 4
            Kx(l) = Int(Val((aaaX(l))))   'X座標
            Ky(l) = Int(Val((aaaY(l))))   'Y座標
        Next

        ReDim Point1(3)

        Point1(0).X = Kx(0)
        Point1(0).Y = Ky(0)
        Point1(1).X = Kx(1)
        Point1(1).Y = Ky(1)
        Point1(2).X = Kx(2)
        Point1(2).Y = Ky(2)
        Point1(3).X = Kx(3)
        Point1(3).Y = Ky(3)


        '### WorkStyleによる処理 ###
        '### 新規入力時 ###
        If (WorkStyle = 4 Or WorkStyle = 5 Or WorkStyle = 6) Then

            pen.Dispose()
            pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
            semihorizontalbrush.Dispose()
            semihorizontalbrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 204, 255)))

            g.FillPolygon(semihorizontalbrush, Point1, Drawing2D.FillMode.Winding)
            g.DrawPolygon(pen, Point1)

            If 部屋名表示ToolStripMenuItem.Checked = False Then Exit Sub
            If SitumeiHyoji = 1 Then Exit Sub
            If Heyamei = "0" Then Exit Sub

            g.ScaleTransform(1, -1)

            semihorizontalbrush.Dispose()
            semihorizontalbrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))

            Dim mojisize1 As Drawing.SizeF

            mojisize1 = gM.MeasureString(Situmei, mFont, 3000, sFormat)
            ' The label centre is the midpoint of opposite corners 0 and 2, e.g. (0,0) and
            ' (900,1800) give (450,900), before half the measured text size is subtracted.
            MojiX = Int((Val(YukaZahyo(0, 0)) + Val(YukaZahyo(2, 0))) / 2) - Math.Round(mojisize1.Width / 2, 0)
            MojiY = -Int((Val(YukaZahyo(0, 1)) + Val(YukaZahyo(2, 1))) / 2) - Math.Round(mojisize1.Height / 2, 0)

            g.DrawString(Situmei, mFont, semihorizontalbrush, MojiX, MojiY)
            g.ScaleTransform(1, -1)
            ' KaitenChk is cleared only once a label has been drawn; the early exits above leave
            ' it unchanged.
            KaitenChk = False

            '### それ以外は常に「実寸」 ###
        Else
            If 床入力時塗床表示ToolStripMenuItem.Checked = True Then
                If WorkSentakuSyile = 0 Then semihorizontalbrush.Dispose()
                ''マウス選択したものを透かしで表示    
                If WorkSentakuSyile = 0 Then
                    If YukaZokuSei = 1 Then
                        semihorizontalbrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(215, 215, 255)))
                    ElseIf YukaZokuSei = 2 Then
                        semihorizontalbrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(235, 235, 235)))
                    Else
                        semihorizontalbrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))
                    End If
                End If

                g.FillPolygon(semihorizontalbrush, Point1, Drawing2D.FillMode.Winding)
            End If

            pen.Dispose()
            pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
            g.DrawPolygon(pen, Point1)

            If 部屋名表示ToolStripMenuItem.Checked = False Then Exit Sub
            If SitumeiHyoji = 1 Then Exit Sub
            If Heyamei = "0" Then Exit Sub

            g.ScaleTransform(1, -1)

            semihorizontalbrush.Dispose()
            semihorizontalbrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))

            Dim mojisize1 As Drawing.SizeF

            mojisize1 = g.MeasureString(Situmei, mFont, 3000, sFormat)
            MojiX = Int((Val(YukaZahyo(0, 0)) + Val(YukaZahyo(2, 0))) / 2) - Math.Round(mojisize1.Width / 2, 0)
            MojiY = -Int((Val(YukaZahyo(0, 1)) + Val(YukaZahyo(2, 1))) / 2) - Math.Round(mojisize1.Height / 2, 0)

            g.DrawString(Situmei, mFont, semihorizontalbrush, MojiX, MojiY)
            g.ScaleTransform(1, -1)
            KaitenChk = False

        End If
        Finally
            pen.Dispose()
            semihorizontalbrush.Dispose()
            mFont.Dispose()
            sFormat.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Draws only when Kaisu is 2 or 3, and only rows of CadData whose column 8 equals Kaisu - 1,
    ''' i.e. the level below, with a grey 1-unit pen.
    ''' </summary>
    Private Sub SitanoKaiHyoji()
        '途中開口表示ルーチンーーーーーーーーーーーーーーーーーーーーーーー

        Dim gpaen As System.Drawing.Pen
        Dim i As Integer
        Dim ox() As Integer

        gpaen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(100, 100, 100)))
        ReDim ox(4)

        Dim T As String
        T = ""


        ' With no rows the pen is disposed before leaving, because the disposal at the end is
        ' skipped.
        If LineCount = 0 Then gpaen.Dispose() : Exit Sub
        ' Rows are 1-based, from 1 to LineCount inclusive; only type codes 2 or 5 in column 0 are
        ' drawn, from (col 1, col 2) to (col 3, col 4).
        For i = 1 To LineCount
            If Kaisu = 2 Or Kaisu = 3 Then
                If Val(CadData(i, 8)) = Kaisu - 1 Then
                    T = ""
                    ' T receives column 5 only when Val of that column is 0, i.e. text that does
                    ' not start with a nonzero number, so numeric values there always give a solid
                    ' line.
                    If (Val(CadData(i, 0)) = 2# Or Val(CadData(i, 0)) = 5#) And Val(CadData(i, 5)) = 0 Then
                        T = CadData(i, 5)
                    End If
                    ' A column 5 of exactly "Bal" is dotted; every other type 2 or 5 row is drawn
                    ' solid in the Else branch.
                    If (Val(CadData(i, 0)) = 2# Or Val(CadData(i, 0)) = 5#) And T = "Bal" Then

                        ox(1) = Int(Val(CadData(i, 1)))
                        ox(2) = Int(Val(CadData(i, 2)))
                        ox(3) = Int(Val(CadData(i, 3)))
                        ox(4) = Int(Val(CadData(i, 4)))

                        ' Width and dash style are reset on every line because the same pen
                        ' alternates between dotted and solid.
                        gpaen.Width = 1
                        gpaen.DashStyle = Drawing2D.DashStyle.Dot
                        g.DrawLine(gpaen, ox(1), ox(2), ox(3), ox(4))

                    Else
                        If Val(CadData(i, 0)) = 2# Or Val(CadData(i, 0)) = 5# Then

                            ox(1) = Int(Val(CadData(i, 1)))
                            ox(2) = Int(Val(CadData(i, 2)))
                            ox(3) = Int(Val(CadData(i, 3)))
                            ox(4) = Int(Val(CadData(i, 4)))

                            gpaen.Width = 1
                            gpaen.DashStyle = Drawing2D.DashStyle.Solid
                            g.DrawLine(gpaen, ox(1), ox(2), ox(3), ox(4))

                        End If
                    End If
                End If
            End If
        Next
        gpaen.Dispose()

    End Sub


    '------------------------------
    Private Sub MojiC()

        ' Each of the three fields must hold Base64 text on entry and is overwritten with its
        ' UTF-8 decoding in place, so a second call would parse already decoded text as Base64 and
        ' throws FormatException if it is not valid.
        Dim FromBase64 As Byte()
        FromBase64 = System.Convert.FromBase64String(TagWbc)
        TagWbc = System.Text.Encoding.UTF8.GetString(FromBase64)

        FromBase64 = System.Convert.FromBase64String(RG3REED)
        RG3REED = System.Text.Encoding.UTF8.GetString(FromBase64)

        FromBase64 = System.Convert.FromBase64String(abeTvPw)
        abeTvPw = System.Text.Encoding.UTF8.GetString(FromBase64)


    End Sub


#End Region

#End Region


End Class
