' Turns a wheel turn over main_bord into a zoom or a pan, and keeps the in-progress drawing
' feedback lined up with the new view. The view lives in shared fields: scaleFactor (pixels per
' model unit), GentenX and GentenY (pan offsets in fractions of the visible size), and w and h,
' which this handler overwrites with the visible model width and height. A plain turn changes
' scaleFactor by 0.005 within 0.01 to 0.08, Shift pans vertically and Ctrl pans horizontally by a
' tenth of the view, and a step that would leave its range is undone and the handler returns
' without redrawing. When drawFlag is set, the rubber-band points are rebuilt from model data for
' the active WorkStyle, and then GamenSaihyoji repaints the board.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub main_bord_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles main_bord.MouseWheel
        'マウスホイールでの画面の拡大・縮小・ｘ位置ｙ－位置移動

        Dim KeepSacale As Double
        ' XhoseiPt and Yhosei hold ptStart in model coordinates under the scale before this turn,
        ' so ptStart can be put back on the same model point after zooming.
        Dim XhoseiPt As Single
        Dim Yhosei As Single
        ' xhosei is the model X at the board's left edge and ykijun the model Y at its top edge;
        ' screen x = (X - xhosei) * scaleFactor and screen y = (ykijun - Y) * scaleFactor.
        Dim xhosei As Integer
        Dim ykijun As Integer
        Dim i As Integer

        ' 拡大率の設定 
        KeepSacale = scaleFactor
        XhoseiPt = 0
        Yhosei = 0

        ' w and h are not locals, so other code reading them afterwards sees the visible model
        ' size computed here.
        w = main_bord.Width
        h = main_bord.Height

        ' Int floors the quotient. Example: Width 800 and Height 600 at scaleFactor 0.04 give w =
        ' 20000 and h = 15000 model units.
        w = Int(w / (scaleFactor))
        h = Int(h / (scaleFactor))
        ' Continuing the example with GentenX = GentenY = 0, xhosei = -10000 and ykijun = 7500, so
        ' the view spans X -10000..10000 and Y -7500..7500; each 0.1 of GentenX shifts it by 2000
        ' units, which is 80 pixels or a tenth of the width.
        xhosei = Int((-(w * 1) / 2 - ((w * 1) / 1) * GentenX))
        ykijun = Int((h * 1) / 2 + ((h * 1) / 1) * GentenY)


        ' Inverse of the screen mapping, taken before any field changes. Example: ptStart.X = 200
        ' at scale 0.04 with xhosei -10000 gives XhoseiPt = 5000 - 10000 = -5000.
        XhoseiPt = ptStart.X / scaleFactor + xhosei
        Yhosei = -ptStart.Y / scaleFactor + ykijun

        ' For WorkStyle 35, when this wheel turn zooms while drawFlag is set, the ptSakuzu points
        ' are divided by the scale in force before the wheel turn. The zoom branches below multiply
        ' them by the new scale, or by the old one again when the step is refused, so the shape
        ' keeps its drawing size. SutiNyurokuDataCount 2 scales points 0-1, 3 scales points 0-2,
        ' and any other count scales points 0-3.
        If WorkStyle = 35 AndAlso drawFlag AndAlso Control.ModifierKeys <> Keys.Shift AndAlso Control.ModifierKeys <> Keys.Control Then
            ptSakuzu(0).X = ptSakuzu(0).X / scaleFactor
            ptSakuzu(0).Y = ptSakuzu(0).Y / scaleFactor
            ptSakuzu(1).X = ptSakuzu(1).X / scaleFactor
            ptSakuzu(1).Y = ptSakuzu(1).Y / scaleFactor
            If SutiNyurokuDataCount = 2 Then
            Else
                ptSakuzu(2).X = ptSakuzu(2).X / scaleFactor
                ptSakuzu(2).Y = ptSakuzu(2).Y / scaleFactor
                If SutiNyurokuDataCount = 3 Then
                Else
                    ptSakuzu(3).X = ptSakuzu(3).X / scaleFactor
                    ptSakuzu(3).Y = ptSakuzu(3).Y / scaleFactor
                End If
            End If
        End If

        'ホイールを手前に回したとき
        If e.Delta < 0 Then

            'Control.ModifierKeys プロパティ　をつかい　それ以外のキーが押されている時 制御キーの組み合わせは、このプロパティを使用して調べます
            If Control.ModifierKeys = Keys.Shift Then
                ' Shift with the wheel toward the user lowers GentenY, which lowers ykijun by h/10
                ' and so moves the view down in model space.
                GentenY = GentenY - 0.1
                h = Int(main_bord.Height / (scaleFactor))
                ' -h/2 + h*GentenY is the model Y of the bottom edge (ykijun - h); the pan is
                ' undone if it would pass -60000.
                If Int((-h) / 2 + ((h) / 1) * GentenY) < -60000 Then
                    GentenY = GentenY + 0.1
                    ' Leaving here skips the ptEnd reset, the repaint and the cursor reset, so a
                    ' refused pan changes nothing on screen.
                    Exit Sub
                Else
                    If drawFlag Then
                        ' Lowering ykijun by h/10 lowers every screen y by h/10 * scaleFactor,
                        ' which is Height * 0.1 pixels, so the feedback points move by that amount
                        ' to stay on their model positions.
                        ptStart.Y = ptStart.Y - main_bord.Height * 0.1
                        ptTotyu.Y = ptTotyu.Y - main_bord.Height * 0.1
                        ptHukusya1.Y = ptHukusya1.Y - main_bord.Height * 0.1
                        ptHukusya2.Y = ptHukusya2.Y - main_bord.Height * 0.1

                    End If

                End If
            Else
                ' The tests use equality, so with Shift and Ctrl held together neither pan branch
                ' matches and the turn zooms instead.
                If Control.ModifierKeys = Keys.Control Then
                    ' Lowering GentenX raises xhosei by w/10, moving the view right in model space
                    ' and every screen x left by Width * 0.1.
                    GentenX = GentenX - 0.1
                    w = Int(main_bord.Width / (scaleFactor))
                    ' w/2 - w*GentenX is the model X of the right edge (xhosei + w); the pan is
                    ' refused past 60000.
                    If Int((w) / 2 - ((w) / 1) * GentenX) > 60000 Then
                        GentenX = GentenX + 0.1
                        Exit Sub
                    Else
                        If drawFlag Then
                            ptStart.X = ptStart.X - main_bord.Width * 0.1
                            ptTotyu.X = ptTotyu.X - main_bord.Width * 0.1
                            ptHukusya1.X = ptHukusya1.X - main_bord.Width * 0.1
                            ptHukusya2.X = ptHukusya2.X - main_bord.Width * 0.1

                        End If

                    End If
                Else
                    ' Zoom out by a fixed 0.005 step. Example: 0.04 becomes 0.035, so the visible
                    ' width at 800 pixels grows from 20000 to about 22857 model units.
                    scaleFactor = scaleFactor - 0.005F
                    ' From the lower bound 0.01 a further step gives 0.005, which is refused, so
                    ' 0.01 is the smallest scale the wheel reaches.
                    If scaleFactor < 0.01 Then
                        scaleFactor = KeepSacale
                        If drawFlag AndAlso WorkStyle = 35 Then SakuzuScale(scaleFactor)
                        Exit Sub
                    Else
                        'マウスアップダウンのポイントの計算をする フラグで管理
                        If drawFlag Then
                            ' The view edges must be recomputed with the new scale before any
                            ' model point is turned back into screen coordinates.
                            w = main_bord.Width
                            h = main_bord.Height

                            w = Int(w / (scaleFactor))
                            h = Int(h / (scaleFactor))
                            xhosei = Int((-(w) / 2 - ((w) / 1) * GentenX))

                            ykijun = Int((h) / 2 + ((h) / 1) * GentenY)

                            ' WorkStyle 7 rebuilds the triangle feedback from the stored vertices
                            ' SankakuX and SankakuY; for a Sankaku value other than 0 or 1, no
                            ' point is changed.
                            If WorkStyle = 7 Then

                                If Sankaku = 0 Then
                                    ' With no vertex beyond the first placed (Sankaku 0), ptStart
                                    ' and ptTotyu both sit on vertex 0.
                                    ptStart.X = (SankakuX(0) - xhosei) * scaleFactor
                                    ptStart.Y = (ykijun - SankakuY(0)) * scaleFactor
                                    ptTotyu.X = (SankakuX(0) - xhosei) * scaleFactor
                                    ptTotyu.Y = (ykijun - SankakuY(0)) * scaleFactor
                                    ' ptTotyu is stored in screen coordinates through
                                    ' PointToScreen, while ptStart stays in main_bord client
                                    ' coordinates; code using them must keep that difference.
                                    ptTotyu = main_bord.PointToScreen(ptTotyu)
                                ElseIf Sankaku = 1 Then
                                    ptTotyu.X = (SankakuX(0) - xhosei) * scaleFactor
                                    ptTotyu.Y = (ykijun - SankakuY(0)) * scaleFactor
                                    ptTotyu = main_bord.PointToScreen(ptTotyu)
                                    ' With Sankaku 1, ptTotyu marks vertex 0 and ptStart marks
                                    ' vertex 1.
                                    ptStart.X = (SankakuX(1) - xhosei) * scaleFactor
                                    ptStart.Y = (ykijun - SankakuY(1)) * scaleFactor
                                End If


                            Else
                                'マウスアップダウンのポイントの計算をする フラグで管理
                                If WorkStyle = 5 Or WorkStyle = 6 Then
                                    '面山登録図形を作成 （３－６）
                                    If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then     '連続踏面の切り替え
                                        ' SutiNyurokuData(16) = 0 selects four ItijiData rows, and
                                        ' any other value selects three.
                                        If SutiNyurokuData(16) = 0 Then        '平屋
                                            '-----------------------ポリラインデータの反映（1個目の場合）-----------------------
                                            '座標変換する(4字段目から)()========================
                                            For i = 1 To 4
                                                ' Row i fills two points, ptSakuzu(2i-2) from
                                                ' columns 1-2 and ptSakuzu(2i-1) from columns 3-4,
                                                ' so four rows fill indices 0-7. Coordinates are
                                                ' measured from PX1, PY1 instead of the view edges
                                                ' and Y is negated. Example: column 1 "1500" with
                                                ' PX1 = 1000 at scale 0.04 gives X = 20.
                                                ptSakuzu(i * 2 - 2).X = Int(((Val(ItijiData(i, 1)) - PX1) * scaleFactor))
                                                ptSakuzu(i * 2 - 2).Y = -Int(((Val(ItijiData(i, 2)) - PY1) * scaleFactor))
                                                ptSakuzu(i * 2 - 1).X = Int(((Val(ItijiData(i, 3)) - PX1) * scaleFactor))
                                                ptSakuzu(i * 2 - 1).Y = -Int(((Val(ItijiData(i, 4)) - PY1) * scaleFactor))
                                            Next  'i
                                        Else '===============================================================================
                                            '------------------------------屋根の時################################

                                            '-----------------------ポリラインデータの反映（1個目の場合）-----------------------
                                            '座標変換する(4字段目から)()========================
                                            For i = 1 To 3
                                                ' Three rows fill ptSakuzu indices 0-5; indices 6
                                                ' and 7 keep their earlier values.
                                                ptSakuzu(i * 2 - 2).X = Int(((Val(ItijiData(i, 1)) - PX1) * scaleFactor))
                                                ptSakuzu(i * 2 - 2).Y = -Int(((Val(ItijiData(i, 2)) - PY1) * scaleFactor))
                                                ptSakuzu(i * 2 - 1).X = Int(((Val(ItijiData(i, 3)) - PX1) * scaleFactor))
                                                ptSakuzu(i * 2 - 1).Y = -Int(((Val(ItijiData(i, 4)) - PY1) * scaleFactor))
                                            Next  'i



                                        End If '平屋かの判断（終わり）

                                        ''----------------------------------------------------------------------------

                                    Else '連続でない場合===================================================================
                                        'データ取得（1 to 4) データの数だけ

                                        For i = 1 To ItijiDataCount '4
                                            ' The row count comes from ItijiDataCount; at 0 the
                                            ' loop does nothing and ptSakuzu keeps its old values.
                                            ptSakuzu(i * 2 - 2).X = Int(((Val(ItijiData(i, 1)) - PX1) * scaleFactor))
                                            ptSakuzu(i * 2 - 2).Y = -Int(((Val(ItijiData(i, 2)) - PY1) * scaleFactor))
                                            ptSakuzu(i * 2 - 1).X = Int(((Val(ItijiData(i, 3)) - PX1) * scaleFactor))
                                            ptSakuzu(i * 2 - 1).Y = -Int(((Val(ItijiData(i, 4)) - PY1) * scaleFactor))
                                        Next  'i
                                    End If 'SA=0 "Sa=6〜の判断(終わり)-----------------------------------------------------------------

                                    ' ptStart is put back on the model point saved before zooming.
                                    ' Example: XhoseiPt -5000 with a new xhosei of -11428 at scale
                                    ' 0.035 gives X = 6428 * 0.035, about 225 pixels.
                                    ptStart.X = (XhoseiPt - xhosei) * scaleFactor
                                    ptStart.Y = (ykijun - Yhosei) * scaleFactor



                                    '複写イメージの表示
                                ElseIf WorkStyle = 18 Then
                                    ' WorkStyle 18 rebuilds the copy preview from the two
                                    ' endpoints in CadData row WorkLine (columns 1-2 and 3-4),
                                    ' both converted to screen coordinates.
                                    ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - xhosei) * scaleFactor)
                                    ptHukusya1.Y = Int((ykijun - Val(CadData(WorkLine, 2))) * scaleFactor)
                                    ptHukusya1 = main_bord.PointToScreen(ptHukusya1)
                                    ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - xhosei) * scaleFactor)
                                    ptHukusya2.Y = Int((ykijun - Val(CadData(WorkLine, 4))) * scaleFactor)
                                    ptHukusya2 = main_bord.PointToScreen(ptHukusya2)
                                ElseIf WorkStyle = 31 Then
                                    ' WorkStyle 31 ties ptTotyu (screen coordinates) to polygon
                                    ' point 1 and ptStart (client coordinates) to point
                                    ' TakakuCount - 1, the most recent point.
                                    ptTotyu.X = (TakakuX(1) - xhosei) * scaleFactor
                                    ptTotyu.Y = (ykijun - TakakuY(1)) * scaleFactor
                                    ptTotyu = main_bord.PointToScreen(ptTotyu)
                                    ptStart.X = (TakakuX(TakakuCount - 1) - xhosei) * scaleFactor
                                    ptStart.Y = (ykijun - TakakuY(TakakuCount - 1)) * scaleFactor
                                ElseIf WorkStyle = 35 Then
                                    ptSakuzu(0).X = ptSakuzu(0).X * scaleFactor
                                    ptSakuzu(0).Y = ptSakuzu(0).Y * scaleFactor
                                    ptSakuzu(1).X = ptSakuzu(1).X * scaleFactor
                                    ptSakuzu(1).Y = ptSakuzu(1).Y * scaleFactor
                                    If SutiNyurokuDataCount = 2 Then
                                    Else
                                        ptSakuzu(2).X = ptSakuzu(2).X * scaleFactor
                                        ptSakuzu(2).Y = ptSakuzu(2).Y * scaleFactor
                                        If SutiNyurokuDataCount = 3 Then
                                        Else
                                            ptSakuzu(3).X = ptSakuzu(3).X * scaleFactor
                                            ptSakuzu(3).Y = ptSakuzu(3).Y * scaleFactor
                                        End If
                                    End If
                                Else
                                    ' For any other WorkStyle, only ptStart is kept on its saved
                                    ' model point.
                                    ptStart.X = (XhoseiPt - xhosei) * scaleFactor
                                    ptStart.Y = (ykijun - Yhosei) * scaleFactor

                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Else
            '==================================================================

            'ホイールを向こう側に回したとき

            '==================================================================
            If Control.ModifierKeys = Keys.Shift Then
                ' The wheel away from the user mirrors the branches above: Shift raises GentenY,
                ' moving the view up by h/10.
                GentenY = GentenY + 0.1
                h = Int(main_bord.Height / (scaleFactor))
                ' h/2 + h*GentenY is the top edge, ykijun; the pan is refused past 60000.
                If Int((h) / 2 + ((h) / 1) * GentenY) > 60000 Then
                    GentenY = GentenY - 0.1
                    Exit Sub
                Else
                    If drawFlag Then
                        ' Raising ykijun raises every screen y by Height * 0.1 pixels.
                        ptStart.Y = ptStart.Y + main_bord.Height * 0.1
                        ptTotyu.Y = ptTotyu.Y + main_bord.Height * 0.1
                        ptHukusya1.Y = ptHukusya1.Y + main_bord.Height * 0.1
                        ptHukusya2.Y = ptHukusya2.Y + main_bord.Height * 0.1
                    End If
                End If
            Else
                If Control.ModifierKeys = Keys.Control Then
                    ' Raising GentenX lowers xhosei by w/10, so every screen x grows by Width *
                    ' 0.1.
                    GentenX = GentenX + 0.1
                    w = Int(main_bord.Width / (scaleFactor))
                    ' -w/2 - w*GentenX is the left edge, xhosei; the pan is refused below -60000.
                    If Int((-w) / 2 - ((w) / 1) * GentenX) < -60000 Then
                        GentenX = GentenX - 0.1
                        Exit Sub
                    Else
                        If drawFlag Then
                            ptStart.X = ptStart.X + main_bord.Width * 0.1
                            ptTotyu.X = ptTotyu.X + main_bord.Width * 0.1
                            ptHukusya1.X = ptHukusya1.X + main_bord.Width * 0.1
                            ptHukusya2.X = ptHukusya2.X + main_bord.Width * 0.1
                        End If
                    End If
                Else
                    ' Zoom in by 0.005, capped at 0.08. Example: 0.08 becomes 0.085 and is
                    ' refused, so 0.08 is the largest scale the wheel reaches.
                    scaleFactor = scaleFactor + 0.005F
                    If scaleFactor > 0.08 Then
                        scaleFactor = KeepSacale
                        If drawFlag AndAlso WorkStyle = 35 Then SakuzuScale(scaleFactor)
                        Exit Sub
                    Else
                        'マウスアップダウンのポイントの計算をする フラグで管理
                        If drawFlag Then
                            ' From here on the zoom-in branch rebuilds the same feedback as the
                            ' zoom-out branch, now with the larger scale.
                            w = main_bord.Width
                            h = main_bord.Height

                            w = Int(w / (scaleFactor))
                            h = Int(h / (scaleFactor))
                            xhosei = Int((-(w) / 2 - ((w) / 1) * GentenX))
                            ykijun = Int((h) / 2 + ((h) / 1) * GentenY)
                            If WorkStyle = 7 Then

                                If Sankaku = 0 Then

                                    ' With only vertex 0 placed, ptStart and ptTotyu share that
                                    ' vertex.
                                    ptStart.X = (SankakuX(0) - xhosei) * scaleFactor
                                    ptStart.Y = (ykijun - SankakuY(0)) * scaleFactor
                                    ptTotyu.X = (SankakuX(0) - xhosei) * scaleFactor
                                    ptTotyu.Y = (ykijun - SankakuY(0)) * scaleFactor
                                    ptTotyu = main_bord.PointToScreen(ptTotyu)
                                ElseIf Sankaku = 1 Then
                                    ' Vertex 0 goes to ptTotyu in screen coordinates, and vertex 1
                                    ' to ptStart in client coordinates.
                                    ptTotyu.X = (SankakuX(0) - xhosei) * scaleFactor
                                    ptTotyu.Y = (ykijun - SankakuY(0)) * scaleFactor
                                    ptTotyu = main_bord.PointToScreen(ptTotyu)
                                    ptStart.X = (SankakuX(1) - xhosei) * scaleFactor
                                    ptStart.Y = (ykijun - SankakuY(1)) * scaleFactor

                                End If


                            Else
                                'マウスアップダウンのポイントの計算をする フラグで管理
                                If WorkStyle = 5 Or WorkStyle = 6 Then
                                    '面山登録図形を作成 （３－６）
                                    If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then     '連続踏面の切り替え
                                        ' Four rows when SutiNyurokuData(16) is 0, otherwise
                                        ' three.
                                        If SutiNyurokuData(16) = 0 Then        '平屋
                                            '-----------------------ポリラインデータの反映（1個目の場合）-----------------------
                                            '座標変換する(4字段目から)()========================
                                            For i = 1 To 4
                                                ' The same row-to-point mapping as the zoom-out
                                                ' branch: row i fills ptSakuzu(2i-2) and
                                                ' ptSakuzu(2i-1), relative to PX1 and PY1 with Y
                                                ' negated.
                                                ptSakuzu(i * 2 - 2).X = Int(((Val(ItijiData(i, 1)) - PX1) * scaleFactor))
                                                ptSakuzu(i * 2 - 2).Y = -Int(((Val(ItijiData(i, 2)) - PY1) * scaleFactor))
                                                ptSakuzu(i * 2 - 1).X = Int(((Val(ItijiData(i, 3)) - PX1) * scaleFactor))
                                                ptSakuzu(i * 2 - 1).Y = -Int(((Val(ItijiData(i, 4)) - PY1) * scaleFactor))
                                            Next  'i
                                        Else '===============================================================================
                                            '------------------------------屋根の時################################

                                            '-----------------------ポリラインデータの反映（1個目の場合）-----------------------
                                            '座標変換する(4字段目から)()========================
                                            For i = 1 To 3
                                                ptSakuzu(i * 2 - 2).X = Int(((Val(ItijiData(i, 1)) - PX1) * scaleFactor))
                                                ptSakuzu(i * 2 - 2).Y = -Int(((Val(ItijiData(i, 2)) - PY1) * scaleFactor))
                                                ptSakuzu(i * 2 - 1).X = Int(((Val(ItijiData(i, 3)) - PX1) * scaleFactor))
                                                ptSakuzu(i * 2 - 1).Y = -Int(((Val(ItijiData(i, 4)) - PY1) * scaleFactor))
                                            Next  'i



                                        End If '平屋かの判断（終わり）

                                        ''----------------------------------------------------------------------------

                                    Else '連続でない場合===================================================================
                                        'データ取得（1 to 4) データの数だけ

                                        For i = 1 To ItijiDataCount '4
                                            ' ItijiDataCount rows are converted; a count of 0
                                            ' leaves ptSakuzu unchanged.
                                            ptSakuzu(i * 2 - 2).X = Int(((Val(ItijiData(i, 1)) - PX1) * scaleFactor))
                                            ptSakuzu(i * 2 - 2).Y = -Int(((Val(ItijiData(i, 2)) - PY1) * scaleFactor))
                                            ptSakuzu(i * 2 - 1).X = Int(((Val(ItijiData(i, 3)) - PX1) * scaleFactor))
                                            ptSakuzu(i * 2 - 1).Y = -Int(((Val(ItijiData(i, 4)) - PY1) * scaleFactor))
                                        Next  'i
                                    End If 'SA=0 "Sa=6〜の判断(終わり)-----------------------------------------------------------------

                                    ' ptStart returns to the model point captured at the top of
                                    ' the handler.
                                    ptStart.X = (XhoseiPt - xhosei) * scaleFactor
                                    ptStart.Y = (ykijun - Yhosei) * scaleFactor


                                ElseIf WorkStyle = 18 Then
                                    ' The copy preview endpoints from CadData row WorkLine are
                                    ' mapped with the new view and turned into screen coordinates.
                                    ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - xhosei) * scaleFactor)
                                    ptHukusya1.Y = Int((ykijun - Val(CadData(WorkLine, 2))) * scaleFactor)
                                    ptHukusya1 = main_bord.PointToScreen(ptHukusya1)
                                    ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - xhosei) * scaleFactor)
                                    ptHukusya2.Y = Int((ykijun - Val(CadData(WorkLine, 4))) * scaleFactor)
                                    ptHukusya2 = main_bord.PointToScreen(ptHukusya2)

                                ElseIf WorkStyle = 31 Then
                                    ' Polygon feedback: point 1 in screen coordinates, and the
                                    ' latest point TakakuCount - 1 in client coordinates.
                                    ptTotyu.X = (TakakuX(1) - xhosei) * scaleFactor
                                    ptTotyu.Y = (ykijun - TakakuY(1)) * scaleFactor
                                    ptTotyu = main_bord.PointToScreen(ptTotyu)
                                    ptStart.X = (TakakuX(TakakuCount - 1) - xhosei) * scaleFactor
                                    ptStart.Y = (ykijun - TakakuY(TakakuCount - 1)) * scaleFactor
                                ElseIf WorkStyle = 35 Then
                                    ptSakuzu(0).X = ptSakuzu(0).X * scaleFactor
                                    ptSakuzu(0).Y = ptSakuzu(0).Y * scaleFactor
                                    ptSakuzu(1).X = ptSakuzu(1).X * scaleFactor
                                    ptSakuzu(1).Y = ptSakuzu(1).Y * scaleFactor
                                    If SutiNyurokuDataCount = 2 Then
                                    Else
                                        ptSakuzu(2).X = ptSakuzu(2).X * scaleFactor
                                        ptSakuzu(2).Y = ptSakuzu(2).Y * scaleFactor
                                        If SutiNyurokuDataCount = 3 Then
                                        Else
                                            ptSakuzu(3).X = ptSakuzu(3).X * scaleFactor
                                            ptSakuzu(3).Y = ptSakuzu(3).Y * scaleFactor
                                        End If
                                    End If
                                Else

                                    ' For any other WorkStyle, only ptStart is kept on its model
                                    ' point.
                                    ptStart.X = (XhoseiPt - xhosei) * scaleFactor
                                    ptStart.Y = (ykijun - Yhosei) * scaleFactor

                                End If


                            End If ' ３角形データの時の判断　おわり
                        End If 'drawFlag の判断
                    End If ' 拡大率がなんになったか判断
                End If ' ctrlキーかどうかの判断
            End If 'シフトキーかどうかの判断
        End If '後ろまたは手前まわしかの判断

        ' Every path that reaches here, whether pan or accepted zoom, sets ptEnd to the same fixed
        ' far-negative position; refused steps exited earlier and leave ptEnd unchanged.
        ptEnd.X = -500000
        ptEnd.Y = -500000

        '画面の再表示
        GamenSaihyoji()

        '部屋外周登録の図形の画面表示
        If WorkStyle = 31 Then
            ' These overlays are drawn only after the view fields and feedback points have been
            ' updated and GamenSaihyoji has run.
            HeyaGaisyLine2()
        ElseIf WorkStyle = 7 Then
            If Sankaku = 1 Then
                ' The triangle line is redrawn only once a second vertex exists (Sankaku 1),
                ' matching the case where ptStart was moved to vertex 1.
                SankakuLine()
            End If
        End If

        'マウスポインタを標準に戻す
        Cursor.Current = Cursors.Default
    End Sub
End Class
