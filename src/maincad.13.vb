' Handles key previews for the drawing board and draws XOR rubber-band previews on the screen
' while a shape follows the cursor. The key handler lets arrow keys and Tab reach the board as
' input keys, and in WorkStyle 0 it toggles ShiftDownChk together with Label水平垂直. DrawRubberLine
' turns two board points into screen points, scales them by a factor taken from HyojiKakudairitu,
' and uses WorkStyle and WorkSentakuSyile to choose a shape: a plain line, a selection frame, or
' stored offset points placed relative to the cursor. Every shape is drawn with ControlPaint's
' reversible calls, so drawing it again with the same arguments restores the screen. The stored
' offsets in ptTotyu, ptSakuzu and ptHukusya are scaled in place only while KakudaiKaisu is 0, and
' the method then sets KakudaiKaisu to 1.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '120911 Add Start
    Private Sub main_bord_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles main_bord.PreviewKeyDown

        ' Only the keys listed here are changed; every other key keeps the default WinForms
        ' preview behaviour.
        Select Case e.KeyCode
            Case Keys.Up, Keys.Down, Keys.Left, Keys.Right     '120912 Add
                ' Setting IsInputKey keeps the form from using arrow keys and Tab for focus
                ' navigation, so KeyDown on main_bord still receives them.
                e.IsInputKey = True

            Case Keys.Tab
                e.IsInputKey = True

            Case Keys.ShiftKey     'S
                ' Each Shift press flips the flag and the label's visibility, but only in
                ' WorkStyle 0; in any other mode a press clears both.
                If WorkStyle = 0 Then
                    If ShiftDownChk = True Then
                        ShiftDownChk = False
                        Label水平垂直.Visible = False
                    Else
                        ShiftDownChk = True
                        Label水平垂直.Visible = True
                    End If
                Else
                    ShiftDownChk = False
                    Label水平垂直.Visible = False
                End If

        End Select

    End Sub

    ''' <summary>
    ''' pt1 and pt2 are in main_bord client coordinates and are passed by value, so converting them
    ''' here does not change the caller's points.
    ''' </summary>
    Private Sub DrawRubberLine(ByVal pt1 As Point, ByVal pt2 As Point)
        Dim skRect As Rectangle
        Dim tmpDiv As Single
        Dim qq As Integer
        Dim ww As Object
        Dim vv As Object
        Dim abc As Object


        Dim ptPrev(1) As Point '表示倍率計算用バッファー

        ' Only HyojiKakudairitu values 1 to 5 set a factor (1, 1.25, 1.5, 1.75 or 2); any other
        ' value leaves tmpDiv at 0, and every scaled coordinate then becomes 0.
        tmpDiv = 0

        '表示倍率計算
        '--120803-- Add Start -------------------
        If HyojiKakudairitu = 1 Then
            tmpDiv = 1
        ElseIf HyojiKakudairitu = 2 Then
            tmpDiv = 1.25
        ElseIf HyojiKakudairitu = 3 Then
            tmpDiv = 1.5
        ElseIf HyojiKakudairitu = 4 Then
            tmpDiv = 1.75
        ElseIf HyojiKakudairitu = 5 Then
            tmpDiv = 2
        End If

        ' The ControlPaint reversible methods work in screen coordinates, so the points are
        ' converted before they are scaled.
        pt1 = Me.main_bord.PointToScreen(pt1)
        pt2 = Me.main_bord.PointToScreen(pt2)
        ' Point fields are Integer, so each scaled value is rounded back to a whole pixel; for
        ' example X = 101 with tmpDiv 1.25 gives 126.25, stored as 126.
        pt1.X = pt1.X * tmpDiv
        pt1.Y = pt1.Y * tmpDiv
        pt2.X = pt2.X * tmpDiv
        pt2.Y = pt2.Y * tmpDiv

        '--120803-- Add End -------------------

        If DXF_IdoChk Then
            ' While DXF_IdoChk is set, only the plain line is drawn, whatever WorkStyle is.
            ControlPaint.DrawReversibleLine(pt1, pt2, Color.Aqua) 'xor
            '----------
            Exit Sub
            '----------
        End If
        ' Every mode in this list gets just the single XOR line from pt1 to pt2.
        If WorkStyle = 0 Or WorkStyle = 6 Or (WorkStyle >= 8 And WorkStyle < 18) Or WorkStyle = 20 Or (WorkStyle > 24 And WorkStyle < 31) Or WorkStyle = 34 Or (WorkStyle > 39 And WorkStyle < 60) Or WorkStyle = 37 Or WorkStyle = 69 Or WorkStyle = 111 Then

            ControlPaint.DrawReversibleLine(pt1, pt2, Color.Aqua) 'xor
            Exit Sub '----------
        ElseIf WorkStyle = 7 Then
            ' The KakudaiKaisu check scales ptTotyu only once; scaling it on each call would
            ' compound, so ptTotyu.X = 200 at tmpDiv 1.5 becomes 300 and then stays 300.
            If KakudaiKaisu = 0 Then
                ptTotyu.X = ptTotyu.X * tmpDiv '表示倍率
                ptTotyu.Y = ptTotyu.Y * tmpDiv '表示倍率
            End If
            KakudaiKaisu = 1

            ControlPaint.DrawReversibleLine(pt1, pt2, Color.Aqua) 'xor
            If Sankaku = 1 Then
                ControlPaint.DrawReversibleLine(ptTotyu, pt2, Color.Aqua) 'xor
            End If
            Exit Sub '----------
        ElseIf WorkStyle = 2 Or WorkStyle = 3 Or WorkStyle = 112 Or WorkStyle = 300 Then

            ' The frame is built from whichever corner is smaller on each axis; pt1 (300,200) and
            ' pt2 (100,250) give X 100, Y 200, width 200, height 50.
            If pt1.X < pt2.X Then
                skRect.X = pt1.X
            Else
                skRect.X = pt2.X
            End If
            If pt1.Y < pt2.Y Then
                skRect.Y = pt1.Y
            Else
                skRect.Y = pt2.Y
            End If
            skRect.Width = Math.Abs(pt1.X - pt2.X)
            skRect.Height = Math.Abs(pt1.Y - pt2.Y)
            If DrawstyleChk = True Then '描画設定チェック
                ControlPaint.DrawReversibleFrame(skRect, Color.Aqua, FrameStyle.Dashed)
            Else
                ControlPaint.DrawReversibleFrame(skRect, Color.Aqua, FrameStyle.Thick)
            End If
            Exit Sub '----------
        ElseIf WorkStyle = 4 Or WorkStyle = 5 Then
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                ' The ptSakuzu offsets are scaled in place once, eight entries in the four-line
                ' layout and six in the three-line layout, both chosen by SutiNyurokuData(16).
                If KakudaiKaisu = 0 Then

                    If SutiNyurokuData(16) = 0 Then
                        For qq = 0 To 7
                            ptSakuzu(qq).X = ptSakuzu(qq).X * tmpDiv
                            ptSakuzu(qq).Y = ptSakuzu(qq).Y * tmpDiv
                        Next qq
                    Else
                        For qq = 0 To 5
                            ptSakuzu(qq).X = ptSakuzu(qq).X * tmpDiv
                            ptSakuzu(qq).Y = ptSakuzu(qq).Y * tmpDiv
                        Next qq
                    End If
                End If
                KakudaiKaisu = 1

                '--------------------
                ControlPaint.DrawReversibleLine(pt1, pt2, Color.Aqua)
                '--------------------

                '[T-BEAM]横向きパターン開始ポイント（ここから下に追加）
                '[T-BEAM5]横向き
                If SutiNyurokuData(16) = 0 Then
                    ' Each stored offset is moved by the cursor point pt2 so the preview shape
                    ' follows the cursor; entries are taken in pairs, and each pair is one line.
                    ptAAA(0) = ptSakuzu(0) + pt2
                    ptAAA(1) = ptSakuzu(1) + pt2
                    ptAAA(2) = ptSakuzu(2) + pt2
                    ptAAA(3) = ptSakuzu(3) + pt2
                    ptAAA(4) = ptSakuzu(4) + pt2
                    ptAAA(5) = ptSakuzu(5) + pt2
                    ptAAA(6) = ptSakuzu(6) + pt2
                    ptAAA(7) = ptSakuzu(7) + pt2

                    '内足
                    ControlPaint.DrawReversibleLine(ptAAA(0), ptAAA(1), Color.Aqua) 'xor
                    ControlPaint.DrawReversibleLine(ptAAA(2), ptAAA(3), Color.Aqua) 'xor
                    '外足
                    ControlPaint.DrawReversibleLine(ptAAA(4), ptAAA(5), Color.Aqua) 'xor
                    ControlPaint.DrawReversibleLine(ptAAA(6), ptAAA(7), Color.Aqua) 'xor

                Else
                    ' In this layout, pairs 0-1, 2-3 and 4-5 give the three lines.
                    ptAAA(0) = ptSakuzu(0) + pt2
                    ptAAA(1) = ptSakuzu(1) + pt2
                    ptAAA(2) = ptSakuzu(2) + pt2
                    ptAAA(3) = ptSakuzu(3) + pt2
                    ptAAA(4) = ptSakuzu(4) + pt2
                    ptAAA(5) = ptSakuzu(5) + pt2
                    '内足
                    ControlPaint.DrawReversibleLine(ptAAA(0), ptAAA(1), Color.Aqua) 'xor
                    '外足
                    ControlPaint.DrawReversibleLine(ptAAA(2), ptAAA(3), Color.Aqua) 'xor
                    '水平足
                    ControlPaint.DrawReversibleLine(ptAAA(4), ptAAA(5), Color.Aqua) 'xor
                End If
                Exit Sub '----------
            ElseIf WorkSentakuSyile = 1 Then
                ' While bDown is set, sub-mode 1 shows a selection frame in place of the element
                ' preview.
                If bDown Then
                    If pt1.X < pt2.X Then
                        skRect.X = pt1.X
                    Else
                        skRect.X = pt2.X
                    End If
                    If pt1.Y < pt2.Y Then
                        skRect.Y = pt1.Y
                    Else
                        skRect.Y = pt2.Y
                    End If
                    skRect.Width = Math.Abs(pt1.X - pt2.X)
                    skRect.Height = Math.Abs(pt1.Y - pt2.Y)
                    If DrawstyleChk = True Then '描画設定チェック
                        ControlPaint.DrawReversibleFrame(skRect, Color.Aqua, FrameStyle.Dashed)
                    Else
                        ControlPaint.DrawReversibleFrame(skRect, Color.Aqua, FrameStyle.Thick)
                    End If
                    '----------
                    Exit Sub
                    '----------
                End If

                '-----150409-----
                If KakudaiKaisu = 0 Then
                    ' Pair qq uses ptSakuzu entries 2*qq and 2*qq+1, so ItijiDataCount pairs cover
                    ' 2*ItijiDataCount entries.
                    For qq = 0 To ItijiDataCount - 1
                        ptSakuzu(qq * 2).X = ptSakuzu(qq * 2).X * tmpDiv
                        ptSakuzu(qq * 2).Y = ptSakuzu(qq * 2).Y * tmpDiv
                        ptSakuzu(qq * 2 + 1).X = ptSakuzu(qq * 2 + 1).X * tmpDiv
                        ptSakuzu(qq * 2 + 1).Y = ptSakuzu(qq * 2 + 1).Y * tmpDiv
                    Next qq
                End If
                KakudaiKaisu = 1
                '---------------

                If ItijiDataCount > 10 Then
                    ' With more than ten pairs only the guide line is drawn; with ten or fewer,
                    ' control falls through to the per-pair loop at the end of the method.
                    ControlPaint.DrawReversibleLine(pt1, pt2, Color.Aqua) 'xor
                    '----------
                    Exit Sub
                    '----------
                End If
            Else
                ' Any other sub-mode of WorkStyle 4 or 5 draws nothing.
                Exit Sub '----------
            End If

        ElseIf WorkStyle = 18 Then
            ' The two stored anchor points are scaled once, and then both are joined to the
            ' cursor; pt1 is not used in this mode.
            If KakudaiKaisu = 0 Then
                ptHukusya1.X = ptHukusya1.X * tmpDiv
                ptHukusya1.Y = ptHukusya1.Y * tmpDiv
                ptHukusya2.X = ptHukusya2.X * tmpDiv
                ptHukusya2.Y = ptHukusya2.Y * tmpDiv
            End If
            KakudaiKaisu = 1
            ControlPaint.DrawReversibleLine(ptHukusya1, pt2, Color.Aqua) 'xor
            ControlPaint.DrawReversibleLine(ptHukusya2, pt2, Color.Aqua) 'xor

            Exit Sub '----------
        ElseIf WorkStyle = 21 Or WorkStyle = 22 Or WorkStyle = 31 Then
            ' Sub-modes 0, 5 and 11 draw the guide line, plus a second line from ptTotyu when
            ' Sankaku is 1; the other sub-modes of these WorkStyles draw nothing.
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 5 Or WorkSentakuSyile = 11 Then

                If KakudaiKaisu = 0 Then
                    ptTotyu.X = ptTotyu.X * tmpDiv '表示倍率
                    ptTotyu.Y = ptTotyu.Y * tmpDiv '表示倍率
                End If
                KakudaiKaisu = 1
                'フランジ&リブ
                ControlPaint.DrawReversibleLine(pt1, pt2, Color.Aqua) 'xor
                If Sankaku = 1 Then
                    ControlPaint.DrawReversibleLine(ptTotyu, pt2, Color.Aqua) 'xor
                End If

                Exit Sub '----------
            End If


            Exit Sub '----------
        ElseIf WorkStyle = 35 Then
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then

                ' SutiNyurokuData(16) picks a closed four-sided outline (offsets 0 to 3) or a
                ' closed triangle (offsets 0 to 2); these offsets are not rescaled in this branch.
                If SutiNyurokuData(16) = 0 Then
                    ptAAA(0) = ptSakuzu(0) + pt2
                    ptAAA(1) = ptSakuzu(1) + pt2
                    ptAAA(2) = ptSakuzu(2) + pt2
                    ptAAA(3) = ptSakuzu(3) + pt2

                    '四角の縦向き固定角フランジ
                    ControlPaint.DrawReversibleLine(ptAAA(0), ptAAA(1), Color.Aqua) 'xor
                    ControlPaint.DrawReversibleLine(ptAAA(1), ptAAA(2), Color.Aqua) 'xor
                    ControlPaint.DrawReversibleLine(ptAAA(2), ptAAA(3), Color.Aqua) 'xor
                    ControlPaint.DrawReversibleLine(ptAAA(3), ptAAA(0), Color.Aqua) 'xor
                    '[T-BEAV5]横向き四角フランジ
                Else
                    ptAAA(0) = ptSakuzu(0) + pt2
                    ptAAA(1) = ptSakuzu(1) + pt2
                    ptAAA(2) = ptSakuzu(2) + pt2

                    ControlPaint.DrawReversibleLine(ptAAA(0), ptAAA(1), Color.Aqua) 'xor
                    ControlPaint.DrawReversibleLine(ptAAA(1), ptAAA(2), Color.Aqua) 'xor
                    ControlPaint.DrawReversibleLine(ptAAA(2), ptAAA(0), Color.Aqua) 'xor

                End If


            ElseIf WorkSentakuSyile = 1 Then

                ' Sub-mode 1 uses the first two offsets as the two ends of a bar, with a filled
                ' square at each end.
                ptAAA(0) = ptSakuzu(0) + pt2
                ptAAA(1) = ptSakuzu(1) + pt2

                '長方形のレバー[T-BEAM5]横向き
                If ptAAA(0).X = ptAAA(1).X Then
                    ' For a vertical bar the fill is 80 units wide, centred on the shared X, and
                    ' runs from 80 above the first point to 80 below the second; each unit is
                    ' multiplied by scaleFactor*tmpDiv. With scaleFactor 0.1, tmpDiv 1 and ends
                    ' (100,100) and (100,300), this gives X 96, Y 92, width 8, height 216.
                    skRect.X = ptAAA(0).X - (40 * scaleFactor * tmpDiv)
                    skRect.Y = ptAAA(0).Y - (80 * scaleFactor * tmpDiv)
                    skRect.Width = 80 * scaleFactor * tmpDiv
                    skRect.Height = ptAAA(1).Y - ptAAA(0).Y + (160 * scaleFactor * tmpDiv)
                    ControlPaint.FillReversibleRectangle(skRect, Color.Aqua)
                ElseIf ptAAA(0).Y = ptAAA(1).Y Then
                    ' For a horizontal bar the fill starts 80 units right of the first point and
                    ' is 160 units shorter than the span between the points; ends that are neither
                    ' aligned vertically nor horizontally get no bar, only the squares.
                    skRect.X = ptAAA(0).X + (80 * scaleFactor * tmpDiv)
                    skRect.Y = ptAAA(0).Y - (40 * scaleFactor * tmpDiv)
                    skRect.Width = ptAAA(1).X - ptAAA(0).X - (160 * scaleFactor * tmpDiv)
                    skRect.Height = 80 * scaleFactor * tmpDiv
                    ControlPaint.FillReversibleRectangle(skRect, Color.Aqua)
                End If
                '四角のアーム固定点
                skRect.X = ptAAA(0).X - (80 * scaleFactor * tmpDiv)
                skRect.Y = ptAAA(0).Y - (80 * scaleFactor * tmpDiv)
                skRect.Width = 160 * scaleFactor * tmpDiv
                ' Each end square is 160 units per side, centred on its point.
                skRect.Height = 160 * scaleFactor * tmpDiv
                ControlPaint.FillReversibleRectangle(skRect, Color.Aqua)
                skRect.X = ptAAA(1).X - (80 * scaleFactor * tmpDiv)
                skRect.Y = ptAAA(1).Y - (80 * scaleFactor * tmpDiv)
                skRect.Width = 160 * scaleFactor * tmpDiv
                skRect.Height = 160 * scaleFactor * tmpDiv
                ControlPaint.FillReversibleRectangle(skRect, Color.Aqua)
            End If
            Exit Sub '----------
        ElseIf WorkStyle = 36 Then

            ' Three offsets are placed at the cursor and joined into a closed triangle.
            ptAAA(0) = ptSakuzu(0) + pt2
            ptAAA(1) = ptSakuzu(1) + pt2
            ptAAA(2) = ptSakuzu(2) + pt2

            '三角のアーム固定点[T-BEAM5]横向き
            ControlPaint.DrawReversibleLine(ptAAA(0), ptAAA(1), Color.Aqua) 'xor
            ControlPaint.DrawReversibleLine(ptAAA(1), ptAAA(2), Color.Aqua) 'xor
            ControlPaint.DrawReversibleLine(ptAAA(2), ptAAA(0), Color.Aqua) 'xor
            Exit Sub '----------
        ElseIf WorkStyle = 32 Then

            ' A single line joins the first two offsets placed at the cursor.
            ptAAA(0) = ptSakuzu(0) + pt2
            ptAAA(1) = ptSakuzu(1) + pt2

            '溶接のアーム固定点
            ControlPaint.DrawReversibleLine(ptAAA(0), ptAAA(1), Color.Aqua) 'xor
            Exit Sub '----------
        ElseIf WorkStyle = 110 Then
            ' WorkStyle 110 shows a selection frame while bDown is set; otherwise it falls through
            ' to the per-pair loop below.
            If bDown Then
                'INS 2008/04/30 '[T-BEAM]横向き
                If pt1.X < pt2.X Then
                    skRect.X = pt1.X
                Else
                    skRect.X = pt2.X
                End If
                If pt1.Y < pt2.Y Then
                    skRect.Y = pt1.Y
                Else
                    skRect.Y = pt2.Y
                End If
                skRect.Width = Math.Abs(pt1.X - pt2.X)
                skRect.Height = Math.Abs(pt1.Y - pt2.Y)
                If DrawstyleChk = True Then '描画設定チェック
                    ControlPaint.DrawReversibleFrame(skRect, Color.Aqua, FrameStyle.Dashed)
                Else
                    ControlPaint.DrawReversibleFrame(skRect, Color.Aqua, FrameStyle.Thick)
                End If
                Exit Sub '----------
            End If
        Else
            ' Any WorkStyle not listed above draws nothing.
            Exit Sub '----------
        End If


        ' Only WorkStyle 4 or 5 in sub-mode 1 (not pressed, at most ten pairs) and WorkStyle 110
        ' (not pressed) reach this point; the guide line is drawn before the pairs.
        ControlPaint.DrawReversibleLine(pt1, pt2, Color.Aqua) 'xor
        ' ItijiData is read from row qq+1, so row 0 is never used for these pairs.
        For qq = 0 To ItijiDataCount - 1

            ' Each pair of offsets is moved to the cursor before its kind is checked.
            ptAAA(qq * 2) = ptSakuzu(qq * 2) + pt2
            ptAAA(qq * 2 + 1) = ptSakuzu(qq * 2 + 1) + pt2

            '足のとき
            If ItijiData(qq + 1, 0) = 1 Then
                ' A pair whose kind in ItijiData is 1 is shown as a thin line; any other kind is
                ' shown as a bar.
                ControlPaint.DrawReversibleLine(ptAAA(qq * 2), ptAAA(qq * 2 + 1), Color.Aqua)
            Else
                '足以外の時
                If ptAAA(qq * 2).X = ptAAA(qq * 2 + 1).X Then '縦向き
                    ' A vertical pair uses the same fill rectangle as WorkStyle 35 sub-mode 1: 80
                    ' units wide and 160 units longer than the span.
                    skRect.X = ptAAA(qq * 2).X - (40 * scaleFactor * tmpDiv)
                    skRect.Y = ptAAA(qq * 2).Y - (80 * scaleFactor * tmpDiv)
                    skRect.Width = 80 * scaleFactor * tmpDiv
                    skRect.Height = ptAAA(qq * 2 + 1).Y - ptAAA(qq * 2).Y + (160 * scaleFactor * tmpDiv)
                    ControlPaint.FillReversibleRectangle(skRect, Color.Aqua)
                ElseIf ptAAA(qq * 2).Y = ptAAA(qq * 2 + 1).Y Then '横向き
                    ' A horizontal pair fills between points 80 units in from each end, 80 units
                    ' high.
                    skRect.X = ptAAA(qq * 2).X + (80 * scaleFactor * tmpDiv)
                    skRect.Y = ptAAA(qq * 2).Y - (40 * scaleFactor * tmpDiv)
                    skRect.Width = ptAAA(qq * 2 + 1).X - ptAAA(qq * 2).X - (160 * scaleFactor * tmpDiv)
                    skRect.Height = 80 * scaleFactor * tmpDiv
                    ControlPaint.FillReversibleRectangle(skRect, Color.Aqua)
                Else '斜め
                    '垂直二等分線を求めて反対方向へラインを描く
                    ww = ptAAA(qq * 2).X - ptAAA(qq * 2 + 1).X
                    vv = ptAAA(qq * 2).Y - ptAAA(qq * 2 + 1).Y
                    ' ww and vv are the pair's X and Y differences, and abc scales them so that
                    ' (vv, -ww)*abc is a perpendicular vector 40 units long. The vertical check
                    ' above has already taken every pair with equal X, so the length here is never
                    ' zero. For example, ends (0,0) and (30,40) give ww -30, vv -40, length 50,
                    ' abc 0.8 and an offset of (-32, 24).
                    abc = 40 / Math.Sqrt(ww ^ 2 + (vv ^ 2))

                    '２本線
                    ptPrev(0).X = ptAAA(qq * 2).X + vv * abc * scaleFactor * tmpDiv
                    ptPrev(0).Y = ptAAA(qq * 2).Y - ww * abc * scaleFactor * tmpDiv
                    ptPrev(1).X = ptAAA(qq * 2 + 1).X + vv * abc * scaleFactor * tmpDiv
                    ptPrev(1).Y = ptAAA(qq * 2 + 1).Y - ww * abc * scaleFactor * tmpDiv
                    ControlPaint.DrawReversibleLine(ptPrev(0), ptPrev(1), Color.Aqua)
                    ' The second side line uses the opposite offset, so the two lines sit 80
                    ' scaled units apart with the pair midway between them; the example gives
                    ' (32,-24) to (62,16).
                    ptPrev(0).X = ptAAA(qq * 2).X - vv * abc * scaleFactor * tmpDiv
                    ptPrev(0).Y = ptAAA(qq * 2).Y + ww * abc * scaleFactor * tmpDiv
                    ptPrev(1).X = ptAAA(qq * 2 + 1).X - vv * abc * scaleFactor * tmpDiv
                    ptPrev(1).Y = ptAAA(qq * 2 + 1).Y + ww * abc * scaleFactor * tmpDiv
                    ControlPaint.DrawReversibleLine(ptPrev(0), ptPrev(1), Color.Aqua)

                End If

            End If
        Next qq

    End Sub

End Class
