Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles a mouse release on the drawing board. WorkStyle selects the tool and
    ''' WorkSentakuSyile the element kind. drawFlag shows whether a first point is pending, so
    ''' most tools take two releases: the first stores PX1/PY1, and the second stores PX3/PY3
    ''' and writes rows to CadData. Right releases cancel the pending step or put held rows
    ''' back.
    ''' </summary>
    Private Sub main_bord_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles main_bord.MouseUp
        ' rect is filled only by tool 18, which outlines a picked wall of code 58 or 59 as a
        ' 130-unit band. Its fields are set right before each DrawRectangle call, so no value
        ' carries over from one release to the next.
        Dim rect As System.Drawing.Rectangle
        ' N, N2 and N3 serve as row and column indices in the rollback and restore loops. In tool
        ' 110, N2 and N3 instead act as per-row flags that record that a row's start or end has
        ' already been shifted.
        Dim DataCount, N, N2, N3 As Integer
        ' px is integer scratch space for drawing. Slots 1 to 4 hold the two ends of a line in
        ' world units, and slots 5 and 6 hold the perpendicular offset built in tool 18. Slot 0 is
        ' not read in this handler.
        Dim px() As Integer
        ' SEKISEK accumulates the outline area in the right-release branch of tool 31. I2 walks
        ' rows of ItijiData or CadData in the copy, restore and point-edit loops.
        Dim idata As Object(), SEKISEK As Object, I2 As Integer
        Dim TempX, TempY, TempX1, TempY1 As Integer
        ' Flame1X and Flame1Y hold the world y of the board's top and bottom edges, computed once
        ' per release from the transform below. Flame1X is the value used to turn pixel y into
        ' world y and back.
        Dim Flame1X, Flame1Y As Integer
        Dim II As Integer
        Dim I As Integer
        ' WorkChk is cleared on every release and set to 1 only after a line or wall row has been
        ' written. 水平垂直線確認 therefore runs only for a release that actually added data.
        Dim WorkChk As Integer
        ' WW and HH first hold the board's pixel size for the translate step. They are then
        ' overwritten with world-unit sizes, so any use of them must come after that change.
        Dim WW, HH As Integer
        ' dx, dy and l carry the wall direction for the tool 18 highlight and the span for the
        ' tool 111 distance. Each is reassigned right before use.
        Dim dx, dy, l As Object
        Dim Buf As String
        Dim buf2 As String
        Buf = ""
        buf2 = ""
        ' px is resized to seven slots, indices 0 to 6, on every release, so that the tool 18
        ' perpendicular offset in slot 6 always has room.
        ReDim px(6)
        ' A fresh Graphics for main_bord is created on every release and the previous one is
        ' disposed first. The translate and scale applied below therefore always start from the
        ' identity transform and never stack from one release to the next.
        If gM IsNot Nothing Then gM.Dispose()
        ' What is drawn through a Graphics from CreateGraphics is not kept by the control, so
        ' marks drawn here last only until the board repaints. The GamenSaihyoji calls in each
        ' branch then redraw the picture.
        gM = main_bord.CreateGraphics()
        ' The pen starts magenta. Tools that draw highlights reset its Color and Width before each
        ' use. RGB yields an OLE colour value, which ColorTranslator.FromOle turns into a Color.
        Dim pen As New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
        ReDim idata(1)

        DataCount = 0
        TempX = 0
        TempY = 0
        TempX1 = 0
        TempY1 = 0
        ' These values start at zero on every release, so nothing from an earlier release can make
        ' the WorkChk test pass after a line or wall step.
        WorkChk = 0
        ' Any runtime error below jumps to L44. Only tools 21 and 22 with WorkSentakuSyile 5
        ' get their state reset there; otherwise the handler ends with whatever state was
        ' reached.
        On Error GoTo L44

        ' When both conditions hold, the release is dropped before the transform is set and before
        ' either button is examined, so no left or right action runs for it.
        If FromZokuseiHensyu1 = 1 And GenTenSousaCHK = True Then
            Exit Sub
        End If

        ' WW and HH are pixel sizes at this point. The translation term of the transform needs
        ' them in pixels, so the world-unit conversion is done only after TranslateTransform.
        WW = main_bord.Width
        HH = main_bord.Height
        ' The transform is translate then scale, with the default prepend order. A world point
        ' (x, y) lands at x*scaleFactor + W/2 + W*GentenX and -y*scaleFactor + H/2 +
        ' H*GentenY. Everything drawn on gM below therefore uses world coordinates with y
        ' pointing up, and pen widths such as 80 are world units too.
        gM.TranslateTransform(WW / 2 + WW * GentenX, HH / 2 + HH * GentenY)
        gM.ScaleTransform(scaleFactor, -scaleFactor)
        ' From here WW and HH hold the visible width and height in world units, truncated by
        ' Int; they no longer hold pixels.
        WW = Int(WW / scaleFactor)
        HH = Int(HH / scaleFactor)
        ' Flame is the world x at the left edge of the board and Flame1 the x at the right
        ' edge. Flame1Y is the world y at the bottom edge and Flame1X the y at the top edge.
        Dim Flame As Integer = Int(-WW / 2 - WW * GentenX)
        ' Example: WW 30000 and GentenX 0.1 give Flame = -15000 - 3000 = -18000 and Flame1 = 15000
        ' - 3000 = 12000. Under the transform with a 900-pixel board, pixel 0 maps to (0 - 540) /
        ' 0.03 = -18000 and pixel 900 maps to 12000, so both values match.
        Dim Flame1 As Integer = Int(WW / 2 - WW * GentenX)
        Flame1Y = Int(-HH / 2 + HH * GentenY)
        ' Flame1X is the world y at pixel row 0. Example: HH 20000 and GentenY 0.1 give 10000 +
        ' 2000 = 12000. The transform puts y = 12000 at -360 + 300 + 60 = 0 pixels, the top row.
        Flame1X = Int(HH / 2 + HH * GentenY)

        ' Only the left and right buttons are handled. A release of any other button skips both
        ' cases and goes straight to the focus and point-style steps after End Select.
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left

                ' e.X and e.Y are board pixels. WX and WY take them and are converted in place to
                ' world units by the next four assignments, which must run in this order.
                WX = e.X
                WY = e.Y

                ' This undoes the transform above. Example: board 900 by 600 pixels,
                ' scaleFactor 0.03, GentenX and GentenY 0. WW becomes 30000 and Flame -15000,
                ' HH becomes 20000 and Flame1X 10000. A release at (450, 0) gives WX =
                ' 450/0.03 - 15000 = 0 and WY = 10000 - 0 = 10000, the top centre.
                WX = WX / scaleFactor

                ' Dividing by scaleFactor gives the distance from the board's top-left corner in
                ' world units. Adding the edge values below turns that distance into an absolute
                ' world position.
                WY = WY / scaleFactor

                '変換して取得
                WX = WX + Flame
                ' Pixel y grows downward while world y grows upward, so the pixel distance is
                ' subtracted from the top-edge world y instead of being added.
                WY = Flame1X - WY

                ' While the zoom button is checked, the next left release sets the zoom centre
                ' instead of drawing. This test runs before the DXF move mode and every WorkStyle,
                ' so none of them receives this release.
                If ToolStrip拡大２.Checked = True Then
                    ' A ZoomBaiRitu outside 2 to 6 keeps the current scaleFactor and only
                    ' moves the origin.
                    If ZoomBaiRitu = 2 Then
                        ' ZoomBaiRitu values 2 to 6 select scaleFactor 0.038 to 0.078 in steps of
                        ' 0.01.
                        scaleFactor = 0.038
                    End If
                    If ZoomBaiRitu = 3 Then
                        scaleFactor = 0.048
                    End If
                    If ZoomBaiRitu = 4 Then
                        scaleFactor = 0.058
                    End If
                    If ZoomBaiRitu = 5 Then
                        scaleFactor = 0.068
                    End If
                    If ZoomBaiRitu = 6 Then
                        scaleFactor = 0.078
                    End If

                    ' This shifts the origin toward the release point, measured from the board
                    ' centre in board widths, scaled by the new scaleFactor over 0.03 and
                    ' truncated toward zero to a tenth. Example: width 900, e.X 675,
                    ' scaleFactor 0.038 gives 225*0.038/0.03*10/900 = 3.17; Fix gives 3, so
                    ' GentenX drops by 0.3.
                    GentenX = GentenX - (Fix(((e.X) - (main_bord.Width / 2)) * scaleFactor / 0.03 * 10 / main_bord.Width) / 10)
                    ' The vertical shift follows the same rule. Example: height 600, e.Y 150 and
                    ' scaleFactor 0.038 give -150*0.038/0.03*10/600 = -3.17. Fix gives -3, so
                    ' GentenY rises by 0.3.
                    GentenY = GentenY - (Fix(((e.Y) - (main_bord.Height / 2)) * scaleFactor / 0.03 * 10 / main_bord.Height) / 10)

                    ' The board is redrawn with the new scale and origin. The zoom button is
                    ' unchecked and disabled, and the group boxes, room list and toolbar are
                    ' re-enabled. The handler then returns, so no tool code runs for this release.
                    GamenSaihyoji()
                    ToolStrip拡大２.Checked = False
                    ToolStrip拡大２.Enabled = False
                    GroupBox1.Enabled = True
                    GroupBox2.Enabled = True
                    List室名一覧.Enabled = True
                    ToolStrip1.Enabled = True
                    Exit Sub
                End If

                ' DXF move mode is tested before the WorkStyle dispatch and ends with Exit Select.
                ' While it is on, no drawing tool receives left releases.
                If DXF_IdoChk = True Then '複写移動
                    ' PointStyleSelect runs before WX and WY are copied into PX1 or PX3, here and
                    ' in every placement tool, so it always sees the freshly converted release
                    ' point.
                    PointStyleSelect()
                    If Not drawFlag Then
                        PX1 = WX
                        PY1 = WY

                        ' ptStart goes back to board pixels, the inverse of the conversion
                        ' above, so the rubber band is drawn in pixel space while PX1 and PY1
                        ' stay in world units.
                        ptStart.X = (WX - Flame) * scaleFactor
                        ptStart.Y = (Flame1X - WY) * scaleFactor

                        drawFlag = True
                        ' The coordinate labels show world units, not pixels.
                        LabelＸ座標.Text = WX
                        LabelＹ座標.Text = WY
                        ' ptEnd at -500000 means no rubber band has been drawn since this
                        ' start point. DrawRubberLine is called later only when ptEnd has
                        ' moved off this value.
                        ptEnd.X = -500000
                        ptEnd.Y = -500000
                        ToolStripStatusLabel1.Text = "　終点を左クリック　　***実行しない場合は、右クリック***"
                    Else

                        If ptEnd.X <> -500000 Then
                            DrawRubberLine(ptStart, ptEnd)
                        End If
                        ' The second release gives the end point. The move vector is measured from
                        ' PX1 and PY1, so its direction follows the order of the two releases.
                        PX3 = WX
                        PY3 = WY
                        LabelＸ座標D.Text = "0"
                        LabelＹ座標D.Text = "0"
                        LabelＹ座標D.ForeColor = Color.Black
                        ' Offsets are truncated toward zero at one decimal: 123.47 gives
                        ' 123.4, and -123.47 gives -123.4.
                        GentenIDOX = Fix((PX3 - PX1) * 10) / 10
                        GentenIDOY = Fix((PY3 - PY1) * 10) / 10
                        ' DXF_2ten_IDO runs only after both offsets are set. Example: start
                        ' (1000.25, 0) and end (2000, 500.07) give 999.75*10 = 9997.5, stored as
                        ' 999.7, and 5000.7 truncated to 5000, stored as 500.0.
                        DXF_2ten_IDO()
                        GamenSaihyoji()

                        ToolStripStatusLabel1.Text = "　始点を左クリック　　***終了の場合は、右クリック***"

                        ' Only drawFlag is cleared. DXF_IdoChk stays True, so the next left
                        ' release starts another move, until a right release with no pending start
                        ' ends the mode.
                        drawFlag = False
                    End If
                    Exit Select
                End If

                ' Tools 0, 3, 7 and 300 share this first-point code. The first release stores PX1,
                ' PY1 and the start pixel; each later release is handled per tool after the end
                ' point is taken.
                If WorkStyle = 0 Or WorkStyle = 3 Or WorkStyle = 7 Or WorkStyle = 300 Then
                    PointStyleSelect()
                    WorkChk = 0

                    If Not drawFlag Then
                        ' Among the tools sharing this code, only line kinds 0 and 1 of tool 0
                        ' open the offset panel. It is laid out at 135 by 80 with the
                        ' absolute-coordinate fields hidden. Tools 4 and 5 and the wall tools use
                        ' the same compact layout, while tool 110 uses a wider one.
                        If (WorkSentakuSyile = 0 Or WorkSentakuSyile = 1) And WorkStyle = 0 Then
                            Text属性移動Ｘ.Text = ""
                            Text属性移動Ｙ.Text = ""
                            Panel属性移動.Width = 135
                            Panel属性移動.Height = 80
                            LabelＸ方向.Left = 12
                            LabelＸ方向.Top = 7
                            LabelＹ方向.Left = 12
                            LabelＹ方向.Top = 30
                            Text属性移動Ｘ.Left = 61
                            Text属性移動Ｘ.Top = 4
                            Text属性移動Ｙ.Left = 61
                            Text属性移動Ｙ.Top = 27
                            Label97.Left = 114
                            Label97.Top = 7
                            Label98.Left = 114
                            Label98.Top = 30
                            Button属性移動設定.Left = 30
                            Button属性移動設定.Top = 50
                            Label座標.Visible = False
                            Labelオフセット.Visible = False
                            Text属性移動座標Ｘ.Visible = False
                            Text属性移動座標Ｙ.Visible = False
                            Panel属性移動.Visible = True
                        End If

                        ' The start point is kept unrounded in world units. Rounding happens only
                        ' when a row is written.
                        PX1 = WX
                        PY1 = WY

                        ' ptStart is the pixel form of the start point, the inverse of the
                        ' conversion at the top of the Left case, and is where the rubber band
                        ' begins.
                        ptStart.X = (WX - Flame) * scaleFactor
                        ptStart.Y = (Flame1X - WY) * scaleFactor

                        ' For triangles, vertex 0 is stored now so that slot 3 can repeat it later
                        ' to close the shape.
                        If WorkStyle = 7 Then
                            SankakuX(0) = PX1
                            SankakuY(0) = PY1
                            ptTotyu.X = ptStart.X
                            ptTotyu.Y = ptStart.Y
                            ' ptTotyu is kept in screen coordinates, unlike ptStart.
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                            ' KakudaiKaisu is set to 0 whenever a new first point is placed in
                            ' this and several other tools.
                            KakudaiKaisu = 0
                        End If

                        drawFlag = True
                        LabelＸ座標.Text = WX
                        LabelＹ座標.Text = WY

                        ' ToolStrip1 is disabled while a start point is pending. The completing
                        ' branches and the right-release cancel below turn it back on.
                        ToolStrip1.Enabled = False
                        ptEnd.X = -500000
                        ptEnd.Y = -500000
                        ' The prompt depends on the kind: room-line erase for kind 7, frame
                        ' calculation for kind 2, and a plain end-point prompt otherwise. Tools 3,
                        ' 300 and 7 get their own shape prompts.
                        If WorkStyle = 0 Then
                            If WorkSentakuSyile = 7 Then
                                ToolStripStatusLabel1.Text = "　消去する部屋線の終点を左クリック　　始点を取り消す場合は、右クリック"
                            Else
                                If WorkSentakuSyile = 2 Then '軸組
                                    ToolStripStatusLabel1.Text = "　軸組計算する終点を左クリック　　始点を取り消す場合は、右クリック"
                                Else
                                    ToolStripStatusLabel1.Text = "　終点を左クリック　　始点を取り消す場合は、右クリック"
                                End If
                            End If
                        Else
                            If WorkStyle = 3 Or WorkStyle = 300 Then
                                ToolStripStatusLabel1.Text = "　四角の終点を左クリック　　始点を取り消す場合は、右クリック"
                            Else
                                If WorkStyle = 7 Then
                                    ToolStripStatusLabel1.Text = "　三角の次点を左クリック　　取り消す場合は、右クリック"
                                End If
                            End If
                        End If
                        ' The first release writes no data and leaves drawFlag True, so the next
                        ' left release runs the second-point code below.
                        Exit Select
                    End If
                    ' Shift snapping applies only to kinds 0, 1, 3 and 4 of tool 0, and these
                    ' kinds also close the offset panel on the second point. Snapping rewrites WX
                    ' or WY before PX3 and PY3 are set from them.
                    If (WorkSentakuSyile = 0 Or WorkSentakuSyile = 1 Or WorkSentakuSyile = 3 Or WorkSentakuSyile = 4) And WorkStyle = 0 Then
                        If ShiftDownChk = True Then
                            ' The point snaps to vertical when the vertical span is at least
                            ' the horizontal one, otherwise to horizontal. Example: start
                            ' (0,0) and release (30,500) become (0,500); a tie goes vertical.
                            If Math.Abs(PX1 - WX) <= Math.Abs(PY1 - WY) Then
                                WX = PX1
                            Else
                                WY = PY1
                            End If
                            ' Snapping applies to one segment only and must be requested again
                            ' for the next one.
                            ShiftDownChk = False
                            Label水平垂直.Visible = False

                        Else '通常
                        End If
                        Panel属性移動.Visible = False
                    End If

                    ' The rubber band is dealt with before the end point is taken. When ptEnd
                    ' still holds the -500000 marker, no band was drawn and the call is skipped.
                    If ptEnd.X <> -500000 Then
                        DrawRubberLine(ptStart, ptEnd)
                    End If
                    ' PX3 and PY3 keep the end point unrounded. LineNyuryoku and the rectangle and
                    ' triangle code read them after this step.
                    PX3 = WX
                    PY3 = WY
                    ' The delta labels return to 0 once the end point is fixed, and the Y label
                    ' colour goes back to black.
                    LabelＸ座標D.Text = "0"
                    LabelＹ座標D.Text = "0"
                    LabelＹ座標D.ForeColor = Color.Black

                    If WorkStyle = 0 Then
                        ' CadData takes at most 1000 rows. This check runs before LineCount is
                        ' raised, and at 1000 nothing is added.
                        If LineCount = 1000 Then
                            MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            ' On refusal the code still falls through to label 0, so the pending
                            ' start point is dropped and the tool is reset just as for a stored
                            ' line.
                            GamenSaihyoji()
                        Else
                            ' WorkSentakuSyile 2 never adds a row. A degenerate or valid
                            ' segment alike jumps to label 0, which resets the tool and
                            ' redraws.
                            If WorkSentakuSyile = 2 And (PX1 = PX3 Or PY1 = PY3) Then
                                GoTo 0
                            End If
                            If WorkSentakuSyile <> 2 Then
                                ' For kinds other than 2, the row index is raised before any
                                ' column is written, so the new row sits at the old count plus
                                ' one. Rows are numbered from 1.
                                LineCount = LineCount + 1
                            End If
                            If WorkSentakuSyile = 7 Then
                                ' Room-line erase mode writes type 11 rows; the other line
                                ' kinds write type 1.
                                CadData(LineCount, 0) = 11
                            Else
                                If WorkSentakuSyile = 2 Then
                                    GoTo 0
                                Else
                                    CadData(LineCount, 0) = 1
                                End If
                            End If
                            ' LineNyuryoku runs with LineCount already pointing at the new row and
                            ' column 0 already set. Columns 5 to 8 are written only after it
                            ' returns.
                            LineNyuryoku()
                            CadData(LineCount, 5) = 0
                            If WorkSentakuSyile = 7 Then
                                ' Columns 6 and 7 hold 1 and 2 for an erase row, and 1 and 6 for
                                ' an ordinary line. Column 8 holds the floor number Kaisu, which
                                ' the rollback and search loops compare to stay on the current
                                ' floor.
                                CadData(LineCount, 6) = 1
                                CadData(LineCount, 7) = 2
                                CadData(LineCount, 8) = Kaisu
                            Else
                                CadData(LineCount, 6) = 1
                                CadData(LineCount, 7) = 6
                                CadData(LineCount, 8) = Kaisu

                            End If
                            ' WorkChk 1 is the only record that a row was written during this
                            ' release. It is read after the reset below.
                            WorkChk = 1
                        End If
0:
                        ' Label 0 is reached by every second release of tool 0, whether a row was
                        ' written, the cap refused it or kind 2 jumped here. It sets the prompt
                        ' back to the start step.
                        If WorkSentakuSyile = 7 Then
                            ToolStripStatusLabel1.Text = "　消去する部屋線の始点を左クリック"
                        Else
                            If WorkSentakuSyile = 2 Then
                                ToolStripStatusLabel1.Text = "　軸組計算する始点を左クリック"
                                ' Kind 2 redraws here and again a few lines below.
                                GamenSaihyoji()
                            Else
                                ToolStripStatusLabel1.Text = "　始点を左クリック"
                            End If
                        End If
                        ' HozonCHK is set True after each change in this handler, here even when
                        ' the cap refused the row.
                        HozonCHK = True
                        ' The undo button and its menu item are enabled after each second point.
                        ToolStrip戻る.Enabled = True
                        戻るToolStripMenuItem.Enabled = True
                        ' drawFlag is cleared here so the next left release starts a new line.
                        drawFlag = False
                        ToolStrip1.Enabled = True
                        GamenSaihyoji()
                        If WorkChk = 1 Then
                            水平垂直線確認()
                        End If
                    ElseIf WorkStyle = 3 Then
                        ' Kaidate 0, 1 and 2 go with the single-, two- and three-storey
                        ' messages. Bal and OH are refused on a single-storey building and on
                        ' the top floor; 吹抜 is refused on a single-storey building and on the
                        ' first floor. Each refusal clears YukaJuhukuUMU so the rollback after
                        ' label 1 finds nothing to remove.
                        If Kaidate = 0 And (Situmei1 = "Bal" Or Situmei1 = "OH" Or Situmei1 = "吹抜") Then
                            YukaJuhukuUMU = False
                            MessageBox.Show("平家建の場合、該当の部屋名は、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ElseIf Kaidate = 1 And Kaisu = 2 And (Situmei1 = "Bal" Or Situmei1 = "OH") Then
                            YukaJuhukuUMU = False
                            MessageBox.Show("２階建の２階では、該当の部屋名は、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ElseIf Kaidate = 1 And Kaisu = 1 And Situmei1 = "吹抜" Then
                            YukaJuhukuUMU = False
                            MessageBox.Show("２階建の１階では、該当の部屋名は、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ElseIf Kaidate = 2 And Kaisu = 3 And (Situmei1 = "Bal" Or Situmei1 = "OH") Then
                            YukaJuhukuUMU = False
                            MessageBox.Show("３階建の３階では、該当の部屋名は、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ElseIf Kaidate = 2 And Kaisu = 1 And Situmei1 = "吹抜" Then
                            YukaJuhukuUMU = False
                            MessageBox.Show("３階建の１階では、該当の部屋名は、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                        ElseIf (Fix(PX1 * 10) / 10 = Fix(PX3 * 10) / 10) Or (Fix(PY1 * 10) / 10 = Fix(PY3 * 10) / 10) Then
                            YukaJuhukuUMU = False
                        ElseIf Math.Abs((PX3 - PX1) * (PY3 - PY1)) / 1000000 < 0.01 Then
                            YukaJuhukuUMU = False
                        Else

                            ' The counter rises once per accepted rectangle, before any edge is
                            ' written, so all of its rows share this value in column 9.
                            Kaku4Count = Kaku4Count + 1
                            ' Edges 1 and 2 are the vertical sides at PX1 and PX3; edges 3 and
                            ' 4 are the horizontal sides at PY1 and PY3. The corners are not
                            ' ordered, so a rectangle dragged right to left stores its sides
                            ' reversed.
                            For I = 1 To 4
                                Select Case I
                                    Case 1
                                        '上
                                        wxx1 = PX1
                                        wxx2 = PX1
                                        wyy1 = PY1
                                        wyy2 = PY3
                                    Case 2
                                        '右
                                        wxx1 = PX3
                                        wxx2 = PX3
                                        wyy1 = PY1
                                        wyy2 = PY3
                                    Case 3
                                        '下
                                        wxx1 = PX1
                                        wxx2 = PX3
                                        wyy1 = PY1
                                        wyy2 = PY1
                                    Case 4
                                        '左
                                        wxx1 = PX1
                                        wxx2 = PX3
                                        wyy1 = PY3
                                        wyy2 = PY3
                                End Select
                                ' The flag is cleared for every edge, so only the cap test or
                                ' the overlap check below can leave it set.
                                YukaJuhukuUMU = False
                                ' The cap is tested before each edge, so a rectangle can stop
                                ' after one to three edges. The flag set here sends it to the
                                ' rollback after label 1.
                                If LineCount = 1000 Then
                                    MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    YukaJuhukuUMU = True
                                    GoTo 1
                                End If
                                ' Each edge takes the next row. An edge is written only after the
                                ' cap test above has passed for that edge.
                                LineCount = LineCount + 1
                                ' Kind 0 writes type 2 rows that carry the room name Situmei1 in
                                ' column 5, the floor in column 8 and the rectangle tag in column
                                ' 9.
                                If WorkSentakuSyile = 0 Then
                                    '壁
                                    CadData(LineCount, 0) = 2
                                    ' Int(v * 10 + 0.1) / 10 keeps one decimal. It floors
                                    ' after a 0.01 nudge, so 123.4999 left by floating error
                                    ' still gives 123.5, while 123.44 gives 123.4. Int floors
                                    ' negatives downward: -12.37 gives -12.4, where the Fix
                                    ' used for triangle edges gives -12.3.
                                    CadData(LineCount, 1) = Int(wxx1 * 10 + 0.1) / 10
                                    CadData(LineCount, 2) = Int(wyy1 * 10 + 0.1) / 10
                                    CadData(LineCount, 3) = Int(wxx2 * 10 + 0.1) / 10
                                    CadData(LineCount, 4) = Int(wyy2 * 10 + 0.1) / 10
                                    CadData(LineCount, 5) = Situmei1
                                    CadData(LineCount, 6) = 1
                                    CadData(LineCount, 7) = 7
                                    CadData(LineCount, 8) = Kaisu
                                    CadData(LineCount, 9) = Kaku4Count
                                    CadData(LineCount, 10) = 8

                                Else '引残し
                                    If WorkSentakuSyile = 6 Then
                                        ' Kind 6 writes type 10 rows with column 5 fixed at 2.1
                                        ' and columns 6 and 7 at 1 and 2. Columns 8 to 10 follow
                                        ' the same rule as kind 0.
                                        CadData(LineCount, 0) = 10
                                        CadData(LineCount, 1) = Int(wxx1 * 10 + 0.1) / 10
                                        CadData(LineCount, 2) = Int(wyy1 * 10 + 0.1) / 10
                                        CadData(LineCount, 3) = Int(wxx2 * 10 + 0.1) / 10
                                        CadData(LineCount, 4) = Int(wyy2 * 10 + 0.1) / 10
                                        CadData(LineCount, 5) = 2.1
                                        CadData(LineCount, 6) = 1
                                        CadData(LineCount, 7) = 2
                                        CadData(LineCount, 8) = Kaisu
                                        CadData(LineCount, 9) = Kaku4Count
                                        CadData(LineCount, 10) = 8
                                    End If
                                End If
                            Next I

                            ' Rectangles of type 10 skip the overlap check and the rollback
                            ' and go straight to the redraw.
                            If WorkSentakuSyile = 6 Then
                                GoTo 4
                            End If

                            ' YukaJuhukuCHK runs only when JuhukuUMUChk is on, and only after all
                            ' four rows exist. It reports through YukaJuhukuUMU, which the last
                            ' edge left False.
                            If JuhukuUMUChk = True Then
                                YukaJuhukuCHK()
                            End If
                            ' The default button is Yes, which keeps the flag and removes the
                            ' new floor. No clears the flag and keeps the floor despite the
                            ' overlap.
                            If YukaJuhukuUMU = True Then
                                If MessageBox.Show("床が重複しています。" & vbCr & vbCr & "今の入力を無効にしますか？", "床重複チェック", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                                    YukaJuhukuUMU = False
                                End If
                            End If
                        End If
1:
                        ' YukaJuhukuUMU is True here only if the row cap was hit part way
                        ' through the rectangle or the user chose to drop an overlapping
                        ' floor. Every row of type 2, 10 or 21 with this Kaku4Count on this Kaisu
                        ' has all 30 columns zeroed before DataSeiri runs. The match holds
                        ' only this rectangle's rows because Kaku4Count was raised once for it
                        ' before its edges were written.
                        If YukaJuhukuUMU = True Then
                            ' Rows 1 to LineCount are all scanned, and each match is zeroed in
                            ' place. DataSeiri is called once after the scan, not once per row.
                            For N = 1 To LineCount
                                If (CadData(N, 0) = 2 Or CadData(N, 0) = 10 Or CadData(N, 0) = 21) And CadData(N, 9) = Kaku4Count And CadData(N, 8) = Kaisu Then
                                    For N2 = 0 To 29
                                        CadData(N, N2) = 0
                                    Next
                                End If
                            Next N
                            ' The flag is cleared before DataSeiri, so later code in this release
                            ' sees no rollback pending.
                            YukaJuhukuUMU = False
                            DataSeiri()
                        End If
4:
                        ' Label 4 is shared by the type 10 path, the rollback and the kept
                        ' rectangle, so each ends with a redraw and the start prompt.
                        GamenSaihyoji()
                        ToolStripStatusLabel1.Text = "　四角の始点を左クリック"
                        HozonCHK = True

                        ' Floor totals are recomputed after any rollback, so SumYukaMenseki
                        ' never includes a removed rectangle.
                        YukaMensekiSantei()
                        ' Only kind 0 refreshes the floor total label. The total itself was
                        ' recomputed just above for every kind.
                        If WorkSentakuSyile = 0 Then
                            Label壁量Ｘ.Text = Format(SumYukaMenseki(Kaisu), "0.00")
                        End If
                        ToolStrip戻る.Enabled = True
                        戻るToolStripMenuItem.Enabled = True
                        ' With drawFlag cleared and the toolbar back on, the next release starts a
                        ' new rectangle.
                        drawFlag = False
                        ToolStrip1.Enabled = True
                    ElseIf WorkStyle = 300 Then

                        ' Tool 300 builds the same four edges as tool 3 from PX1, PY1, PX3 and
                        ' PY3, but applies no size, floor or cap check.
                        For I = 1 To 4
                            Select Case I
                                Case 1
                                    wxx1 = PX1
                                    wxx2 = PX1
                                    wyy1 = PY1
                                    wyy2 = PY3
                                Case 2
                                    wxx1 = PX3
                                    wxx2 = PX3
                                    wyy1 = PY1
                                    wyy2 = PY3
                                Case 3
                                    wxx1 = PX1
                                    wxx2 = PX3
                                    wyy1 = PY1
                                    wyy2 = PY1
                                Case 4
                                    wxx1 = PX1
                                    wxx2 = PX3
                                    wyy1 = PY3
                                    wyy2 = PY3
                            End Select

                            ' The range outline goes to KyokaiData rows 1 to 4 with type 1000,
                            ' replacing any previous one. CadData and its row cap are not
                            ' touched.
                            KyokaiData(I, 0) = 1000
                            KyokaiData(I, 1) = Int(wxx1 * 10 + 0.1) / 10
                            KyokaiData(I, 2) = Int(wyy1 * 10 + 0.1) / 10
                            KyokaiData(I, 3) = Int(wxx2 * 10 + 0.1) / 10
                            KyokaiData(I, 4) = Int(wyy2 * 10 + 0.1) / 10
                        Next I
                        表示座標範囲線表示ToolStripMenuItem.Checked = True
                        表示座標範囲線削除ToolStripMenuItem.Enabled = True
                        HozonCHK = True
                        GamenSaihyoji()

                        ToolStripStatusLabel1.Text = "　四角の始点を左クリック"
                        drawFlag = False
                        ToolStrip1.Enabled = True
                    ElseIf WorkStyle = 7 Then
                        ' Sankaku counts triangle releases after the first point. At 1 it
                        ' stores the first edge and moves the rubber start to its end; at 2 it
                        ' takes the third vertex and resets the counter.
                        Sankaku = Sankaku + 1
                        If Sankaku = 1 Then
                            ' Int floors the vertex coordinates before drawing. gM works in world
                            ' units, so these values are drawn directly with no pixel conversion.
                            px(1) = Int(PX1)
                            px(2) = Int(PY1)
                            px(3) = Int(PX3)
                            px(4) = Int(PY3)
                            gM.DrawLine(Pens.Red, px(1), px(2), px(3), px(4)) '赤で表示

                            ' Slot 3 repeats vertex 0 so that the edge loop over 0 to 2, which
                            ' reads slot I+1, closes the triangle on its third edge.
                            SankakuX(0) = PX1
                            SankakuY(0) = PY1
                            SankakuX(1) = PX3
                            SankakuY(1) = PY3
                            SankakuX(3) = PX1
                            SankakuY(3) = PY1

                            ' ptStart2 keeps the second vertex in world units and ptStart its
                            ' pixel form, so the next rubber band starts at the end of the first
                            ' edge.
                            ptStart2.X = PX3
                            ptStart2.Y = PY3

                            ptStart.X = (ptStart2.X - Flame) * scaleFactor
                            ptStart.Y = (Flame1X - ptStart2.Y) * scaleFactor
                            ptEnd.X = -500000
                            ptEnd.Y = -500000
                            ' Exit Select keeps drawFlag True, so the next release is taken as the
                            ' third vertex.
                            Exit Select

                        Else
                            If Sankaku = 2 Then
                                Sankaku = 0
                                ' The third vertex is the current release; slots 0, 1 and 3 still
                                ' hold the first edge.
                                SankakuX(2) = PX3
                                SankakuY(2) = PY3

                                If Kaidate = 0 And (Situmei1 = "Bal" Or Situmei1 = "OH" Or Situmei1 = "吹抜") Then
                                    YukaJuhukuUMU = False
                                    MessageBox.Show("平家建の場合、該当の部屋名は、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                ElseIf Kaidate = 1 And Kaisu = 2 And (Situmei1 = "Bal" Or Situmei1 = "OH") Then
                                    YukaJuhukuUMU = False
                                    MessageBox.Show("２階建の２階では、該当の部屋名は、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                ElseIf Kaidate = 1 And Kaisu = 1 And Situmei1 = "吹抜" Then
                                    YukaJuhukuUMU = False
                                    MessageBox.Show("２階建の１階では、該当の部屋名は、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                ElseIf Kaidate = 2 And Kaisu = 3 And (Situmei1 = "Bal" Or Situmei1 = "OH") Then
                                    YukaJuhukuUMU = False
                                    MessageBox.Show("３階建の３階では、該当の部屋名は、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                ElseIf Kaidate = 2 And Kaisu = 1 And Situmei1 = "吹抜" Then
                                    YukaJuhukuUMU = False
                                    MessageBox.Show("３階建の１階では、該当の部屋名は、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                ElseIf (SankakuX(0) = SankakuX(1) And SankakuX(0) = SankakuX(2)) Or (SankakuY(0) = SankakuY(1) And SankakuY(0) = SankakuY(2)) Then
                                    YukaJuhukuUMU = False
                                ElseIf Fix(Math.Abs((SankakuX(1) - SankakuX(0)) * (SankakuY(2) - SankakuY(0)) - (SankakuX(2) - SankakuX(0)) * (SankakuY(1) - SankakuY(0))) / 2) < 10000 Then
                                    YukaJuhukuUMU = False
                                Else
                                    ' Kaku3Count rises once per accepted triangle, before its
                                    ' edges are written, and tags all three rows in column 9.
                                    Kaku3Count = Kaku3Count + 1

                                    For I = 0 To 2
                                        YukaJuhukuUMU = False
                                        If LineCount = 1000 Then
                                            MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                            YukaJuhukuUMU = True
                                            GoTo 3
                                        End If
                                        LineCount = LineCount + 1
                                        If WorkSentakuSyile = 0 Then
                                            ' Only kind 0 fills the row. Triangle coordinates are
                                            ' truncated toward zero with Fix, unlike rectangle
                                            ' rows, which use Int with a small nudge.
                                            CadData(LineCount, 0) = 5
                                            CadData(LineCount, 1) = Fix(SankakuX(I) * 10) / 10
                                            CadData(LineCount, 2) = Fix(SankakuY(I) * 10) / 10
                                            CadData(LineCount, 3) = Fix(SankakuX(I + 1) * 10) / 10
                                            CadData(LineCount, 4) = Fix(SankakuY(I + 1) * 10) / 10
                                            CadData(LineCount, 5) = Situmei1
                                            CadData(LineCount, 6) = 1
                                            CadData(LineCount, 7) = 7
                                            CadData(LineCount, 8) = Kaisu
                                            CadData(LineCount, 9) = Kaku3Count
                                            CadData(LineCount, 10) = 8
                                        End If
                                    Next I
                                    ' TaPointChk is set to 0 only on the path that writes a
                                    ' triangle.
                                    TaPointChk = 0 'ON
                                    HozonCHK = True
                                    If JuhukuUMUChk = True Then
                                        YukaJuhukuCHK() '重複チェック機能　ＯＮ・ＯＦＦ
                                    End If

                                    If YukaJuhukuUMU = True Then
                                        If MessageBox.Show("床が重複しています。" & vbCr & vbCr & "今の入力を無効にしますか？", "床重複チェック", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                                            YukaJuhukuUMU = False
                                        Else
                                            ' Answering Yes jumps straight to label 3 with the
                                            ' flag set, skipping the area update, so the rollback
                                            ' below removes this triangle.
                                            GoTo 3
                                        End If
                                    End If
                                    ' The area is recomputed only on the kept path, so a
                                    ' triangle rolled back after label 3 never enters the
                                    ' total.
                                    YukaMensekiSantei()
                                    If WorkSentakuSyile = 0 Then
                                        Label壁量Ｘ.Text = Format(SumYukaMenseki(Kaisu), "0.00")
                                    End If
                                End If
                            End If
                        End If
3:

                        ' Label 3 is also reached by falling through from a refused or kept
                        ' triangle. The flag is True here only after a cap hit or a Yes answer.
                        If YukaJuhukuUMU = True Then
                            For N = 1 To LineCount
                                ' Triangle rows are type 5, tagged by Kaku3Count and Kaisu.
                                ' Only this triangle's rows match because Kaku3Count was
                                ' raised for it.
                                If CadData(N, 0) = 5 And CadData(N, 9) = Kaku3Count And CadData(N, 8) = Kaisu Then
                                    For N2 = 0 To 29
                                        CadData(N, N2) = 0
                                    Next
                                End If
                            Next N
                            ' The flag is cleared before DataSeiri, as in the rectangle rollback.
                            YukaJuhukuUMU = False
                            DataSeiri()
                        End If
                        GamenSaihyoji()

                        ' Slots 0, 1 and 3 are cleared after each finished or refused triangle.
                        ' Slot 2 is overwritten by the next third vertex.
                        SankakuX(0) = 0
                        SankakuY(0) = 0
                        SankakuX(1) = 0
                        SankakuY(1) = 0
                        SankakuX(3) = 0
                        SankakuY(3) = 0

                        ToolStrip戻る.Enabled = True
                        戻るToolStripMenuItem.Enabled = True
                        ' Clearing drawFlag here ends the triangle whether it was stored, refused
                        ' or rolled back.
                        drawFlag = False
                        ToolStrip1.Enabled = True
                        ToolStripStatusLabel1.Text = "　三角の始点を左クリック"
                    End If

                ElseIf WorkStyle = 1 Then
                    ' These kinds are removed by TansenSakujo, and the floor total is updated.
                    ' Mode 4 with any other TaiShindanKOHO goes to HariSakujo, which leaves
                    ' the floor total unchanged.
                    If WorkSentakuSyile = 0 Or WorkSentakuSyile = 1 Or (WorkSentakuSyile = 4 And TaiShindanKOHO = 2) Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 8 Or WorkSentakuSyile = 9 Or WorkSentakuSyile = 11 Then
                        ' TansenSakujo runs for the listed kinds. YukaMensekiSantei then runs
                        ' before the redraw, so the label below shows the updated total.
                        TansenSakujo()
                        YukaMensekiSantei()
                        GamenSaihyoji()
                        HozonCHK = True
                        Label壁量Ｘ.Text = Format(SumYukaMenseki(Kaisu), "0.00")
                    ElseIf WorkSentakuSyile = 4 And TaiShindanKOHO <> 2 Then
                        ' Kind 4 with TaiShindanKOHO other than 2 deletes through HariSakujo and
                        ' updates neither the total nor its label.
                        HariSakujo()
                        GamenSaihyoji()
                        HozonCHK = True
                    End If

                ElseIf WorkStyle = 2 Then '選択削除

                    ' This release ends the tool 2 area drag. The last rubber band call is made
                    ' only if a band was drawn since the start.
                    If ptEnd.X <> -500000 Then
                        DrawRubberLine(ptStart, ptEnd)
                    End If

                    ' EriaSakujo runs on each tool 2 left release. While EriaSerchChk is set, a
                    ' later right release can append the held rows back from ItijiData.
                    EriaSakujo()
                    drawFlag = False
                    ToolStrip1.Enabled = True
                    HozonCHK = True

                    LabelＸ座標D.Text = "0"
                    LabelＹ座標D.Text = "0"

                ElseIf WorkStyle = 4 Or WorkStyle = 5 Then '線(壁)選択移動

                    ' Both group boxes are re-enabled on every left release in tools 4 and 5,
                    ' including releases that go on to pick a base point.
                    GroupBox1.Enabled = True
                    GroupBox2.Enabled = True
                    ' Kind 1 with no selection held means this release closes an area drag.
                    ' Otherwise the floor-selection and base-point code below runs.
                    If WorkSentakuSyile = 1 And IdoHukusyaChk = False Then
                        ' bDown is cleared on the release that ends the drag.
                        bDown = False
                        PX3 = WX
                        PY3 = WY
                        ' drawFlag True here means the area drag has started. This release
                        ' ends it, with PX3 and PY3 as the far corner.
                        If drawFlag Then
                            ' EriaSerch runs with PX3 and PY3 as the far corner. ItijiDataCount
                            ' afterwards holds the number of rows picked, and is 0 when nothing
                            ' was picked.
                            EriaSerch()
                            HozonCHK = True
                            drawFlag = False
                            ToolStrip1.Enabled = True
                            ' ReHukusyaChk is cleared for each new selection, so its first copy
                            ' appends the original rows back to CadData again.
                            ReHukusyaChk = False
                            If ItijiDataCount <> 0 Then
                                IdoHukusyaChk = True
                                Cursor.Current = Cursors.Default
                                ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック"
                                ' The selected rows are highlighted in magenta over the current
                                ' picture before the panel opens.
                                pen.Color = ColorTranslator.FromOle(RGB(255, 0, 255))
                                For I = 1 To ItijiDataCount
                                    ' Rows of type 6, 8 and 9 are stored with both ends equal
                                    ' and are not highlighted as lines.
                                    If ItijiData(I, 0) = 6 Or ItijiData(I, 0) = 8 Or ItijiData(I, 0) = 9 Then
                                        '処理なし
                                    Else
                                        For II = 1 To 4
                                            ' Val reads each stored value as a number, and Int
                                            ' floors it for the integer drawing call.
                                            px(II) = Int(Val(ItijiData(I, II)))
                                        Next II
                                        ' A width of 80 is in world units because gM is
                                        ' scaled.
                                        pen.Width = 80
                                        gM.DrawLine(pen, px(1), px(2), px(3), px(4))
                                    End If
                                    ' Wall rows of type 4 get KabeBairituSentaku, with
                                    ' KabeNumber pointing at their ItijiData index.
                                    If ItijiData(I, 0) = 4 Then
                                        KabeNumber = I
                                        KabeBairituSentaku()
                                    End If
                                Next I
                                ' More than 50 selected rows are refused after the selection
                                ' has been highlighted. The handler exits without showing the
                                ' offset panel.
                                If ItijiDataCount > 50 Then
                                    IdoHukusyaChk = False
                                    ItijiDataCount = 0
                                    drawFlag = False
                                    ToolStrip1.Enabled = True
                                    If WorkStyle = 4 Then
                                        ToolStripStatusLabel1.Text = "　移動する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                                    ElseIf WorkStyle = 5 Then
                                        ToolStripStatusLabel1.Text = "　複写する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                                    End If
                                    MessageBox.Show("選択した壁が５０を超えましたので、処理できません。" & vbCr & vbCr & "再度、操作して下さい。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    GamenSaihyoji()
                                    Exit Sub
                                End If
                                ' The offset panel is shown in its compact layout, with both text
                                ' fields emptied and the absolute-coordinate fields hidden.
                                Text属性移動Ｘ.Text = ""
                                Text属性移動Ｙ.Text = ""
                                Panel属性移動.Width = 135
                                Panel属性移動.Height = 80
                                LabelＸ方向.Left = 12
                                LabelＸ方向.Top = 7
                                LabelＹ方向.Left = 12
                                LabelＹ方向.Top = 30
                                Text属性移動Ｘ.Left = 61
                                Text属性移動Ｘ.Top = 4
                                Text属性移動Ｙ.Left = 61
                                Text属性移動Ｙ.Top = 27
                                Label97.Left = 114
                                Label97.Top = 7
                                Label98.Left = 114
                                Label98.Top = 30
                                Button属性移動設定.Left = 30
                                Button属性移動設定.Top = 50
                                Label座標.Visible = False
                                Labelオフセット.Visible = False
                                Text属性移動座標Ｘ.Visible = False
                                Text属性移動座標Ｙ.Visible = False
                                Panel属性移動.Visible = True
                            Else
                                ' With nothing picked, the tool stays in the drag step, the undo
                                ' commands are disabled and the prompt returns to the area request
                                ' for the current tool and kind.
                                IdoHukusyaChk = False
                                ToolStrip戻る.Enabled = False
                                戻るToolStripMenuItem.Enabled = False
                                If WorkStyle = 4 Then
                                    If WorkSentakuSyile = 0 Then
                                        ToolStripStatusLabel1.Text = "　床を左クリック"
                                    Else
                                        ToolStripStatusLabel1.Text = "　移動する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                                    End If
                                ElseIf WorkStyle = 5 Then
                                    If WorkSentakuSyile = 0 Then
                                        ToolStripStatusLabel1.Text = "　床を左クリック"
                                    Else
                                        ToolStripStatusLabel1.Text = "　複写する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                                    End If
                                End If

                            End If
                        End If
                    Else '床選択
                        ' YukaEriaSerch is tried first, and only when any rectangle exists.
                        ' Without a hit, YukaSentaku2 picks the floor and its row count, 4 or
                        ' 3, sets the shape flag. A count of 0 beeps and keeps the tool
                        ' waiting.
                        If WorkSentakuSyile = 0 And IdoHukusyaChk = False Then
                            ' The count is cleared before the pickers run, so a leftover selection
                            ' is never reused.
                            ItijiDataCount = 0

                            If Kaku4Count <> 0 Then
                                YukaEriaSerch()
                                If ItijiDataCount > 0 Then
                                    ' A floor found by YukaEriaSerch is treated as four-edged, and
                                    ' YukaSentaku2 is skipped by the jump to label 10.
                                    SutiNyurokuData(16) = 0
                                    GoTo 10
                                End If
                            End If
                            ' YukaSentaku2 picks the floor at the release point when the area
                            ' search found nothing. A count other than 4 or 3 leaves
                            ' SutiNyurokuData(16) as it was.
                            YukaSentaku2()
                            If ItijiDataCount = 4 Then
                                SutiNyurokuData(16) = 0
                            ElseIf ItijiDataCount = 3 Then
                                SutiNyurokuData(16) = 1
                            End If
10:
                            If ItijiDataCount > 0 Then
                                ' A picked floor makes the next release the base-point step,
                                ' because IdoHukusyaChk is set below.
                                HozonCHK = True

                                drawFlag = False
                                ToolStrip1.Enabled = True
                                IdoHukusyaChk = True
                                ' WorkLineCount keeps LineCount as it was at the moment of
                                ' selection.
                                WorkLineCount = LineCount '移動する線分の始まり、項目
                                ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック"
                            Else
                                Console.Beep()
                            End If
                        Else
                            ' From here on a selection is held: the first release sets the base
                            ' point and the second the destination, as in the line tools.
                            PointStyleSelect()
                            '四角形は通常の作図と同じ
                            If Not drawFlag Then
                                ' The base point stays unrounded. The move vector is built from it
                                ' and the destination.
                                PX1 = WX
                                PY1 = WY

                                ptStart.X = (WX - Flame) * scaleFactor
                                ptStart.Y = (Flame1X - WY) * scaleFactor

                                drawFlag = True
                                LabelＸ座標.Text = WX
                                LabelＹ座標.Text = WY

                                ' The toolbar stays disabled until the move, or the series of
                                ' copies, ends.
                                ToolStrip1.Enabled = False
                                ptEnd.X = -500000
                                ptEnd.Y = -500000
                                KakudaiKaisu = 0 '拡大をリセット

                                If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then '床の移動
                                    ' The flag was set at selection: 0 for a four-edge floor,
                                    ' 1 for a three-edge floor.
                                    If SutiNyurokuData(16) = 0 Then '４角形
                                        ' ptSakuzu holds pairs of pixel offsets from the base
                                        ' point: index 2I-2 for the start and 2I-1 for the end of
                                        ' row I, with y negated because pixel y grows downward.
                                        ' Example: end (3000, 1000), base (1000, 0) and
                                        ' scaleFactor 0.03 give (60, -30).
                                        For I = 1 To 4
                                            ptSakuzu(I * 2 - 2).X = Int((Val(ItijiData(I, 1)) - PX1) * scaleFactor)
                                            ptSakuzu(I * 2 - 2).Y = -(Int((Val(ItijiData(I, 2)) - PY1) * scaleFactor))
                                            ptSakuzu(I * 2 - 1).X = Int((Val(ItijiData(I, 3)) - PX1) * scaleFactor)
                                            ptSakuzu(I * 2 - 1).Y = -(Int((Val(ItijiData(I, 4)) - PY1) * scaleFactor))
                                        Next
                                    Else '３角形
                                        For I = 1 To 3
                                            ptSakuzu(I * 2 - 2).X = Int((Val(ItijiData(I, 1)) - PX1) * scaleFactor)
                                            ptSakuzu(I * 2 - 2).Y = -(Int((Val(ItijiData(I, 2)) - PY1) * scaleFactor))
                                            ptSakuzu(I * 2 - 1).X = Int((Val(ItijiData(I, 3)) - PX1) * scaleFactor)
                                            ptSakuzu(I * 2 - 1).Y = -(Int((Val(ItijiData(I, 4)) - PY1) * scaleFactor))
                                        Next
                                    End If

                                Else
                                    ' For line kinds, every selected row up to ItijiDataCount is
                                    ' converted, rather than a fixed 4 or 3.
                                    For I = 1 To ItijiDataCount
                                        ptSakuzu(I * 2 - 2).X = Int((Val(ItijiData(I, 1)) - PX1) * scaleFactor)
                                        ptSakuzu(I * 2 - 2).Y = -(Int((Val(ItijiData(I, 2)) - PY1) * scaleFactor))
                                        ptSakuzu(I * 2 - 1).X = Int((Val(ItijiData(I, 3)) - PX1) * scaleFactor)
                                        ptSakuzu(I * 2 - 1).Y = -(Int((Val(ItijiData(I, 4)) - PY1) * scaleFactor))
                                    Next
                                End If
                                If WorkStyle = 4 Then
                                    ToolStripStatusLabel1.Text = "　移動先を左クリック　取り消しは、右クリック"
                                ElseIf WorkStyle = 5 Then '複写
                                    ToolStripStatusLabel1.Text = "　複写先を左クリック　取り消しは、右クリック"


                                    ' Only on the first copy is the unshifted selection
                                    ' appended back to CadData before anything else. Once
                                    ' ReHukusyaChk is True, later copies skip this.
                                    If ReHukusyaChk = False Then
                                        ' Wall rows get KabeBairituHyoji3 with KabeNumber set to
                                        ' their ItijiData index. Each row is then copied to
                                        ' CadData row LineCount+I2, after the current last row.
                                        For I2 = 1 To ItijiDataCount
                                            If ItijiData(I2, 0) = 4 Then
                                                KabeNumber = I2
                                                KabeBairituHyoji3()
                                            End If
                                            For II = 0 To 29
                                                CadData(LineCount + I2, II) = ItijiData(I2, II)
                                            Next
                                        Next
                                        ' LineCount is raised only after the loop, so the rows
                                        ' written at LineCount+I2 become part of the counted data
                                        ' here.
                                        LineCount = LineCount + ItijiDataCount
                                    End If
                                    ' A copied floor gets a fresh Kaku4Count or Kaku3Count so
                                    ' its rows never share a tag with the source. The rollback
                                    ' code matches rows by tag, type and Kaisu.
                                    If ItijiData(1, 0) = 2 Or ItijiData(1, 0) = 10 Or ItijiData(1, 0) = 21 Then
                                        Kaku4Count = Kaku4Count + 1
                                    Else
                                        If ItijiData(1, 0) = 5 Then
                                            Kaku3Count = Kaku3Count + 1
                                        End If
                                    End If
                                End If

                                ' For kind 1, the offset panel closes once the base point is set.
                                If WorkSentakuSyile = 1 Then
                                    Panel属性移動.Visible = False
                                End If
                            Else
                                ' drawFlag is cleared first; tool 5 sets it True again at the end
                                ' of this branch.
                                drawFlag = False

                                PX3 = WX
                                PY3 = WY

                                ' WX and WY now hold the move vector instead of a position. The
                                ' shifts and 移動複写X/Y below use that vector.
                                WX = PX3 - PX1
                                WY = PY3 - PY1


                                If ItijiDataCount > 0 Then
                                    ' Tool 5 raises the tag again for each destination, and the
                                    ' loop below writes this new value into the copy's floor rows.
                                    If WorkStyle = 5 Then
                                        If ItijiData(1, 0) = 2 Or ItijiData(1, 0) = 10 Or ItijiData(1, 0) = 21 Then
                                            Kaku4Count = Kaku4Count + 1
                                        Else
                                            If ItijiData(1, 0) = 5 Then
                                                Kaku3Count = Kaku3Count + 1
                                            End If
                                        End If
                                    End If
                                    For I = 1 To ItijiDataCount
                                        ' ItijiData is shifted in place, so each copy starts
                                        ' from the previous one. Together with PX1 being reset
                                        ' to the last destination below, a base point at 0 and
                                        ' releases at 1000 then 2500 place copies at +1000 and
                                        ' +2500 from the original.
                                        ItijiData(I, 1) = ItijiData(I, 1) + WX
                                        ItijiData(I, 3) = ItijiData(I, 3) + WX
                                        ItijiData(I, 2) = ItijiData(I, 2) + WY
                                        ItijiData(I, 4) = ItijiData(I, 4) + WY
                                        ' Kind 1 rows are shifted with no column changed besides
                                        ' their ends.
                                        If WorkSentakuSyile = 1 Then
                                        ElseIf WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                                            If WorkStyle = 5 Then
                                                ' Only floor rows are retagged; other rows keep
                                                ' column 9 as copied.
                                                If ItijiData(I, 0) = 2 Or ItijiData(I, 0) = 10 Or ItijiData(I, 0) = 21 Then
                                                    ItijiData(I, 9) = Kaku4Count
                                                Else
                                                    If ItijiData(I, 0) = 5 Then
                                                        ItijiData(I, 9) = Kaku3Count
                                                    End If
                                                End If
                                            End If
                                        End If
                                        ' Each shifted row is appended after the current last row,
                                        ' at LineCount+I, with all 30 columns copied from
                                        ' ItijiData.
                                        For II = 0 To 29
                                            CadData(LineCount + I, II) = ItijiData(I, II)
                                        Next II
                                    Next I

                                End If
                                ' LineCount grows by the selection size after the loop. With an
                                ' empty selection it stays unchanged.
                                LineCount = LineCount + ItijiDataCount

                                移動複写X = WX
                                移動複写Y = WY

                                ToolStrip戻る.Enabled = True
                                戻るToolStripMenuItem.Enabled = True
                                HozonCHK = True
                                ' Tool 4 finishes after one destination. The selection is released
                                ' and the prompt returns to the selection step for the current
                                ' kind.
                                If WorkStyle = 4 Then
                                    ToolStrip1.Enabled = True
                                    IdoHukusyaChk = False
                                    If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                                        ToolStripStatusLabel1.Text = "　床を左クリック"
                                    Else
                                        ToolStripStatusLabel1.Text = "　移動する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                                    End If

                                Else
                                    If WorkStyle = 5 Then
                                        ' ReHukusyaChk True marks that at least one copy has
                                        ' been placed. drawFlag stays True below, so each
                                        ' further release places another copy from the last
                                        ' destination.
                                        ReHukusyaChk = True
                                        ToolStrip1.Enabled = False
                                        ' The base point moves to this destination, so the next
                                        ' copy's vector is measured from here.
                                        PX1 = PX3
                                        PY1 = PY3
                                        ptStart.X = (PX1 - Flame) * scaleFactor
                                        ptStart.Y = (Flame1X - PY1) * scaleFactor

                                        ToolStrip1.Enabled = False
                                        ptEnd.X = -500000
                                        ptEnd.Y = -500000

                                    End If
                                End If
                                ' KabeJuhukuChk is True only for the duration of this
                                ' DataSeiri call.
                                If WorkSentakuSyile = 1 Then
                                    KabeJuhukuChk = True
                                    DataSeiri()
                                    KabeJuhukuChk = False
                                End If
                                ' The board is redrawn after the rows are appended and, for kind
                                ' 1, after DataSeiri.
                                GamenSaihyoji()

                                ' Tool 4 resets the delta labels. Tool 5 keeps drawFlag True and
                                ' shows the new base point in the coordinate labels.
                                If WorkStyle = 4 Then
                                    drawFlag = False
                                    LabelＸ座標D.Text = "0"
                                    LabelＹ座標D.Text = "0"
                                Else
                                    drawFlag = True
                                    LabelＸ座標.Text = PX3
                                    LabelＹ座標.Text = PY3
                                End If
                            End If
                        End If
                    End If

                ElseIf WorkStyle = 6 Then
                    戻るToolStripMenuItem.Enabled = False
                    ' Undo is disabled while attributes are being edited.
                    ToolStrip戻る.Enabled = False
                    ' WWorkLine is reset unless a spec is being loaded, because the pickers
                    ' below report their hit through it.
                    If SiyoYomikomiChk = False Then WWorkLine = 0
                    ' Kind 1 picks a wall or auxiliary line. The other kinds pick floors, columns
                    ' or beams in the branches below.
                    If WorkSentakuSyile = 1 Then
                        If SiyoYomikomiChk = False Then
                            ' With Shift held and the outline check menu on, selection goes by
                            ' points, but only if the current floor already has walls. A Shift
                            ' selection then just redraws instead of opening the editor.
                            If ModifierKeys = Keys.Shift And 外周ライン外削除確認ToolStripMenuItem.Checked = True Then
                                If Kaisu = 1 And KabeData1Count > 0 Then
                                    ShiftDownChk = True
                                End If
                                If Kaisu = 2 And KabeData2Count > 0 Then
                                    ShiftDownChk = True
                                End If
                                If Kaisu = 3 And KabeData3Count > 0 Then
                                    ShiftDownChk = True
                                End If
                            End If
                            ' SentakuZumiChk and WWorkLine are cleared before picking, so a hit
                            ' can only come from this release.
                            SentakuZumiChk = False
                            WWorkLine = 0
                            ' Point picking runs first only when TaiShindanKOHO is 2 and Shift
                            ' mode was set; otherwise line picking is used.
                            If TaiShindanKOHO = 2 And ShiftDownChk = True Then
                                Call TenSentaku()
                            End If
                            ' TansenSentaku runs whenever the point pick found nothing. A
                            ' WWorkLine above 0 marks a hit.
                            If WWorkLine = 0 Then Call TansenSentaku()
                            If WWorkLine > 0 Then
                                ToolStripStatusLabel1.Text = "　左クリックで、編集壁・補助線指定"
                                If ShiftDownChk = False Then
                                    Call 属性編集()
                                Else
                                    ShiftDownChk = False
                                    GamenSaihyoji()
                                End If
                            End If
                        Else
                            ' In spec-loading mode, the release goes to 壁仕様読込 and the handler
                            ' returns at once.
                            Call 壁仕様読込()
                            Exit Sub
                        End If
                    Else
                        If WorkSentakuSyile = 0 Then
                            ' Floor picking clears the triangle selection counter and the picked
                            ' flag first. 属性編集 opens only when YukaSentaku sets SentakuZumiChk.
                            Module1.SentakuKaku3Count = 0

                            Module1.SentakuZumiChk = False
                            Call YukaSentaku()
                            If SentakuZumiChk = True Then
                                ToolStripStatusLabel1.Text = "　左クリックで、編集床指定"
                                Call 属性編集()
                            End If
                        Else
                            If WorkSentakuSyile = 2 Then
                                '軸組

                            Else
                                If WorkSentakuSyile = 3 Then
                                    ' Column picking reports its hit through WWorkLine. Without a
                                    ' hit, SentakuZumiChk is cleared and no editor opens.
                                    TenSentaku()
                                    If WWorkLine > 0 Then
                                        ToolStripStatusLabel1.Text = "　左クリックで、編集柱指定"
                                        Call 属性編集()
                                    Else
                                        SentakuZumiChk = False
                                    End If
                                Else
                                    If WorkSentakuSyile = 4 Then
                                        ' Beam picking follows the same rule as column picking.
                                        HariSentaku()
                                        If WWorkLine > 0 Then
                                            ToolStripStatusLabel1.Text = "　左クリックで、編集梁指定"
                                            Call 属性編集()
                                        Else
                                            SentakuZumiChk = False
                                        End If
                                    Else
                                        If WorkSentakuSyile = 6 Then
                                            '引残し
                                        Else
                                            If WorkSentakuSyile = 11 Then
                                                '計測  計測表示オフ
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' Tool 6 always returns here, so the focus and point-style steps after End
                    ' Select never run for it.
                    Exit Sub

                ElseIf WorkStyle = 48 Then '道路（２ｍ）

                ElseIf (WorkStyle > 7 And WorkStyle < 18) Or (WorkStyle > 37 And WorkStyle < 48) Or (WorkStyle > 48 And WorkStyle < 69) Then '壁
                    ' Wall tools are WorkStyle 8 to 17, 38 to 47 and 49 to 68; 48 is caught just
                    ' above and does nothing. In spec-loading mode, a release reads a spec instead
                    ' of drawing.
                    If SiyoYomikomiChk = False Then
                        PointStyleSelect()
                        WorkChk = 0

                        If Not drawFlag Then
                            Text属性移動Ｘ.Text = ""
                            Text属性移動Ｙ.Text = ""
                            Panel属性移動.Width = 135
                            Panel属性移動.Height = 80
                            LabelＸ方向.Left = 12
                            LabelＸ方向.Top = 7
                            LabelＹ方向.Left = 12
                            LabelＹ方向.Top = 30
                            Text属性移動Ｘ.Left = 61
                            Text属性移動Ｘ.Top = 4
                            Text属性移動Ｙ.Left = 61
                            Text属性移動Ｙ.Top = 27
                            Label97.Left = 114
                            Label97.Top = 7
                            Label98.Left = 114
                            Label98.Top = 30
                            Button属性移動設定.Left = 30
                            Button属性移動設定.Top = 50
                            Label座標.Visible = False
                            Labelオフセット.Visible = False
                            Text属性移動座標Ｘ.Visible = False
                            Text属性移動座標Ｙ.Visible = False
                            ' The offset panel opens with the first wall point and closes with the
                            ' second.
                            Panel属性移動.Visible = True

                            PX1 = WX
                            PY1 = WY

                            ptStart.X = (WX - Flame) * scaleFactor
                            ptStart.Y = (Flame1X - WY) * scaleFactor

                            drawFlag = True
                            LabelＸ座標.Text = WX
                            LabelＹ座標.Text = WY
                            ToolStrip1.Enabled = False
                            ptEnd.X = -500000
                            ptEnd.Y = -500000
                            ' Wall tools take two releases like tool 0 and use the same -500000
                            ' marker for ptEnd.
                            ToolStripStatusLabel1.Text = "　終点を左クリック　始点を取り消す場合は、右クリック"
                        Else
                            Panel属性移動.Visible = False
                            If ptEnd.X <> -500000 Then
                                DrawRubberLine(ptStart, ptEnd)
                            End If
                            PX3 = WX
                            PY3 = WY
                            LabelＸ座標D.Text = "0"
                            LabelＹ座標D.Text = "0"
                            LabelＹ座標D.ForeColor = Color.Black

                            ' Both refusals jump to label 5, which still resets the tool for
                            ' the next start point. 水平垂直線確認 is skipped because WorkChk stays
                            ' 0.
                            If LineCount = 1000 Then
                                MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                GoTo 5
                            End If
                            ' While Check非木造割増 is on, walls are refused on floor 1 only; other
                            ' floors accept them.
                            If Check非木造割増.Checked = True And Kaisu = 1 Then
                                MessageBox.Show("１階が非木造の場合、１階に壁は、入力できません。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                GoTo 5
                            End If
                            ' LineCount and KabeCount rise together, and column 11 stores the
                            ' wall's own sequence number.
                            LineCount = LineCount + 1
                            KabeCount = KabeCount + 1
                            ' Walls are type 4 rows, which the door snap test and the point editor
                            ' look for.
                            CadData(LineCount, 0) = 4
                            ' LineNyuryoku runs with the new row's type already set, and before
                            ' the orientation code and the remaining columns are written.
                            LineNyuryoku()
                            ' Exact horizontal or vertical is judged at one decimal; otherwise
                            ' the larger span decides. A 45-degree wall with equal spans
                            ' counts as near horizontal. Example: from (0,0), (300,300) gives
                            ' 3 and (300,301) gives 4.
                            If Fix(PY1 * 10) / 10 = Fix(PY3 * 10) / 10 Then
                                CadData(LineCount, 12) = 1  '1・・ｙ=0と同じ直線
                            Else
                                If Fix(PX1 * 10) / 10 = Fix(PX3 * 10) / 10 Then
                                    CadData(LineCount, 12) = 2 '2・・ｘ=0と同じ直線
                                Else
                                    If Math.Abs(PX1 - PX3) >= Math.Abs(PY1 - PY3) Then
                                        CadData(LineCount, 12) = 3 '3・・水平に近い
                                    Else
                                        CadData(LineCount, 12) = 4 '4・・垂直に近い
                                    End If
                                End If
                            End If
                            ' Column 6 is 2 for walls but 1 for lines and rectangles. Column 8
                            ' holds the floor, as in every row type written here.
                            CadData(LineCount, 5) = 0
                            CadData(LineCount, 6) = 2
                            CadData(LineCount, 8) = Kaisu
                            CadData(LineCount, 11) = KabeCount
                            ' For walls, column 9 holds KabeIro rather than a shape tag. The floor
                            ' rollbacks also test the row type, so wall rows never match them.
                            CadData(LineCount, 9) = KabeIro
                            CadData(LineCount, 18) = 1
                            CadData(LineCount, 20) = 0 '袖壁Ｌ
                            CadData(LineCount, 21) = 0 '袖壁Ｒ

                            If WorkStyle = 47 Then '控壁の時のみ
                                ' An empty combo stores -1 as the code and 0 as the strength.
                                If zokuseihensyu.Combo耐震Ｃｏｎ1.Text = "" Then
                                    CadData(LineCount, 27) = -1
                                    CadData(LineCount, 13) = 0
                                Else
                                    ' The combo text is read as a code followed by a space.
                                    ' Only the part before the first space is stored.
                                    CadData(LineCount, 27) = Strings.Left(zokuseihensyu.Combo耐震Ｃｏｎ1.Text, InStr(zokuseihensyu.Combo耐震Ｃｏｎ1.Text, " ") - 1)
                                    ' Code 60 is the only one that also stores the strength
                                    ' typed in Text耐力1; any other code stores 0.
                                    If Val(CadData(LineCount, 27)) = 60 Then
                                        CadData(LineCount, 13) = Val(zokuseihensyu.Text耐力1.Text)
                                    Else
                                        CadData(LineCount, 13) = 0
                                    End If
                                End If
                                ' The second combo follows the same rule as the first, writing
                                ' columns 28 and 14.
                                If zokuseihensyu.Combo耐震Ｃｏｎ2.Text = "" Then
                                    CadData(LineCount, 28) = -1
                                    CadData(LineCount, 14) = 0
                                Else
                                    CadData(LineCount, 28) = Strings.Left(zokuseihensyu.Combo耐震Ｃｏｎ2.Text, InStr(zokuseihensyu.Combo耐震Ｃｏｎ2.Text, " ") - 1)
                                    If Val(CadData(LineCount, 28)) = 60 Then
                                        CadData(LineCount, 14) = Val(zokuseihensyu.Text耐力2.Text)
                                    Else
                                        CadData(LineCount, 14) = 0
                                    End If
                                End If
                                ' The third combo writes columns 29 and 15 by the same rule.
                                If zokuseihensyu.Combo耐震Ｃｏｎ3.Text = "" Then
                                    CadData(LineCount, 29) = -1
                                    CadData(LineCount, 15) = 0
                                Else
                                    CadData(LineCount, 29) = Strings.Left(zokuseihensyu.Combo耐震Ｃｏｎ3.Text, InStr(zokuseihensyu.Combo耐震Ｃｏｎ3.Text, " ") - 1)
                                    If Val(CadData(LineCount, 29)) = 60 Then
                                        CadData(LineCount, 15) = Val(zokuseihensyu.Text耐力3.Text)
                                    Else
                                        CadData(LineCount, 15) = 0
                                    End If
                                End If
                                ' The reinforcement option stores 100 in column 26, otherwise 0.
                                If zokuseihensyu.Radio補強.Checked = True Then
                                    CadData(LineCount, 26) = 100
                                Else
                                    CadData(LineCount, 26) = 0
                                End If

                                ' Labels are matched as exact strings. Any text not listed,
                                ' including the summary option, stores 0.
                                If zokuseihensyu.Combo耐震Ｃｏｎ4.Text = "概要の接合部仕様" Then
                                    CadData(LineCount, 16) = 0
                                ElseIf zokuseihensyu.Combo耐震Ｃｏｎ4.Text = "接合部　Ⅰ" Then
                                    CadData(LineCount, 16) = 1
                                ElseIf zokuseihensyu.Combo耐震Ｃｏｎ4.Text = "接合部　Ⅱ" Then
                                    CadData(LineCount, 16) = 2
                                ElseIf zokuseihensyu.Combo耐震Ｃｏｎ4.Text = "接合部　Ⅲ" Then
                                    CadData(LineCount, 16) = 3
                                ElseIf zokuseihensyu.Combo耐震Ｃｏｎ4.Text = "接合部　Ⅳ" Then
                                    CadData(LineCount, 16) = 4
                                Else
                                    CadData(LineCount, 16) = 0
                                End If

                                ' Foundation labels follow the same rule: exact match or 0.
                                If zokuseihensyu.Combo耐震Ｃｏｎ5.Text = "概要の基礎仕様" Then
                                    CadData(LineCount, 23) = 0
                                ElseIf zokuseihensyu.Combo耐震Ｃｏｎ5.Text = "基礎　Ⅰ" Then
                                    CadData(LineCount, 23) = 1
                                ElseIf zokuseihensyu.Combo耐震Ｃｏｎ5.Text = "基礎　Ⅱ" Then
                                    CadData(LineCount, 23) = 2
                                ElseIf zokuseihensyu.Combo耐震Ｃｏｎ5.Text = "基礎　Ⅲ" Then
                                    CadData(LineCount, 23) = 3
                                Else
                                    CadData(LineCount, 23) = 0
                                End If
                            End If
                            ' WorkChk is set only after every column is written, so 水平垂直線確認 runs
                            ' only for a stored wall.
                            WorkChk = 1
5:
                            ' Label 5 is shared by refusals and stored walls, so either way the
                            ' tool returns to its start step.
                            ToolStripStatusLabel1.Text = "　始点を左クリック"
                            GamenSaihyoji()
                            ToolStrip戻る.Enabled = True
                            戻るToolStripMenuItem.Enabled = True
                            HozonCHK = True
                            drawFlag = False
                            ToolStrip1.Enabled = True
                            If WorkChk = 1 Then
                                水平垂直線確認()
                            End If
                            ' KabeSeiri runs after every second wall point, including refused
                            ' ones.
                            KabeSeiri()
                        End If
                    Else
                        壁仕様読込()
                    End If

                ElseIf WorkStyle = 18 Then
                    '平行複写
                    If Val(OffsetBord.Text平行距離.Text) <= 0 Then
                        ' Val returns 0 for empty or non-numeric text, so missing, zero and
                        ' negative distances are all refused.
                        MessageBox.Show("距離が、入力されていません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        ' When the distance is refused, no line is picked and drawFlag is left as
                        ' it was.
                        Exit Sub
                    End If

                    ' The offset distance is truncated to one decimal: 12.39 gives 12.3.
                    Oset = Fix(Val(OffsetBord.Text平行距離.Text) * 10) / 10
                    ' The first release picks the line to offset; the second calls HeikoHukusya
                    ' and writes the result.
                    If Not drawFlag Then
                        ' LineSarch sets WorkLine, the CadData row used by both releases; it stays
                        ' fixed until the second release.
                        LineSarch()
                        ' LineSarch leaves WorkLine at 0 when no line is near the release
                        ' point.
                        If WorkLine = 0 Then
                            Console.Beep()
                            Exit Sub
                        End If

                        ' The picked row's ends are floored to integers for highlighting in world
                        ' units.
                        px(1) = Int(Val(CadData(WorkLine, 1)))
                        px(2) = Int(Val(CadData(WorkLine, 2)))
                        px(3) = Int(Val(CadData(WorkLine, 3)))
                        px(4) = Int(Val(CadData(WorkLine, 4)))

                        pen.Color = ColorTranslator.FromOle(RGB(255, 0, 0))
                        If CadData(WorkLine, 0) = 4 And (CadData(WorkLine, 27) = 58 Or CadData(WorkLine, 27) = 59) Then '耐震壁の時のみ
                            ' Seismic walls are outlined with a 20-unit pen instead of the 80-unit
                            ' line used for other rows.
                            pen.Width = 20
                            If Val(CadData(WorkLine, 1)) = Val(CadData(WorkLine, 3)) Then '座標指定
                                ' A vertical wall is outlined as a 130-unit band centred on it.
                                ' Example: ends (500, 0) and (500, 2000) give X 435, Y 0, width
                                ' 130 and height 2000.
                                rect.X = Int(Val(CadData(WorkLine, 1))) - 65
                                rect.Y = Int(Val(CadData(WorkLine, 2)))
                                rect.Width = 130
                                rect.Height = Int(Math.Abs(Val(CadData(WorkLine, 2)) - Val(CadData(WorkLine, 4))))
                                gM.DrawRectangle(pen, rect) '長方形を描画する
                            Else
                                If Val(CadData(WorkLine, 2)) = Val(CadData(WorkLine, 4)) Then
                                    ' A horizontal wall gets the same band turned 90 degrees,
                                    ' starting at the first end's x.
                                    rect.X = Int(Val(CadData(WorkLine, 1)))
                                    rect.Y = Int(Val(CadData(WorkLine, 2))) - 65
                                    rect.Width = Int(Math.Abs(Val(CadData(WorkLine, 1)) - Val(CadData(WorkLine, 3))))
                                    rect.Height = 130
                                    gM.DrawRectangle(pen, rect) '長方形を描画する
                                Else
                                    ' dx and dy run from the second end to the first; only their
                                    ' direction matters for the offset lines below.
                                    dx = Val(CadData(WorkLine, 1)) - Val(CadData(WorkLine, 3))
                                    dy = Val(CadData(WorkLine, 2)) - Val(CadData(WorkLine, 4))
                                    ' l scales the wall direction to length 65, and (px6,
                                    ' -px5) is perpendicular to it, so the two lines sit 65
                                    ' units either side of the wall. Example: dx 300 and dy
                                    ' 400 give length 500, l 0.13, px5 39 and px6 52; the
                                    ' offset (52, -39) has length 65.
                                    l = 65 / Math.Sqrt(dx ^ 2 + dy ^ 2)

                                    px(5) = Int(dx * l)
                                    px(6) = Int(dy * l)

                                    gM.DrawLine(pen, px(1) + px(6), px(2) - px(5), px(3) + px(6), px(4) - px(5))
                                    gM.DrawLine(pen, px(1) - px(6), px(2) + px(5), px(3) - px(6), px(4) + px(5))
                                End If
                            End If
                        Else
                            ' Other rows are highlighted as an 80-unit red line along the row.
                            pen.Width = 80
                            gM.DrawLine(pen, px(1), px(2), px(3), px(4))
                        End If

                        ' PX1 and PY1 keep the pick point until the second release, when
                        ' HeikoHukusya runs.
                        PX1 = WX
                        PY1 = WY
                        drawFlag = True
                        LabelＸ座標.Text = WX
                        LabelＹ座標.Text = WY

                        ' The toolbar stays off until the offset is written.
                        ToolStrip1.Enabled = False

                        ' ptHukusya1 and ptHukusya2 are the picked line's ends, converted to
                        ' board pixels and then to screen coordinates.
                        ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - Flame) * scaleFactor)
                        ptHukusya1.Y = Int((Flame1X - Val(CadData(WorkLine, 2))) * scaleFactor)
                        ptHukusya1 = main_bord.PointToScreen(ptHukusya1)

                        ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - Flame) * scaleFactor)
                        ptHukusya2.Y = Int((Flame1X - Val(CadData(WorkLine, 4))) * scaleFactor)
                        ptHukusya2 = main_bord.PointToScreen(ptHukusya2)

                        ptEnd.X = -500000
                        ptEnd.Y = -500000
                        KakudaiKaisu = 0 '拡大をリセット
                    Else
                        ' HeikoHukusya runs first; the code after it reads wxx1, wyy1, wxx2, wyy2
                        ' and CopyMoveChk.
                        Call HeikoHukusya()

                        '平行複写の作図
                        If CopyMoveChk = 0 Then
                            ' CopyMoveChk 0 appends a new row. A wall keeps all 30 columns of the
                            ' source with new ends, while any other row becomes a type 1 line on
                            ' the current floor.
                            LineCount = LineCount + 1
                            If CadData(WorkLine, 0) = 4 Then
                                For II = 0 To 29
                                    CadData(LineCount, II) = CadData(WorkLine, II)
                                Next
                                ' The new ends use Int with a 0.01 nudge, the same one-decimal
                                ' rounding as rectangle rows.
                                CadData(LineCount, 1) = Int(wxx1 * 10 + 0.1) / 10
                                CadData(LineCount, 2) = Int(wyy1 * 10 + 0.1) / 10
                                CadData(LineCount, 3) = Int(wxx2 * 10 + 0.1) / 10
                                CadData(LineCount, 4) = Int(wyy2 * 10 + 0.1) / 10
                            Else
                                CadData(LineCount, 0) = 1
                                CadData(LineCount, 1) = Int(wxx1 * 10 + 0.1) / 10
                                CadData(LineCount, 2) = Int(wyy1 * 10 + 0.1) / 10
                                CadData(LineCount, 3) = Int(wxx2 * 10 + 0.1) / 10
                                CadData(LineCount, 4) = Int(wyy2 * 10 + 0.1) / 10
                                CadData(LineCount, 5) = 0
                                CadData(LineCount, 6) = 1
                                CadData(LineCount, 7) = 6
                                CadData(LineCount, 8) = Kaisu
                            End If

                            DataSeiri()
                            GamenSaihyoji()
                        Else
                            ' In move mode, the original row is saved to ItijiData row 1 before
                            ' its ends are overwritten in place, so LineCount does not change.
                            For II = 0 To 29
                                ItijiData(1, II) = CadData(WorkLine, II)
                            Next

                            CadData(WorkLine, 1) = Int(wxx1 * 10 + 0.1) / 10
                            CadData(WorkLine, 2) = Int(wyy1 * 10 + 0.1) / 10
                            CadData(WorkLine, 3) = Int(wxx2 * 10 + 0.1) / 10
                            CadData(WorkLine, 4) = Int(wyy2 * 10 + 0.1) / 10

                            ' DataSeiri runs after the row change in both modes, before the
                            ' redraw.
                            DataSeiri()
                            GamenSaihyoji()
                        End If
                        HozonCHK = True
                        ' Each offset is one pick and one placement; clearing drawFlag sends the
                        ' next release back to picking.
                        drawFlag = False
                        ToolStrip1.Enabled = True
                        ToolStrip戻る.Enabled = True
                        戻るToolStripMenuItem.Enabled = True
                    End If

                ElseIf WorkStyle = 19 Then
                    ' Tool 19 places a column in one release; no drawFlag state is involved.
                    PointStyleSelect()
                    ' The column position is truncated to one decimal. Both ends are equal, so
                    ' the column is stored as a zero-length row.
                    WX = Fix(WX * 10) / 10
                    WY = Fix(WY * 10) / 10

                    If LineCount = 1000 Then
                        MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        LineCount = LineCount + 1
                        ' Column rows are type 6 with both ends equal, which is why the selection
                        ' highlight skips them and the door snap tests only their start.
                        CadData(LineCount, 0) = 6
                        CadData(LineCount, 1) = WX
                        CadData(LineCount, 2) = WY
                        CadData(LineCount, 3) = WX
                        CadData(LineCount, 4) = WY
                        CadData(LineCount, 5) = 0
                        CadData(LineCount, 6) = 2
                        CadData(LineCount, 7) = 26

                        CadData(LineCount, 8) = Kaisu
                        ' Fixed values go in columns 9 to 12 and 22. Column 28 marks reinforcement
                        ' with 100, and column 29 keeps HasiraHaba.
                        CadData(LineCount, 9) = 3
                        CadData(LineCount, 10) = 2
                        CadData(LineCount, 11) = 1
                        CadData(LineCount, 12) = 1
                        CadData(LineCount, 15) = 0 '柱　0:無 1:有
                        CadData(LineCount, 22) = 0
                        If zokuseihensyu.Radio柱補強.Checked = True Then
                            CadData(LineCount, 28) = 100
                        Else
                            CadData(LineCount, 28) = 0
                        End If
                        CadData(LineCount, 29) = HasiraHaba
                    End If

                    ' The board is redrawn even when the cap refused the column.
                    GamenSaihyoji()
                    ToolStrip戻る.Enabled = True
                    戻るToolStripMenuItem.Enabled = True
                    HozonCHK = True

                ElseIf WorkStyle = 23 Or WorkStyle = 24 Or WorkStyle = 200 Then
                    '建具
                    PointStyleSelect()
                    ' The release point is truncated to one decimal before the snap test, so the
                    ' test and the stored row use the same value.
                    WX = Fix(WX * 10) / 10
                    WY = Fix(WY * 10) / 10

                    If LineCount = 1000 Then
                        MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        ' A door or corner marker is placed only within SakuzuGosa, exclusive,
                        ' of an end of a wall row (type 4 or 41) or a column (type 6) on this
                        ' floor. With no such point, or no rows at all, the handler exits
                        ' without adding a row or redrawing.
                        If LineCount <> 0 Then
                            For I = 1 To LineCount
                                If CadData(I, 8) = Kaisu And (CadData(I, 0) = 4 Or CadData(I, 0) = 41) Then
                                    ' Example: with SakuzuGosa 50 and a wall end at (1000, 0), a
                                    ' release at (1030, -20) matches, but one at (1050, 0) does
                                    ' not, because the bounds are strict.
                                    If (CadData(I, 1) > WX - SakuzuGosa And CadData(I, 1) < WX + SakuzuGosa And CadData(I, 2) > WY - SakuzuGosa And CadData(I, 2) < WY + SakuzuGosa) Or (CadData(I, 3) > WX - SakuzuGosa And CadData(I, 3) < WX + SakuzuGosa And CadData(I, 4) > WY - SakuzuGosa And CadData(I, 4) < WY + SakuzuGosa) Then
                                        GoTo 7
                                    End If
                                End If
                                ' For a column only the start is tested, since both of its ends
                                ' are the same point.
                                If CadData(I, 8) = Kaisu And CadData(I, 0) = 6 Then
                                    If (CadData(I, 1) > WX - SakuzuGosa And CadData(I, 1) < WX + SakuzuGosa And CadData(I, 2) > WY - SakuzuGosa And CadData(I, 2) < WY + SakuzuGosa) Then
                                        GoTo 7
                                    End If
                                End If
                            Next I
                        End If
                        ' With no matching point, the handler returns without a row, a redraw or
                        ' the focus step.
                        Exit Sub
                        '建具の登録
7:
                        ' This is reached only from the snap test above. The stored point is
                        ' the release point itself, not the matched wall end.
                        LineCount = LineCount + 1
                        If WorkStyle = 23 Then
                            ' Type 8 rows store the point twice, with column 7 at 27.
                            CadData(LineCount, 0) = 8
                            CadData(LineCount, 1) = WX
                            CadData(LineCount, 2) = WY
                            CadData(LineCount, 3) = WX
                            CadData(LineCount, 4) = WY
                            CadData(LineCount, 5) = 0
                            CadData(LineCount, 6) = 1
                            CadData(LineCount, 7) = 27

                            CadData(LineCount, 8) = Kaisu
                        Else
                            If WorkStyle = 24 Then
                                ' Type 9 rows use column 7 at 28.
                                CadData(LineCount, 0) = 9
                                CadData(LineCount, 1) = WX
                                CadData(LineCount, 2) = WY
                                CadData(LineCount, 3) = WX
                                CadData(LineCount, 4) = WY
                                CadData(LineCount, 5) = 0
                                CadData(LineCount, 6) = 1
                                CadData(LineCount, 7) = 28

                                CadData(LineCount, 8) = Kaisu
                            Else
                                If WorkStyle = 200 Then '出隅改造法
                                    ' Type 400 rows use column 7 at 18 and start with column 9 at
                                    ' 0.
                                    CadData(LineCount, 0) = 400
                                    CadData(LineCount, 1) = WX
                                    CadData(LineCount, 2) = WY
                                    CadData(LineCount, 3) = WX
                                    CadData(LineCount, 4) = WY
                                    CadData(LineCount, 5) = 0
                                    CadData(LineCount, 6) = 1
                                    CadData(LineCount, 7) = 18

                                    CadData(LineCount, 8) = Kaisu
                                    CadData(LineCount, 9) = 0 '出隅点確認表示 1=ON,0=OFF
                                End If
                            End If
                        End If
                    End If

                    ' The label 7 paths and the cap refusal both end with a redraw and the undo
                    ' command enabled.
                    GamenSaihyoji()
                    ToolStrip戻る.Enabled = True
                    戻るToolStripMenuItem.Enabled = True
                    HozonCHK = True

                ElseIf WorkStyle = 20 Then

                ElseIf WorkStyle = 21 Or WorkStyle = 22 Then
                    '処理なし

                ElseIf WorkStyle = 31 Then  '外周ラインデータ
                    ' Each floor gets one outline: once GaisyuChk(Kaisu) is set, both left and
                    ' right releases of tool 31 are ignored on that floor.
                    If GaisyuChk(Kaisu) = True Then
                        MessageBox.Show("この階の外周ラインは、既に入力されています。" & vbCr, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If

                    PointStyleSelect()
                    If Not drawFlag Then
                        ' TakakuNyurokuChk stays True from the first vertex until the right
                        ' release closes the outline.
                        TakakuNyurokuChk = True '外周ラインデータ　入力チェック中

                        ' Vertex 1 is the first point, and TakakuCount starts at 2 as the next
                        ' free slot.
                        PX1 = Fix(WX * 10) / 10
                        PY1 = Fix(WY * 10) / 10

                        ' Vertices are stored truncated to one decimal.
                        TakakuX(1) = PX1
                        TakakuY(1) = PY1
                        TakakuCount = 2
                        ToolStrip戻る.Enabled = True
                        ptStart.X = (WX - Flame) * scaleFactor
                        ptStart.Y = (Flame1X - WY) * scaleFactor
                        ptTotyu.X = ptStart.X
                        ptTotyu.Y = ptStart.Y
                        ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ' Sankaku is cleared and then set to 1, so the triangle counter is reused
                        ' here as a marker that a first point exists.
                        Sankaku = 0
                        drawFlag = True
                        LabelＸ座標.Text = WX
                        LabelＹ座標.Text = WY

                        ptEnd.X = -500000
                        ptEnd.Y = -500000

                        Sankaku = 1
                        KakudaiKaisu = 0 '拡大をリセット
                        ToolStrip戻る.Enabled = True
                    Else
                        ToolStrip戻る.Enabled = True
                        If ptEnd.X <> -500000 Then
                            DrawRubberLine(ptStart, ptEnd)
                        End If
                        ptTakaku(TakakuCount - 1) = ptStart  '戻る白丸を表示させるためのもの
                        PX3 = Fix(WX * 10) / 10
                        PY3 = Fix(WY * 10) / 10

                        ' TakakuCount is the next free vertex slot, so at most 100 vertices
                        ' are kept. The next release goes to label 11, which shows the message
                        ' and resets the outline count.
                        If TakakuCount > 100 Then
                            GoTo 11
                        Else
                            ' Each accepted vertex goes into the next free slot. The ring is
                            ' closed only on the right release.
                            TakakuX(TakakuCount) = PX3
                            TakakuY(TakakuCount) = PY3
                            TakakuCount = TakakuCount + 1

                            ' The new edge is drawn at once in magenta, 80 units wide; it lasts
                            ' until the next repaint.
                            px(1) = Int(PX1)
                            px(2) = Int(PY1)
                            px(3) = Int(PX3)
                            px(4) = Int(PY3)

                            pen.Color = ColorTranslator.FromOle(RGB(255, 0, 255))

                            pen.Width = 80
                            gM.DrawLine(pen, px(1), px(2), px(3), px(4))
                            ' PX1 and PY1 take the unrounded release point, while TakakuX and
                            ' TakakuY keep the truncated one.
                            PX1 = WX
                            PY1 = WY

                            ptStart.X = (PX1 - Flame) * scaleFactor
                            ptStart.Y = (Flame1X - PY1) * scaleFactor
                            drawFlag = True
                            LabelＸ座標.Text = WX
                            LabelＹ座標.Text = WY

                            ptEnd.X = -500000
                            ptEnd.Y = -500000

                        End If
                    End If

                ElseIf WorkStyle = 32 Then
                    ' Each release while drawFlag is True adds one element and leaves drawFlag
                    ' True.
                    PointStyleSelect()
                    ' This tool ignores the release while drawFlag is False. Once set,
                    ' drawFlag stays True, so every later release adds another element.
                    If Not drawFlag Then
                    Else
                        ' The two end points lie at (747, 153) and (153, 747) from the release
                        ' point. HiutiNO sets the signs: 0 both positive, 1 y negative, 2 both
                        ' negative, 3 x negative. Any other HiutiNO keeps whatever PX1 to PY2
                        ' already held.
                        If HiutiNO = 0 Then
                            ' Example: HiutiNO 0 and a release at (1000, 1000) give ends (1747,
                            ' 1153) and (1153, 1747).
                            PX1 = WX + 747
                            PY1 = WY + 153
                            PX2 = WX + 153
                            PY2 = WY + 747
                        Else
                            If HiutiNO = 1 Then
                                PX1 = WX + 747
                                PY1 = WY - 153
                                PX2 = WX + 153
                                PY2 = WY - 747
                            Else
                                If HiutiNO = 2 Then
                                    PX1 = WX - 747
                                    PY1 = WY - 153
                                    PX2 = WX - 153
                                    PY2 = WY - 747
                                Else
                                    If HiutiNO = 3 Then
                                        PX1 = WX - 747
                                        PY1 = WY + 153
                                        PX2 = WX - 153
                                        PY2 = WY + 747
                                    End If
                                End If
                            End If
                        End If
                        If LineCount = 1000 Then
                            MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            LineCount = LineCount + 1
                            ' Type 12 rows put column 7 at 25 and HiutiSyurui in column 9.
                            ' Example: with OsetHiuti (10, -5), the ends above become (1757, 1148)
                            ' and (1163, 1742).
                            CadData(LineCount, 0) = 12
                            ' OsetHiuti shifts both ends by the same vector before they are
                            ' truncated to one decimal.
                            CadData(LineCount, 1) = Fix((PX1 + OsetHiuti(0)) * 10) / 10
                            CadData(LineCount, 2) = Fix((PY1 + OsetHiuti(1)) * 10) / 10
                            CadData(LineCount, 3) = Fix((PX2 + OsetHiuti(0)) * 10) / 10
                            CadData(LineCount, 4) = Fix((PY2 + OsetHiuti(1)) * 10) / 10
                            CadData(LineCount, 5) = 0
                            CadData(LineCount, 6) = 1
                            CadData(LineCount, 7) = 25
                            CadData(LineCount, 8) = Kaisu
                            CadData(LineCount, 9) = HiutiSyurui
                        End If
                        ' The prompt asks for the next corner; the tool stays active until a right
                        ' release.
                        ToolStripStatusLabel1.Text = "　角点を左クリック　終了する場合は、右クリックして「キャンセル」"
                        GamenSaihyoji()
                        HozonCHK = True
                        ToolStrip戻る.Enabled = True
                        戻るToolStripMenuItem.Enabled = True
                        drawFlag = True
                        LabelＸ座標.Text = WX
                        LabelＹ座標.Text = WY
                        ToolStrip1.Enabled = False
                    End If

                ElseIf WorkStyle = 35 Then '壁軸　壁仕様　弾性値データ
                    ' Tool 35 calls YukaKabeSutiNyuryoku on each release unless a spec is being
                    ' loaded.
                    If Not SiyoYomikomiChk Then
                        YukaKabeSutiNyuryoku()
                        ToolStrip戻る.Enabled = True
                        戻るToolStripMenuItem.Enabled = True
                    Else
                        壁仕様読込()
                    End If

                ElseIf WorkStyle = 36 Then

                ElseIf WorkStyle = 37 Then
                    ' Tool 37 takes two releases like the line tools.
                    PointStyleSelect()
                    If Not drawFlag Then
                        PX1 = WX
                        PY1 = WY

                        ptStart.X = (WX - Flame) * scaleFactor
                        ptStart.Y = (Flame1X - WY) * scaleFactor

                        drawFlag = True
                        LabelＸ座標.Text = WX
                        LabelＹ座標.Text = WY

                        ToolStrip1.Enabled = False
                        ptEnd.X = -500000
                        ptEnd.Y = -500000

                        ToolStripStatusLabel1.Text = "　終点を左クリック"

                    Else

                        ' The end point is kept unrounded for the exact equality tests below.
                        PX3 = WX
                        PY3 = WY

                        ' Only exactly vertical or exactly horizontal segments are accepted,
                        ' with no rounding. Any other end point leaves with drawFlag still
                        ' True, so the next release is taken as a new end point.
                        If PX1 = PX3 Then
                            ' Ends are ordered so index 1 holds the lower or left end.
                            aaaX(1) = PX1
                            ' Example: start (500, 2000) and end (500, 100) are stored as (500,
                            ' 100) and (500, 2000).
                            aaaX(2) = PX3
                            If PY1 <= PY3 Then
                                aaaY(1) = PY1
                                aaaY(2) = PY3

                            Else
                                aaaY(1) = PY3
                                aaaY(2) = PY1

                            End If
                        Else
                            If PY1 = PY3 Then
                                aaaY(1) = PY1
                                aaaY(2) = PY3
                                If PX1 <= PX3 Then
                                    aaaX(1) = PX1
                                    aaaX(2) = PX3
                                Else
                                    aaaX(1) = PX3
                                    aaaX(2) = PX1

                                End If
                            Else
                                Exit Sub
                            End If
                        End If

                        ' The cap check comes after the shape check, so a slanted segment never
                        ' reaches it.
                        If LineCount = 1000 Then
                            MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            LineCount = LineCount + 1
                            ' Type 74 rows store the ordered ends truncated to one decimal, with
                            ' reinforcement in column 27 and TareKosiBetu and TarekabeAtu in
                            ' columns 28 and 29.
                            CadData(LineCount, 0) = 74
                            CadData(LineCount, 1) = Fix((aaaX(1)) * 10) / 10
                            CadData(LineCount, 2) = Fix((aaaY(1)) * 10) / 10
                            CadData(LineCount, 3) = Fix((aaaX(2)) * 10) / 10
                            CadData(LineCount, 4) = Fix((aaaY(2)) * 10) / 10
                            CadData(LineCount, 5) = 0
                            CadData(LineCount, 8) = Kaisu
                            If zokuseihensyu.Radio柱補強.Checked = True Then
                                CadData(LineCount, 27) = 100
                            Else
                                CadData(LineCount, 27) = 0
                            End If
                            CadData(LineCount, 28) = TareKosiBetu
                            CadData(LineCount, 29) = TarekabeAtu
                        End If
                        ToolStripStatusLabel1.Text = "　始点を左クリック"
                        ToolStrip戻る.Enabled = True
                        戻るToolStripMenuItem.Enabled = True
                        HozonCHK = True
                        drawFlag = False
                        ToolStrip1.Enabled = True
                        ' TareKabeSeiri runs before the redraw on every axis-aligned segment,
                        ' including one refused by the cap.
                        TareKabeSeiri()
                        GamenSaihyoji()
                    End If

                ElseIf WorkStyle = 69 Then
                    '道路（１ｍ）

                ElseIf WorkStyle = 110 Then
                    '編集のみ
                    If (WorkSentakuSyile = 0 Or WorkSentakuSyile = 1 Or WorkSentakuSyile = 3 Or WorkSentakuSyile = 4) And IdoHukusyaChk = False Then
                        ' Tool 110 first closes an area drag over end points, then takes a base
                        ' point and a destination, and moves every matching row end by the vector
                        ' between them.
                        bDown = False
                        PX3 = WX
                        PY3 = WY

                        ' As above, this release closes the drag area. Only selected end
                        ' points, not whole rows, go into SankakuData.
                        If drawFlag Then
                            ' SankakuDataCount is cleared before EriaSerch; the code reads
                            ' SankakuData and the count after it returns.
                            SankakuDataCount = 0
                            EriaSerch()
                            HozonCHK = True
                            drawFlag = False
                            ToolStrip1.Enabled = True
                            If SankakuDataCount > 0 Then
                                IdoHukusyaChk = True
                                Cursor.Current = Cursors.Default
                                ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック"
                                ' Picked points are circled with a red pen 80 units wide.
                                pen.Color = ColorTranslator.FromOle(RGB(255, 0, 0))
                                pen.Width = 80
                                For I = 1 To SankakuDataCount
                                    px(1) = Val(SankakuData(I, 1))
                                    ' Each selected point is circled in red with a radius of
                                    ' 80 world units.
                                    px(2) = Val(SankakuData(I, 2))
                                    gM.DrawEllipse(pen, px(1) - 80, px(2) - 80, 160, 160)
                                Next I
                                ' The offset fields are emptied for the new selection.
                                Text属性移動Ｘ.Text = ""
                                Text属性移動Ｙ.Text = ""

                                If SankakuDataCount > 1 Then
                                    N = 0
                                    ' N counts selected points that differ from the first.
                                    ' When all coincide, for example three rows meeting at one
                                    ' corner, the selection collapses to one point, which
                                    ' enables absolute coordinate entry below.
                                    For I = 2 To SankakuDataCount
                                        If SankakuData(1, 1) = SankakuData(I, 1) And SankakuData(1, 2) = SankakuData(I, 2) Then
                                            GoTo 9
                                        End If
                                        N = N + 1
9:
                                    Next
                                    ' When no point differs from the first, the count drops to 1.
                                    ' The duplicates stay in SankakuData but are ignored by loops
                                    ' bounded by the count.
                                    If N = 0 Then
                                        SankakuDataCount = 1
                                    End If

                                End If

                                ' Absolute coordinates are offered only for a single point.
                                ' With several points, the fields are cleared and disabled and
                                ' only the X/Y offset applies.
                                If SankakuDataCount = 1 Then
                                    ' The absolute fields show the single point at one decimal, so
                                    ' they can be edited directly.
                                    Text属性移動座標Ｘ.Text = Format(Val(SankakuData(1, 1)), "0.0")
                                    Text属性移動座標Ｙ.Text = Format(Val(SankakuData(1, 2)), "0.0")
                                    Text属性移動座標Ｘ.Enabled = True
                                    Text属性移動座標Ｙ.Enabled = True
                                Else
                                    Text属性移動座標Ｘ.Text = ""
                                    Text属性移動座標Ｙ.Text = ""
                                    Text属性移動座標Ｘ.Enabled = False
                                    Text属性移動座標Ｙ.Enabled = False
                                End If

                                ' The wide layout, 210 by 103, makes room for the absolute fields
                                ' and moves the offset fields to the right.
                                Panel属性移動.Width = 210
                                Panel属性移動.Height = 103
                                LabelＸ方向.Left = 12
                                LabelＸ方向.Top = 30
                                LabelＹ方向.Left = 12
                                LabelＹ方向.Top = 53
                                Text属性移動Ｘ.Left = 126
                                Text属性移動Ｘ.Top = 27
                                Text属性移動Ｙ.Left = 126
                                Text属性移動Ｙ.Top = 50
                                Label97.Left = 182
                                Label97.Top = 30
                                Label98.Left = 182
                                Label98.Top = 53
                                Button属性移動設定.Left = 65
                                Button属性移動設定.Top = 73
                                Label座標.Visible = True
                                Labelオフセット.Visible = True
                                Text属性移動座標Ｘ.Visible = True
                                Text属性移動座標Ｙ.Visible = True
                                Panel属性移動.Visible = True
                            Else
                                ' With no points found, the tool stays in the area step and undo
                                ' is disabled.
                                IdoHukusyaChk = False
                                ToolStrip戻る.Enabled = False
                                戻るToolStripMenuItem.Enabled = False
                                If WorkSentakuSyile = 0 Then
                                    ToolStripStatusLabel1.Text = "　編集する頂点（端点）をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                                ElseIf WorkSentakuSyile = 1 Then
                                    ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                                ElseIf WorkSentakuSyile = 3 Or WorkSentakuSyile = 4 Or WorkSentakuSyile = 6 Then
                                    ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                                End If

                            End If
                        End If
                    Else
                        PointStyleSelect()
                        '四角形は通常の作図と同じ
                        If Not drawFlag Then
                            ' The base point stays unrounded; the vector is rounded only after the
                            ' destination is known.
                            PX1 = WX
                            PY1 = WY

                            ptStart.X = (WX - Flame) * scaleFactor
                            ptStart.Y = (Flame1X - WY) * scaleFactor

                            drawFlag = True
                            LabelＸ座標.Text = WX
                            LabelＹ座標.Text = WY

                            ToolStrip1.Enabled = False
                            ptEnd.X = -500000
                            ptEnd.Y = -500000

                            ' The prompt marks the destination step, which the right release
                            ' recognises by this exact text.
                            ToolStripStatusLabel1.Text = "　変更先を左クリック　取り消しは、右クリック"
                            Panel属性移動.Visible = False
                        Else
                            If ptEnd.X <> -500000 Then
                                DrawRubberLine(ptStart, ptEnd)
                            End If

                            ' The destination is taken unrounded; its difference from the base
                            ' point gives the vector.
                            PX3 = WX
                            PY3 = WY

                            ' WX and WY now hold the move vector, not a position.
                            WX = PX3 - PX1
                            WY = PY3 - PY1

                            '辺上指定中
                            If SankakuDataCount > 0 Then
                                ' The offset is rounded half up to one decimal: 12.34 gives
                                ' 12.3, 12.35 gives 12.4, and -12.35 gives -12.3 because
                                ' -123.5 + 0.5 floors to -123.
                                SankakuDataWX = Int(WX * 10 + 0.5) / 10
                                SankakuDataWY = Int(WY * 10 + 0.5) / 10
                                ' This runs before the loop, while every row still holds its
                                ' old coordinates.
                                TempCad保存()
                                ' Every row is compared with every selected point, so the work
                                ' grows with rows times points.
                                For I2 = 1 To LineCount
                                    ' N2 and N3 are reset for each row, so one row's flags never
                                    ' block another row.
                                    N2 = 0
                                    N3 = 0
                                    For I = 1 To SankakuDataCount
                                        If WorkSentakuSyile = 0 Then
                                            ' A row end matches a selected point when both of
                                            ' its coordinates lie within 1 unit of it,
                                            ' inclusive. The same tolerance is used in every
                                            ' branch below.
                                            If GaisyuTenChk = True Then
                                                '辺上指定で　処理
                                                If CadData(I2, 8) = Kaisu And CadData(I2, 0) = 300 And SankakuData(I, 1) - 1 <= Val(CadData(I2, 1)) And SankakuData(I, 1) + 1 >= Val(CadData(I2, 1)) And SankakuData(I, 2) - 1 <= Val(CadData(I2, 2)) And SankakuData(I, 2) + 1 >= Val(CadData(I2, 2)) Then
                                                    CadData(I2, 1) = Fix((CadData(I2, 1) + SankakuDataWX) * 10) / 10
                                                    CadData(I2, 2) = Fix((CadData(I2, 2) + SankakuDataWY) * 10) / 10
                                                Else
                                                    ' For outline rows of type 300, the end is tested
                                                    ' only when the start did not match, so at most one
                                                    ' end moves per selected point.
                                                    If CadData(I2, 8) = Kaisu And CadData(I2, 0) = 300 And SankakuData(I, 1) - 1 <= Val(CadData(I2, 3)) And SankakuData(I, 1) + 1 >= Val(CadData(I2, 3)) And SankakuData(I, 2) - 1 <= Val(CadData(I2, 4)) And SankakuData(I, 2) + 1 >= Val(CadData(I2, 4)) Then
                                                        CadData(I2, 3) = Fix((CadData(I2, 3) + SankakuDataWX) * 10) / 10
                                                        CadData(I2, 4) = Fix((CadData(I2, 4) + SankakuDataWY) * 10) / 10
                                                    End If
                                                End If
                                            Else '辺上でない場合
                                                ' SentakuZumiChk True means a whole triangle was
                                                ' picked; then only type 5 rows with column 7 equal
                                                ' to 5 move.
                                                If SentakuZumiChk = True Then
                                                    '中央指定で　処理
                                                    If CadData(I2, 8) = Kaisu And CadData(I2, 0) = 5 And CadData(I2, 7) = 5 Then
                                                        ' N2 and N3 record that this row's start or end has
                                                        ' already moved. A row end lying within 1 unit of
                                                        ' two selected points is then shifted once, not
                                                        ' twice. Both flags reset for each row.
                                                        If N2 = 0 And SankakuData(I, 1) - 1 <= Val(CadData(I2, 1)) And SankakuData(I, 1) + 1 >= Val(CadData(I2, 1)) And SankakuData(I, 2) - 1 <= Val(CadData(I2, 2)) And SankakuData(I, 2) + 1 >= Val(CadData(I2, 2)) Then
                                                            CadData(I2, 1) = Fix((CadData(I2, 1) + SankakuDataWX) * 10) / 10
                                                            CadData(I2, 2) = Fix((CadData(I2, 2) + SankakuDataWY) * 10) / 10
                                                            N2 = 1 'ON 処理済
                                                        End If
                                                        If N3 = 0 And SankakuData(I, 1) - 1 <= Val(CadData(I2, 3)) And SankakuData(I, 1) + 1 >= Val(CadData(I2, 3)) And SankakuData(I, 2) - 1 <= Val(CadData(I2, 4)) And SankakuData(I, 2) + 1 >= Val(CadData(I2, 4)) Then
                                                            CadData(I2, 3) = Fix((CadData(I2, 3) + SankakuDataWX) * 10) / 10
                                                            CadData(I2, 4) = Fix((CadData(I2, 4) + SankakuDataWY) * 10) / 10
                                                            N3 = 1 'ON 処理済

                                                        End If
                                                    End If

                                                Else
                                                    ' Without a picked triangle, type 5 rows, and type 1
                                                    ' lines while auxiliary lines are shown, move under
                                                    ' the same N2 and N3 guard but without the column 7
                                                    ' test.
                                                    If CadData(I2, 8) = Kaisu And (CadData(I2, 0) = 5 Or (補助線表示ToolStripMenuItem.Checked = True And CadData(I2, 0) = 1)) Then
                                                        '中央でなく頂点指定だけど　補助線添付させるため仕方なく処理
                                                        If N2 = 0 And SankakuData(I, 1) - 1 <= Val(CadData(I2, 1)) And SankakuData(I, 1) + 1 >= Val(CadData(I2, 1)) And SankakuData(I, 2) - 1 <= Val(CadData(I2, 2)) And SankakuData(I, 2) + 1 >= Val(CadData(I2, 2)) Then
                                                            CadData(I2, 1) = Fix((CadData(I2, 1) + SankakuDataWX) * 10) / 10
                                                            CadData(I2, 2) = Fix((CadData(I2, 2) + SankakuDataWY) * 10) / 10
                                                            N2 = 1 'ON 処理済
                                                        End If
                                                        If N3 = 0 And SankakuData(I, 1) - 1 <= Val(CadData(I2, 3)) And SankakuData(I, 1) + 1 >= Val(CadData(I2, 3)) And SankakuData(I, 2) - 1 <= Val(CadData(I2, 4)) And SankakuData(I, 2) + 1 >= Val(CadData(I2, 4)) Then
                                                            CadData(I2, 3) = Fix((CadData(I2, 3) + SankakuDataWX) * 10) / 10
                                                            CadData(I2, 4) = Fix((CadData(I2, 4) + SankakuDataWY) * 10) / 10
                                                            N3 = 1 'ON 処理済

                                                        End If
                                                    End If
                                                End If

                                            End If
                                        ElseIf WorkSentakuSyile = 1 Then
                                            ' Walls, and type 1 lines while auxiliary lines are
                                            ' shown, move at their start when it matches; the end
                                            ' is tested only when the start did not.
                                            If CadData(I2, 8) = Kaisu And (CadData(I2, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked = True And CadData(I2, 0) = 1)) And SankakuData(I, 1) - 1 <= Val(CadData(I2, 1)) And SankakuData(I, 1) + 1 >= Val(CadData(I2, 1)) And SankakuData(I, 2) - 1 <= Val(CadData(I2, 2)) And SankakuData(I, 2) + 1 >= Val(CadData(I2, 2)) Then
                                                CadData(I2, 1) = Fix((CadData(I2, 1) + SankakuDataWX) * 10) / 10
                                                CadData(I2, 2) = Fix((CadData(I2, 2) + SankakuDataWY) * 10) / 10
                                            Else
                                                If CadData(I2, 8) = Kaisu And (CadData(I2, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked = True And CadData(I2, 0) = 1)) And SankakuData(I, 1) - 1 <= Val(CadData(I2, 3)) And SankakuData(I, 1) + 1 >= Val(CadData(I2, 3)) And SankakuData(I, 2) - 1 <= Val(CadData(I2, 4)) And SankakuData(I, 2) + 1 >= Val(CadData(I2, 4)) Then
                                                    CadData(I2, 3) = Fix((CadData(I2, 3) + SankakuDataWX) * 10) / 10
                                                    CadData(I2, 4) = Fix((CadData(I2, 4) + SankakuDataWY) * 10) / 10
                                                End If
                                            End If
                                            ' This recomputation runs for every type 4 row, on any
                                            ' floor, once per selected point, whether or not an
                                            ' end moved.
                                            If CadData(I2, 0) = 4 Then
                                                ' The orientation code of a moved wall is recomputed
                                                ' with exact comparisons. It follows the same 1 to 4
                                                ' scheme as a newly drawn wall, including a tie
                                                ' counting as near horizontal.
                                                If CadData(I2, 2) = CadData(I2, 4) Then
                                                    CadData(I2, 12) = 1  '1・・ｙ=0と同じ直線
                                                Else
                                                    If CadData(I2, 1) = CadData(I2, 3) Then
                                                        CadData(I2, 12) = 2 '2・・ｘ=0と同じ直線
                                                    Else
                                                        If Math.Abs(CadData(I2, 1) - CadData(I2, 3)) >= Math.Abs(CadData(I2, 2) - CadData(I2, 4)) Then
                                                            CadData(I2, 12) = 3 '3・・水平に近い
                                                        Else
                                                            CadData(I2, 12) = 4 '4・・垂直に近い
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        ElseIf WorkSentakuSyile = 3 Or WorkSentakuSyile = 4 Then
                                            ' Kinds 3 and 4 move only type 1 lines, and only while
                                            ' auxiliary lines are shown.
                                            If CadData(I2, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked = True And CadData(I2, 0) = 1) And SankakuData(I, 1) - 1 <= Val(CadData(I2, 1)) And SankakuData(I, 1) + 1 >= Val(CadData(I2, 1)) And SankakuData(I, 2) - 1 <= Val(CadData(I2, 2)) And SankakuData(I, 2) + 1 >= Val(CadData(I2, 2)) Then
                                                CadData(I2, 1) = Fix((CadData(I2, 1) + SankakuDataWX) * 10) / 10
                                                CadData(I2, 2) = Fix((CadData(I2, 2) + SankakuDataWY) * 10) / 10
                                            Else
                                                If CadData(I2, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked = True And CadData(I2, 0) = 1) And SankakuData(I, 1) - 1 <= Val(CadData(I2, 3)) And SankakuData(I, 1) + 1 >= Val(CadData(I2, 3)) And SankakuData(I, 2) - 1 <= Val(CadData(I2, 4)) And SankakuData(I, 2) + 1 >= Val(CadData(I2, 4)) Then
                                                    CadData(I2, 3) = Fix((CadData(I2, 3) + SankakuDataWX) * 10) / 10
                                                    CadData(I2, 4) = Fix((CadData(I2, 4) + SankakuDataWY) * 10) / 10
                                                End If
                                            End If
                                        End If
                                    Next I
                                Next I2
                                ' Kind 0 clears SentakuZumiChk and KabeNumber after the move.
                                If WorkSentakuSyile = 0 Then
                                    SentakuZumiChk = False
                                    KabeNumber = 0
                                End If
                                ToolStrip戻る.Enabled = True
                                戻るToolStripMenuItem.Enabled = True
                                GamenSaihyoji()
                            End If
                            LabelＸ座標D.Text = "0"
                            LabelＹ座標D.Text = "0"
                            LabelＹ座標D.ForeColor = Color.Black

                            ' GaisyuTenChk is cleared after every point edit, so edge-point mode
                            ' lasts for one move only.
                            GaisyuTenChk = False
                            HozonCHK = True
                            drawFlag = False
                            ToolStrip1.Enabled = True
                            ' The selection is released and the tool returns to the area step with
                            ' the prompt for its kind.
                            IdoHukusyaChk = False
                            If WorkSentakuSyile = 0 Then
                                ToolStripStatusLabel1.Text = "　編集する頂点（端点）をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                            ElseIf WorkSentakuSyile = 1 Then
                                ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                            ElseIf WorkSentakuSyile = 3 Or WorkSentakuSyile = 4 Or WorkSentakuSyile = 6 Then
                                ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                            End If
                        End If
                    End If

                ElseIf WorkStyle = 111 Then
                    '計測
                    PointStyleSelect()
                    If Not drawFlag Then
                        ' The previous reading is cleared and the board redrawn when a new
                        ' measurement starts.
                        Label計測表示.Text = ""
                        GamenSaihyoji()
                        PX1 = WX
                        PY1 = WY

                        ptStart.X = (WX - Flame) * scaleFactor
                        ptStart.Y = (Flame1X - WY) * scaleFactor

                        drawFlag = True
                        LabelＸ座標.Text = WX
                        LabelＹ座標.Text = WY

                        ToolStrip1.Enabled = False
                        ptEnd.X = -500000
                        ptEnd.Y = -500000
                        ToolStripStatusLabel1.Text = "　計測終点を左クリック　　始点を取り消す場合は、右クリック"
                        ' The first point returns before the end-of-handler steps.
                        Exit Sub
                    Else

                        ' With Shift held, the end point snaps to the axis with the larger
                        ' span from the start, as in the draw tools.
                        If ShiftDownChk = True Then
                            ' Unlike tool 0, ShiftDownChk is not cleared here, so snapping stays
                            ' on for later measurements until a right release.
                            If Math.Abs(PX1 - WX) <= Math.Abs(PY1 - WY) Then
                                WX = PX1
                            Else
                                WY = PY1
                            End If
                        End If

                        If ptEnd.X <> -500000 Then
                            DrawRubberLine(ptStart, ptEnd)
                        End If

                        PX3 = WX
                        PY3 = WY
                        LabelＸ座標D.Text = "0"
                        LabelＹ座標D.Text = "0"
                        LabelＹ座標D.ForeColor = Color.Black
                        ' Axis-aligned distances are compared and truncated at one decimal;
                        ' otherwise the straight distance is truncated. Example: (0,0) to
                        ' (300,400) shows 500.0. The # format drops a leading zero, so 0.5
                        ' shows as .5.
                        If Fix(PY1 * 10) / 10 = Fix(PY3 * 10) / 10 Then
                            ' Example: (100.06, 50) and (300.02, 50.04) both give y 50.0, so the
                            ' horizontal branch shows |Fix(-1999.6)|/10 = 199.9.
                            Label計測表示.Text = Format(Math.Abs(Fix((PX1 - PX3) * 10) / 10), "###,###.0")
                        Else
                            If Fix(PX1 * 10) / 10 = Fix(PX3 * 10) / 10 Then
                                Label計測表示.Text = Format(Math.Abs(Fix((PY1 - PY3) * 10) / 10), "###,###.0")
                            Else
                                dx = PX1 - PX3
                                dy = PY1 - PY3
                                ' The group separator applies to large values: 12345.67 shows as
                                ' 12,345.6.
                                Label計測表示.Text = Format(Fix(Math.Sqrt(dx ^ 2 + dy ^ 2) * 10) / 10, "###,###.0")
                            End If

                        End If
                        ' The measured segment and circles of radius 50 units at both ends are
                        ' drawn in red over the board.
                        pen.Color = ColorTranslator.FromOle(RGB(255, 0, 0))
                        pen.Width = 20
                        px(1) = Val(PX1)
                        px(2) = Val(PY1)
                        px(3) = Val(PX3)
                        px(4) = Val(PY3)

                        gM.DrawLine(pen, px(1), px(2), px(3), px(4))
                        gM.DrawEllipse(pen, px(1) - 50, px(2) - 50, 100, 100)
                        gM.DrawEllipse(pen, px(3) - 50, px(4) - 50, 100, 100)
                        ToolStripStatusLabel1.Text = "　計測始点を左クリック"

                        HozonCHK = True
                        ' The tool returns to the start step; the drawing stays until the next
                        ' repaint.
                        drawFlag = False
                        ToolStrip1.Enabled = True
                    End If

                ElseIf WorkStyle = 112 Then
                    ' Tool 112 edits attributes of walls picked by area; in spec-loading mode, a
                    ' release reads a spec instead.
                    If Not SiyoYomikomiChk Then
                        ' The release that ends the drag clears any single selection before
                        ' EriaSerch. More than 50 rows are refused and the selection is
                        ' dropped.
                        If IdoHukusyaChk = False Then
                            If ptEnd.X <> -500000 Then
                                DrawRubberLine(ptStart, ptEnd)
                            End If

                            bDown = False
                            PX3 = WX
                            PY3 = WY

                            If drawFlag Then
                                ' Any single selection is cleared before the area search.
                                TansenSentakuKaijo()
                                EriaSerch()
                                HozonCHK = True
                                drawFlag = False
                                LabelＸ座標D.Text = "0"
                                LabelＹ座標D.Text = "0"
                                ToolStrip1.Enabled = True
                                If ItijiDataCount > 0 Then
                                    If ItijiDataCount > 50 Then
                                        drawFlag = False
                                        ToolStrip1.Enabled = True
                                        ToolStripStatusLabel1.Text = "　編集する壁をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                                        MessageBox.Show("選択した壁が５０を超えましたので、処理できません。" & vbCr & vbCr & "再度、操作して下さい。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        ItijiDataCount = 0
                                        TansenSentakuKaijo()
                                        GamenSaihyoji()
                                        Exit Sub
                                    End If
                                    ToolStripStatusLabel1.Text = "　編集する壁をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                                    GamenSaihyoji()
                                    ' IdoHukusyaChk True marks the selection as held before 属性編集2
                                    ' opens.
                                    IdoHukusyaChk = True
                                    Call 属性編集2()
                                Else
                                    ToolStrip戻る.Enabled = False
                                    戻るToolStripMenuItem.Enabled = False
                                    ToolStripStatusLabel1.Text = "　編集する壁をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                                End If

                            End If
                        End If
                    Else
                        Call 壁仕様読込()
                    End If

                ElseIf WorkStyle = 301 Then
                    ' DoEvents lets the queued redraw run first so it does not paint over the
                    ' marker drawn next.
                    GamenSaihyoji()
                    Application.DoEvents()
                    PointStyleSelect()
                    ' The release point goes into the offset text boxes in world units.
                    Text属性移動Ｘ.Text = WX
                    Text属性移動Ｙ.Text = WY
                    pen.Color = ColorTranslator.FromOle(RGB(0, 0, 255))
                    pen.Width = 80
                    px(1) = Val(WX)
                    px(2) = Val(WY)
                    ' A blue circle of radius 80 marks the point.
                    gM.DrawEllipse(pen, px(1) - 80, px(2) - 80, 160, 160)
                End If

            Case Windows.Forms.MouseButtons.Right

                ' The right button converts the point the same way as the left, but runs no zoom
                ' step and no PointStyleSelect.
                WX = e.X
                WY = e.Y

                WX = WX / scaleFactor

                WY = WY / scaleFactor

                '変換して取得
                WX = WX + Flame
                WY = Flame1X - WY

                ' Without a pending start, the right release ends the DXF move mode and
                ' re-enables the menus and tools. With one, only that start is dropped.
                If DXF_IdoChk = True Then
                    If Not drawFlag Then
                        ファイルToolStripMenuItem.Enabled = True
                        ' The history menu is re-enabled only when KOJIFOLDACount is above 0.
                        If KOJIFOLDACount > 0 Then
                            読込履歴ToolStripMenuItem.Enabled = True
                        End If
                        編集ToolStripMenuItem.Enabled = True
                        表示ToolStripMenuItem.Enabled = True
                        環境設定ToolStripMenuItem.Enabled = True
                        GroupBox1.Enabled = True
                        GroupBox2.Enabled = True
                        ToolStrip新規作成.Enabled = True
                        ToolStrip開く.Enabled = True
                        ToolStrip保存.Enabled = True
                        ToolStrip概要.Enabled = True
                        DXF_IdoChk = False
                        ' The status texts are restored from Word1 and Word2.
                        ToolStripStatusLabel1.Text = "　" & Word1
                        ToolStripStatusLabel2.Text = Word2
                    Else
                        ' Only the pending start is dropped; DXF_IdoChk stays True.
                        drawFlag = False
                        ToolStrip1.Enabled = True
                        ToolStripStatusLabel1.Text = "　始点を左クリック　　***終了の場合は、右クリック***"
                        GamenSaihyoji()
                    End If

                    Exit Select
                End If

                ' Kind 2 ignores right releases.
                If WorkSentakuSyile = 2 Then
                    '処理なし

                ElseIf WorkSentakuSyile = 5 Then
                    If WorkStyle = 21 Or WorkStyle = 22 Then
11:
                        ' Label 11 is also reached from the tool 31 left release when the vertex
                        ' list is full. It drops the pending point, redraws, sets TakakuCount to 0
                        ' and zeroes vertex slots 0 to 20.
                        MessageBox.Show("今の作業区域は、既に入力済みです。" & vbCr & vbCr &
                            "そのＤＡＴＡを、削除してから、入力作業をしてください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        drawFlag = False
                        ToolStrip1.Enabled = True
                        GamenSaihyoji()
                        TakakuCount = 0
                        For I = 0 To 20
                            TakakuX(I) = 0
                            TakakuY(I) = 0
                        Next
                    End If

                ElseIf WorkStyle = 0 Or WorkStyle = 3 Or WorkStyle = 7 Or WorkStyle = 300 Or WorkStyle = 111 Or
                       (WorkStyle > 7 And WorkStyle < 18) Or WorkStyle = 20 Or WorkStyle = 25 Or WorkStyle = 26 Or
                       WorkStyle = 27 Or WorkStyle = 28 Or WorkStyle = 29 Or WorkStyle = 30 Or WorkStyle = 34 Or
                       (WorkStyle > 37 And WorkStyle < 69) Then

                    ' With a start pending, a right release only drops it; rows written earlier
                    ' stay.
                    If drawFlag = True Then
                        LabelＸ座標D.Text = 0
                        LabelＹ座標D.ForeColor = Color.Black
                        LabelＹ座標D.Text = 0

                        If ptEnd.X <> -500000 Then
                            DrawRubberLine(ptStart, ptEnd)
                        End If

                        drawFlag = False
                        ToolStrip1.Enabled = True
                        ' The prompt returns to the start step of the current tool.
                        If WorkStyle = 3 Or WorkStyle = 300 Then
                            ToolStripStatusLabel1.Text = "　四角の始点を左クリック"
                        Else
                            If WorkStyle = 7 Then
                                ' Sankaku 1 means the first triangle edge was placed; its vertices
                                ' are cleared so the next left release starts a new triangle.
                                If Sankaku = 1 Then
                                    Sankaku = 0
                                    SankakuX(0) = 0
                                    SankakuY(0) = 0
                                    SankakuX(1) = 0
                                    SankakuY(1) = 0
                                    SankakuX(3) = 0
                                    SankakuY(3) = 0
                                End If
                                ToolStripStatusLabel1.Text = "　三角の始点を左クリック"
                                GamenSaihyoji()
                            Else
                                If WorkStyle = 111 Then
                                    ToolStripStatusLabel1.Text = "　計測始点を左クリック"
                                Else
                                    ToolStripStatusLabel1.Text = "　始点を左クリック"
                                    Panel属性移動.Visible = False
                                End If
                            End If
                        End If
                    Else
                        ' With nothing pending, a right release in tool 47 closes the
                        ' attribute form if it is open and leaves before the Shift reset
                        ' below.
                        If WorkStyle = 47 Then
                            If ZokuseiHensyuFormChk = True Then
                                ZokuseiHensyuFormChk = False
                                zokuseihensyu.Close()
                                GamenSaihyoji()
                                Exit Sub
                            End If
                        End If
                    End If
                    ' Shift snapping is dropped on every right release in this group, whether
                    ' or not a start is pending.
                    ShiftDownChk = False
                    Label水平垂直.Visible = False

                ElseIf WorkStyle = 1 Then
                    ' A tool 1 right release clears the pending state and the delta labels.
                    drawFlag = False
                    ToolStrip1.Enabled = True
                    LabelＸ座標D.Text = 0
                    LabelＹ座標D.ForeColor = Color.Black
                    LabelＹ座標D.Text = 0
                    ' A pending single delete is taken back by appending the held rows in
                    ' ItijiData to CadData again.
                    If TansenSakujoChk Then '　単線削除ONの場合

                        If WorkSentakuSyile = 1 Then
                            ' A wall restored alone gets KabeBairituHyoji3 with KabeNumber 1
                            ' before it is appended; ItijiData row 1 is zeroed as it is copied.
                            If ItijiData(1, 0) = 4 Then
                                KabeNumber = 1
                                KabeBairituHyoji3()
                            End If
                            LineCount = LineCount + 1
                            For N = 0 To 29
                                CadData(LineCount, N) = ItijiData(1, N)
                                ItijiData(1, N) = 0
                            Next
                        Else
                            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then


                                ' A restored four-edge floor gets a new Kaku4Count so its rows
                                ' stay one group with a tag of their own.
                                If ItijiDataCount = 4 Then
                                    Kaku4Count = Kaku4Count + 1
                                    ' The corners come from the stored edges: row 1 is the
                                    ' vertical side at PX1 from PY1 to PY3, and row 2 the side at
                                    ' PX3. So wxx1, wyy1, wyy2 and wxx2 hold the rectangle's
                                    ' original corners.
                                    For I2 = 1 To 4
                                        If I2 = 1 Then
                                            wxx1 = ItijiData(I2, 1)
                                            wyy1 = ItijiData(I2, 2)
                                            wyy2 = ItijiData(I2, 4)
                                        Else
                                            If I2 = 2 Then
                                                wxx2 = ItijiData(I2, 3)
                                            End If
                                        End If
                                        ItijiData(I2, 9) = Kaku4Count
                                        For N2 = 0 To 29

                                            CadData(LineCount + I2, N2) = ItijiData(I2, N2)
                                        Next
                                    Next I2
                                    ' The four rows are appended after the current last row.
                                    LineCount = LineCount + 4
                                ElseIf ItijiDataCount = 3 Then
                                    Kaku3Count = Kaku3Count + 1
                                    ' The triangle's name and display flag come from row 1,
                                    ' columns 5 and 14, and SankakuPaint1 runs before the rows are
                                    ' appended.
                                    Situmei = ItijiData(1, 5)
                                    SitumeiHyoji = ItijiData(1, 14)
                                    SankakuPaint1()
                                    For I2 = 1 To 3
                                        ItijiData(I2, 9) = Kaku3Count
                                        For N2 = 0 To 29
                                            CadData(LineCount + I2, N2) = ItijiData(I2, N2)
                                        Next
                                    Next I2
                                    LineCount = LineCount + 3
                                Else
                                    ' A single held row is appended as it is, keeping its tag.
                                    If ItijiDataCount = 1 Then
                                        For N2 = 0 To 29
                                            CadData(LineCount + 1, N2) = ItijiData(1, N2)
                                        Next
                                        LineCount = LineCount + 1
                                    End If
                                End If
                            Else
                                If WorkSentakuSyile = 4 Then
                                    ' Beam kind 4 restores one row from ItijiData row 1.
                                    LineCount = LineCount + 1
                                    For N = 0 To 29
                                        CadData(LineCount, N) = ItijiData(1, N)
                                        ItijiData(1, N) = 0
                                    Next
                                End If
                            End If
                        End If
                        ' All ItijiData rows 0 to 1000 are zeroed afterwards, so the same rows
                        ' cannot be restored twice.
                        For I2 = 0 To 1000
                            For N2 = 0 To 29
                                ItijiData(I2, N2) = 0
                            Next
                        Next
                        '単線削除ON　終了
                        TansenSakujoChk = False
                    Else
                        ' With no pending delete, checking the select radio leaves the delete
                        ' tool.
                        RadioButton選択.Checked = True
                    End If
                    GamenSaihyoji()

                ElseIf WorkStyle = 2 Then
                    drawFlag = False
                    ToolStrip1.Enabled = True
                    ' EriaSerchChk means an area delete is pending; its rows are appended back
                    ' from ItijiData.
                    If EriaSerchChk Then
                        ' Held rows are appended in their stored order. Walls get
                        ' KabeBairituHyoji3 first, and each ItijiData row is zeroed as it is
                        ' copied.
                        For I2 = 1 To ItijiDataCount
                            If ItijiData(I2, 0) = 4 Then
                                KabeNumber = I2
                                KabeBairituHyoji3()
                            End If
                            For N2 = 0 To 29
                                CadData(LineCount + I2, N2) = ItijiData(I2, N2)
                                ItijiData(I2, N2) = 0
                            Next
                        Next I2
                        EriaSerchChk = False
                        ' LineCount is raised after the loop, matching the rows written at
                        ' LineCount+I2.
                        LineCount = LineCount + ItijiDataCount

                    Else
                        ' With no pending area delete, undo is disabled and the select tool is
                        ' chosen.
                        ToolStrip戻る.Enabled = False
                        戻るToolStripMenuItem.Enabled = False
                        RadioButton選択.Checked = True
                    End If
                    GamenSaihyoji()

                ElseIf WorkStyle = 4 Or WorkStyle = 5 Then
                    ' ReHukusyaChk means a copy has been placed. A right release first drops
                    ' the pending destination; a second one clears the selection and ends the
                    ' copy.
                    If ReHukusyaChk Then
                        If drawFlag Then
                            LabelＸ座標D.Text = "0"
                            LabelＹ座標D.Text = "0"
                            drawFlag = False
                            ToolStrip1.Enabled = True
                            ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック"
                            ' The group boxes and toolbar stay disabled until the next base point,
                            ' so the copy series goes on from the base-point step.
                            GroupBox1.Enabled = False
                            GroupBox2.Enabled = False
                            ToolStrip1.Enabled = False
                            If ptEnd.X <> -500000 Then
                                DrawRubberLine(ptStart, ptEnd)
                            End If
                        Else
                            If Not drawFlag Then
                                ' Only rows 1 to ItijiDataCount are zeroed, and then the count
                                ' itself.
                                For I = 1 To ItijiDataCount
                                    For II = 0 To 29
                                        ItijiData(I, II) = 0
                                    Next
                                Next
                                ItijiDataCount = 0
                                IdoHukusyaChk = False
                                GroupBox1.Enabled = True
                                GroupBox2.Enabled = True
                                ToolStrip1.Enabled = True
                                ReHukusyaChk = False
                                If WorkSentakuSyile = 0 Then
                                    ToolStripStatusLabel1.Text = "　床を左クリック"
                                ElseIf WorkSentakuSyile = 6 Then
                                    ToolStripStatusLabel1.Text = "　小屋裏物置を左クリック"
                                ElseIf WorkSentakuSyile = 10 Then
                                    ToolStripStatusLabel1.Text = "　バルコニー等を左クリック"
                                Else
                                    ToolStripStatusLabel1.Text = "　複写する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                                End If
                                GamenSaihyoji()

                                ' The cursor is restored once the copy series ends.
                                main_bord.Cursor = Cursors.Default
                            End If
                        End If
                    Else
                        LabelＸ座標D.Text = "0"
                        LabelＹ座標D.Text = "0"
                        ' The status bar text doubles as the step state for this tool. A right
                        ' release branches on the exact strings set by the left-release code,
                        ' including the leading full-width space, so rewording any of those
                        ' messages changes which branch runs here.
                        If ToolStripStatusLabel1.Text = "　移動先を左クリック　取り消しは、右クリック" Then
                            ' The move-destination step clears drawFlag before ToriyameIdoCopy;
                            ' the copy-destination step uses ToriyameIdoCopy2 instead.
                            drawFlag = False
                            ToriyameIdoCopy()
                        Else
                            If ToolStripStatusLabel1.Text = "　複写先を左クリック　取り消しは、右クリック" Then
                                drawFlag = False
                                ToriyameIdoCopy2()
                            Else
                                If ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック" Then
                                    ' In the base-point step, ToriyameIdoCopy runs without
                                    ' changing drawFlag.
                                    ToriyameIdoCopy()
                                End If
                            End If
                        End If
                    End If

                    ' The offset panel closes on any right release in tools 4 and 5.
                    Panel属性移動.Visible = False

                ElseIf WorkStyle = 6 Then
                    ' A tool 6 right release only closes the attribute form, if it is open.
                    If ZokuseiHensyuFormChk = True Then
                        ZokuseiHensyuFormChk = False
                        zokuseihensyu.Close()
                        GamenSaihyoji()
                    End If

                ElseIf WorkStyle = 18 Then
                    ' Cancels the picked line if one is pending; otherwise closes the offset
                    ' form and returns to the select tool.
                    If drawFlag = True Then
                        If ptEnd.X <> -500000 Then
                            DrawRubberLine(ptStart, ptEnd)
                        End If

                        drawFlag = False
                        GamenSaihyoji()
                    Else
                        ' OffSetBordHyoji runs when no line is pending.
                        OffSetBordHyoji()
                    End If

                ElseIf WorkStyle = 31 Then
                    ' As with the left release, nothing happens once the floor has an outline.
                    If GaisyuChk(Kaisu) = True Then
                        Exit Sub
                    End If
                    ' If the last vertex lies within SakuzuGosa of the first, inclusive, it is
                    ' replaced by the first and dropped from the count. Otherwise the first
                    ' vertex is appended as a closing point. Either way TakakuX(TakakuCount)
                    ' equals TakakuX(1), so edges 1 to TakakuCount-1 close the ring.
                    If TakakuX(TakakuCount - 1) >= TakakuX(1) - SakuzuGosa And
                       TakakuX(TakakuCount - 1) <= TakakuX(1) + SakuzuGosa And
                       TakakuY(TakakuCount - 1) >= TakakuY(1) - SakuzuGosa And
                       TakakuY(TakakuCount - 1) <= TakakuY(1) + SakuzuGosa Then
                        TakakuX(TakakuCount - 1) = TakakuX(1)
                        TakakuY(TakakuCount - 1) = TakakuY(1)
                        TakakuCount = TakakuCount - 1
                    Else
                        TakakuX(TakakuCount) = TakakuX(1)
                        TakakuY(TakakuCount) = TakakuY(1)
                    End If
                    SEKISEK = 0
                    For N2 = 1 To TakakuCount - 1
                        ' This is the trapezoid form of the shoelace sum, scaled by 1/1000000.
                        ' Example: square (0,0), (1000,0), (1000,1000), (0,1000) closing at
                        ' (0,0). Only the second edge contributes, (1000+1000)*(1000-0) =
                        ' 2000000, so the sum is 2; halved below it gives 1.00.
                        SEKISEK = SEKISEK + (TakakuX(N2 + 1) + TakakuX(N2)) * (TakakuY(N2 + 1) - TakakuY(N2)) / 1000000
                    Next
                    ' The absolute value makes the result independent of click direction. It
                    ' is truncated, not rounded, to hundredths, so 1.239 shows as 1.23.
                    SEKISEK = Fix(Math.Abs(SEKISEK) * 100 / 2) / 100
                    ' GaisyuChk marks this floor as having an outline only when at least two
                    ' edges exist. It blocks a second outline on the same floor at the checks
                    ' above.
                    If WorkSentakuSyile = 0 Then
                        ' More than two used slots means at least two edges were entered.
                        If TakakuCount > 2 Then
                            GaisyuChk(Kaisu) = True
                        End If
                    Else
                        YukaGoseiCount = YukaGoseiCount + 1
                    End If
                    YukaGoseiCount = YukaGoseiCount + 1
                    For N2 = 1 To TakakuCount - 1
                        ' The cap can stop the outline part way. Label 12 still saves state,
                        ' runs DataSeiri and clears the vertex lists.
                        If LineCount = 1000 Then
                            ' MsgBox style 48 shows the exclamation icon with an OK button only.
                            MsgBox("ＤＡＴＡが、許容値に達しています。", 48, "作図不能")
                            GoTo 12
                        End If
                        LineCount = LineCount + 1
                        If WorkSentakuSyile = 0 Then
                            ' Outline rows are type 300, with ends truncated to one decimal and
                            ' columns 6 and 7 at 2 and 28.
                            CadData(LineCount, 0) = 300
                            CadData(LineCount, 1) = Fix(TakakuX(N2) * 10) / 10
                            CadData(LineCount, 2) = Fix(TakakuY(N2) * 10) / 10
                            CadData(LineCount, 3) = Fix(TakakuX(N2 + 1) * 10) / 10
                            CadData(LineCount, 4) = Fix(TakakuY(N2 + 1) * 10) / 10
                            CadData(LineCount, 6) = 2
                            CadData(LineCount, 7) = 28
                            CadData(LineCount, 8) = Kaisu
                        End If
                    Next N2
12:
                    ' Label 12 runs after a complete outline and after a cap stop alike.
                    HozonCHK = True
                    drawFlag = False
                    ToolStrip1.Enabled = True
                    DataSeiri()
                    GamenSaihyoji()
                    ' TakakuCount and vertex slots 0 to 100 are cleared, so the next outline
                    ' starts empty.
                    TakakuCount = 0
                    For I = 0 To 100
                        TakakuX(I) = 0
                        TakakuY(I) = 0
                    Next
                    ' Outline entry ends here, whether the outline was stored in full or cut
                    ' short.
                    TakakuNyurokuChk = False '外周ラインデータ　入力チェック中

                ElseIf WorkStyle = 32 Then

                ElseIf WorkStyle = 35 Then
                    ' With a point pending, a right release opens the attribute form rather
                    ' than only cancelling.
                    If drawFlag Then
                        ' drawFlag is cleared before the form is shown.
                        drawFlag = False
                        zokuseihensyu.Show()
                    Else
                        If ZokuseiHensyuFormChk Then
                            ZokuseiHensyuFormChk = False
                            zokuseihensyu.Close()
                            GamenSaihyoji()
                        End If
                    End If

                ElseIf WorkStyle = 110 Then
                    ' As for tools 4 and 5, the step is read from the status bar text. These
                    ' strings must stay identical to the ones written in the left-release
                    ' branch for tool 110.
                    If ToolStripStatusLabel1.Text = "　編集する頂点（端点）をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）" Then
                        ' In the area step, kind 0 clears SentakuZumiChk and runs YukaSentaku at
                        ' the release point.
                        If WorkSentakuSyile = 0 Then
                            Module1.SentakuZumiChk = False
                            YukaSentaku()
                        End If
                    Else
                        If ReHukusyaChk Then
                            If drawFlag Then
                                If ptEnd.X <> -500000 Then
                                    DrawRubberLine(ptStart, ptEnd)
                                End If

                                drawFlag = False
                                ToolStrip1.Enabled = True
                                ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック"
                            Else
                                If Not drawFlag Then

                                    ' The selection is dropped and the select tool chosen, with a
                                    ' wait cursor during the radio change.
                                    SankakuDataCount = 0
                                    IdoHukusyaChk = False
                                    ToolStrip戻る.Enabled = False
                                    戻るToolStripMenuItem.Enabled = False
                                    main_bord.Cursor = Cursors.WaitCursor
                                    RadioButton選択.Checked = True
                                    main_bord.Cursor = Cursors.Default
                                End If
                            End If
                        Else
                            ' In the destination step, the pending base point is dropped and the
                            ' tool returns to the area step.
                            If ToolStripStatusLabel1.Text = "　変更先を左クリック　取り消しは、右クリック" Then
                                drawFlag = False
                                ToolStrip1.Enabled = True
                                If WorkSentakuSyile = 0 Then
                                    ToolStripStatusLabel1.Text = "　編集する頂点（端点）をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                                Else
                                    ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                                End If
                                SankakuDataCount = 0
                                IdoHukusyaChk = False
                                ToolStrip戻る.Enabled = False
                                戻るToolStripMenuItem.Enabled = False
                                GamenSaihyoji()
                                main_bord.Cursor = Cursors.Default
                            Else
                                ' In the base-point step, the selection is dropped and the prompt
                                ' returns to the area step.
                                If ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック" Then
                                    If WorkSentakuSyile = 0 Then
                                        ToolStripStatusLabel1.Text = "　編集する頂点（端点）をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                                    Else
                                        ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                                    End If
                                    SankakuDataCount = 0
                                    IdoHukusyaChk = False
                                    ToolStrip戻る.Enabled = False
                                    戻るToolStripMenuItem.Enabled = False
                                    GamenSaihyoji()
                                    main_bord.Cursor = Cursors.Default
                                End If
                            End If
                        End If
                        Panel属性移動.Visible = False
                    End If

                ElseIf WorkStyle = 112 Then
                    ' A tool 112 right release closes the attribute form if it is open.
                    If ZokuseiHensyuFormChk = True Then
                        ZokuseiHensyuFormChk = False
                        zokuseihensyu.Close()
                        GamenSaihyoji()
                    End If
                End If
        End Select
        ' Branches that leave through Exit Sub never reach this, so focus is not reset and
        ' KohTenSerch does not run for them.
        main_bord.Focus()
        ' KohTenSerch runs after every release that reaches this point while PointStyle is 2.
        If PointStyle = 2 Then
            KohTenSerch()
        End If
        ' The pen is disposed on the normal path before returning.
        pen.Dispose()
        Exit Sub

L44:
        ' Only this tool pair is restored after an error. drawFlag and the toolbar are reset
        ' so the next release starts over.
        If WorkSentakuSyile = 5 And (WorkStyle = 21 Or WorkStyle = 22) Then
            ' drawFlag is cleared, the toolbar enabled and the board redrawn, so the next release
            ' starts a fresh step.
            drawFlag = False
            ToolStrip1.Enabled = True
            GamenSaihyoji()
        End If
        ' The pen is disposed on the error path as well.
        pen.Dispose()
    End Sub
End Class
