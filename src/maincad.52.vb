' Runs a chain of plausibility checks over the drawn rows in CadData and warns the user with
' message boxes, without changing the drawing data. It first builds a bounding box from the
' per-floor extents in MaxWidthX1/X2/Y1/Y2, widens it by 3000 on every side and reports the first
' row found outside it. It then checks rows against a display range, taken from the boundary
' segments in KyokaiData or from the square ±HyojiZahyo. Finally it scans room-name rows for names
' that do not fit their floor. Before the range warnings it ticks the matching guide-line menu
' items and redraws via GamenSaihyoji, so the lines are visible behind the message.
Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' Each check stops at the first offending row and shows at most one message, so a drawing with
    ''' several problems can raise several message boxes in turn. It reads the shared form state
    ''' (LineCount, CadData, Kaidate, MaxWidth*, KyokaiData, HyojiZahyo) and writes only the menu
    ''' check states.
    ''' </summary>
    Private Sub TatemonogaiDataChk()     ' 平屋等で、「建物外周より３ｍ以上の位置に、壁等が、入力されていないかの確認 add 2015/09/24
        ' SearchPos encodes the direction: 10 left, 20 right, 30 below, 40 above, and 12/13/22/23
        ' for the lower-left, upper-left, lower-right and upper-right corners. VBY1 holds the
        ' floor number from column 8 of the row found by the current scan.
        Dim SearchPos, VBY1 As Object
        Dim I As Integer
        Dim KabeiMsg As String = ""
        Dim SearchType As String = ""

        ' KaidateXY holds the merged outline as min X, max X, min Y, max Y, in that order.
        Dim KaidateXY(3) As Object
        Dim X1 As Single = 0
        Dim X2 As Single = 0
        Dim Y1 As Single = 0
        ' X1 to Y2 start at 0 and are only filled in the boundary-data branch below.
        Dim Y2 As Single = 0

        ' There is nothing to check when LineCount is zero. Every loop below runs 0 To LineCount,
        ' so LineCount serves as the last row index.
        If LineCount = 0 Then Exit Sub

        ' 各階の外周ラインを求める
        If MaxWidthX1(1) = 0 Or MaxWidthX2(1) = 0 Or MaxWidthY1(1) = 0 Or MaxWidthY2(1) = 0 Then Exit Sub

        ' Kaidate selects how many floors are merged: 0 uses floor 1 only, 1 merges floors 1 and
        ' 2, and 2 merges floors 1 to 3. Merging keeps the smaller X1/Y1 and the larger X2/Y2, so
        ' the box encloses every included floor.
        If Kaidate = 0 Then
            KaidateXY(0) = MaxWidthX1(1)
            KaidateXY(1) = MaxWidthX2(1)
            KaidateXY(2) = MaxWidthY1(1)
            KaidateXY(3) = MaxWidthY2(1)
        ElseIf Kaidate = 1 Then
            If MaxWidthX1(1) < MaxWidthX1(2) Then
                KaidateXY(0) = MaxWidthX1(1)
            Else
                KaidateXY(0) = MaxWidthX1(2)
            End If

            If MaxWidthX2(1) > MaxWidthX2(2) Then
                KaidateXY(1) = MaxWidthX2(1)
            Else
                KaidateXY(1) = MaxWidthX2(2)
            End If

            If MaxWidthY1(1) < MaxWidthY1(2) Then
                KaidateXY(2) = MaxWidthY1(1)
            Else
                KaidateXY(2) = MaxWidthY1(2)
            End If

            If MaxWidthY2(1) > MaxWidthY2(2) Then
                KaidateXY(3) = MaxWidthY2(1)
            Else
                KaidateXY(3) = MaxWidthY2(2)
            End If

        ElseIf Kaidate = 2 Then
            If MaxWidthX1(1) < MaxWidthX1(2) Then
                KaidateXY(0) = MaxWidthX1(1)
            Else
                KaidateXY(0) = MaxWidthX1(2)
            End If

            ' Floor 3 is folded in after the first two. For example, X1 values 500, 800 and 300
            ' give 500 after the pair and then 300.
            If KaidateXY(0) > MaxWidthX1(3) Then
                KaidateXY(0) = MaxWidthX1(3)
            End If

            If MaxWidthX2(1) > MaxWidthX2(2) Then
                KaidateXY(1) = MaxWidthX2(1)
            Else
                KaidateXY(1) = MaxWidthX2(2)
            End If

            If KaidateXY(1) < MaxWidthX2(3) Then
                KaidateXY(1) = MaxWidthX2(3)
            End If

            If MaxWidthY1(1) < MaxWidthY1(2) Then
                KaidateXY(2) = MaxWidthY1(1)
            Else
                KaidateXY(2) = MaxWidthY1(2)
            End If

            If KaidateXY(2) > MaxWidthY1(3) Then
                KaidateXY(2) = MaxWidthY1(3)
            End If

            If MaxWidthY2(1) > MaxWidthY2(2) Then
                KaidateXY(3) = MaxWidthY2(1)
            Else
                KaidateXY(3) = MaxWidthY2(2)
            End If

            If KaidateXY(3) < MaxWidthY2(3) Then
                KaidateXY(3) = MaxWidthY2(3)
            End If

        End If

        ' Widens the outline by 3000 on every side, the 3 m margin named in the warnings. For
        ' example, X 1000..9000 becomes -2000..12000.
        KaidateXY(0) = KaidateXY(0) - 3000
        KaidateXY(1) = KaidateXY(1) + 3000
        KaidateXY(2) = KaidateXY(2) - 3000
        KaidateXY(3) = KaidateXY(3) + 3000

        ' Only the first out-of-range row is examined further, so one direction and one floor are
        ' reported at most.
        For I = 0 To LineCount

            ' Rows of type 2, 21, 5 or 51 are skipped here. The later room-name checks treat types
            ' 2 and 5 as rows carrying a name in column 5.
            If CadData(I, 0) = 2 Or CadData(I, 0) = 21 Or CadData(I, 0) = 5 Or CadData(I, 0) = 51 Then
            Else
                ' Column 8 is the row's floor. It is captured before the tests, so it still holds
                ' this row's floor when the loop exits.
                VBY1 = CadData(I, 8)

                ' Columns 1 and 3 are the X values of the two endpoints, and columns 2 and 4 the Y
                ' values. A row is flagged if either endpoint lies past the widened box. The sides
                ' are tried left, right, below, then above, so a row past both left and below is
                ' handled by the left branch.
                If CadData(I, 1) < KaidateXY(0) Or CadData(I, 3) < KaidateXY(0) Then
                    SearchPos = 10
                    ' Adding the 3000 back recovers the unwidened outline edge. A corner code is
                    ' therefore chosen when the other coordinate is merely outside the outline,
                    ' not necessarily outside the widened box. For example, with min Y 1000
                    ' widened to -2000, an endpoint at Y=500 gives 12 (lower-left).
                    If CadData(I, 2) < KaidateXY(2) + 3000 Or CadData(I, 4) < KaidateXY(2) + 3000 Then
                        SearchPos = 12
                    ElseIf CadData(I, 2) > KaidateXY(3) - 3000 Or CadData(I, 4) > KaidateXY(3) - 3000 Then
                        SearchPos = 13
                    End If
                    Exit For
                ElseIf CadData(I, 1) > KaidateXY(1) Or CadData(I, 3) > KaidateXY(1) Then
                    SearchPos = 20
                    If CadData(I, 2) < KaidateXY(2) + 3000 Or CadData(I, 4) < KaidateXY(2) + 3000 Then
                        SearchPos = 22
                    ElseIf CadData(I, 2) > KaidateXY(3) - 3000 Or CadData(I, 4) > KaidateXY(3) - 3000 Then
                        SearchPos = 23
                    End If
                    Exit For
                ElseIf CadData(I, 2) < KaidateXY(2) Or CadData(I, 4) < KaidateXY(2) Then
                    ' The below and above branches reuse the corner codes 12/22 and 13/23, so a
                    ' corner maps to the same message whichever side matched first.
                    SearchPos = 30
                    If CadData(I, 1) < KaidateXY(0) + 3000 Or CadData(I, 3) < KaidateXY(0) + 3000 Then
                        SearchPos = 12
                    ElseIf CadData(I, 1) > KaidateXY(1) - 3000 Or CadData(I, 3) > KaidateXY(1) - 3000 Then
                        SearchPos = 22
                    End If
                    Exit For
                ElseIf CadData(I, 2) > KaidateXY(3) Or CadData(I, 4) > KaidateXY(3) Then
                    SearchPos = 40
                    If CadData(I, 1) < KaidateXY(0) + 3000 Or CadData(I, 3) < KaidateXY(0) + 3000 Then
                        SearchPos = 13
                    ElseIf CadData(I, 1) > KaidateXY(1) - 3000 Or CadData(I, 3) > KaidateXY(1) - 3000 Then
                        SearchPos = 23
                    End If
                    Exit For
                End If
            End If
        Next
        If I <= LineCount Then
            ' Messages exist only for floors 1 to 3. Any other floor value shows nothing and falls
            ' through to the display-range check.
            If VBY1 = 1 Then
                If SearchPos = 10 Then
                    KabeiMsg = "１階で、建物外周より左方向に、"
                ElseIf SearchPos = 12 Then
                    KabeiMsg = "１階で、建物外周より左下方向に、"
                ElseIf SearchPos = 13 Then
                    KabeiMsg = "１階で、建物外周より左上方向に、"
                ElseIf SearchPos = 20 Then
                    KabeiMsg = "１階で、建物外周より右方向に、"
                ElseIf SearchPos = 22 Then
                    KabeiMsg = "１階で、建物外周より右下方向に、"
                ElseIf SearchPos = 23 Then
                    KabeiMsg = "１階で、建物外周より右上方向に、"
                ElseIf SearchPos = 30 Then
                    KabeiMsg = "１階で、建物外周より下方向に、"
                ElseIf SearchPos = 40 Then
                    KabeiMsg = "１階で、建物外周より上方向に、"
                Else
                    ' Any SearchPos other than the eight codes skips the menu change and the
                    ' message and goes straight to the display-range check.
                    GoTo HyojiZahyoChk
                End If

                ' Ticks the 3 m outline guide and redraws before the message, so the user can see
                ' the line the wall crossed. The redraw happens only when the state actually
                ' changed.
                If Not 建物外周３ｍ線表示ToolStripMenuItem.Checked Then
                    建物外周３ｍ線表示ToolStripMenuItem.Checked = True
                    GamenSaihyoji()
                End If

                ' MessageBox.Show is modal, so the later checks wait until the user closes this
                ' warning.
                MessageBox.Show(KabeiMsg & vbCr & "３ｍ以上離れて、壁等が存在しています。" & vbCr & vbCr & "不適切な入力では、ないでしょうか？", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)


            ElseIf VBY1 = 2 Then
                If SearchPos = 10 Then
                    KabeiMsg = "２階で、建物外周より左方向に、"
                ElseIf SearchPos = 12 Then
                    KabeiMsg = "２階で、建物外周より左下方向に、"
                ElseIf SearchPos = 13 Then
                    KabeiMsg = "２階で、建物外周より左上方向に、"
                ElseIf SearchPos = 20 Then
                    KabeiMsg = "２階で、建物外周より右方向に、"
                ElseIf SearchPos = 22 Then
                    KabeiMsg = "２階で、建物外周より右下方向に、"
                ElseIf SearchPos = 23 Then
                    KabeiMsg = "２階で、建物外周より右上方向に、"
                ElseIf SearchPos = 30 Then
                    KabeiMsg = "２階で、建物外周より下方向に、"
                ElseIf SearchPos = 40 Then
                    KabeiMsg = "２階で、建物外周より上方向に、"
                Else
                    GoTo HyojiZahyoChk
                End If

                If Not 建物外周３ｍ線表示ToolStripMenuItem.Checked Then
                    建物外周３ｍ線表示ToolStripMenuItem.Checked = True
                    GamenSaihyoji()
                End If

                MessageBox.Show(KabeiMsg & vbCr & "３ｍ以上離れて、壁等が存在しています。" & vbCr & vbCr & "不適切な入力では、ないでしょうか？", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ElseIf VBY1 = 3 Then
                If SearchPos = 10 Then
                    KabeiMsg = "３階で、建物外周より左方向に、"
                ElseIf SearchPos = 12 Then
                    KabeiMsg = "３階で、建物外周より左下方向に、"
                ElseIf SearchPos = 13 Then
                    KabeiMsg = "３階で、建物外周より左上方向に、"
                ElseIf SearchPos = 20 Then
                    KabeiMsg = "３階で、建物外周より右方向に、"
                ElseIf SearchPos = 22 Then
                    KabeiMsg = "３階で、建物外周より右下方向に、"
                ElseIf SearchPos = 23 Then
                    KabeiMsg = "３階で、建物外周より右上方向に、"
                ElseIf SearchPos = 30 Then
                    KabeiMsg = "３階で、建物外周より下方向に、"
                ElseIf SearchPos = 40 Then
                    KabeiMsg = "３階で、建物外周より上方向に、"
                Else
                    GoTo HyojiZahyoChk
                End If

                If Not 建物外周３ｍ線表示ToolStripMenuItem.Checked Then
                    建物外周３ｍ線表示ToolStripMenuItem.Checked = True
                    GamenSaihyoji()
                End If

                MessageBox.Show(KabeiMsg & vbCr & "３ｍ以上離れて、壁等が存在しています。" & vbCr & vbCr & "不適切な入力では、ないでしょうか？", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End If
        End If

' This point is reached by falling through or by GoTo, so the display-range check runs whether or
' not the outline check warned.
HyojiZahyoChk:
        ' 敷地座標範囲線を考慮した、表示座標範囲線外の床壁有無チェック対応 Add 2016/12/08
        If KyokaiData(1, 0) = 1000 Then
            For I = 1 To 4
                ' Row 1 seeds the range from its own two endpoints, and later rows only widen it.
                ' Despite the names, X1 and Y1 end as maxima and X2 and Y2 as minima. For example,
                ' endpoints (0,0)-(20000,0) give X1=20000 and X2=0.
                If I = 1 Then
                    X1 = Val(KyokaiData(1, 1))
                    X2 = Val(KyokaiData(1, 1))
                    Y1 = Val(KyokaiData(1, 2))
                    Y2 = Val(KyokaiData(1, 2))
                    If X1 < Val(KyokaiData(1, 3)) Then
                        X1 = Val(KyokaiData(1, 3))
                    End If
                    If X2 > Val(KyokaiData(1, 3)) Then
                        X2 = Val(KyokaiData(1, 3))
                    End If
                    If Y1 < Val(KyokaiData(1, 4)) Then
                        Y1 = Val(KyokaiData(1, 4))
                    End If
                    If Y2 > Val(KyokaiData(1, 4)) Then
                        Y2 = Val(KyokaiData(1, 4))
                    End If
                Else
                    If X1 < Val(KyokaiData(I, 1)) Then
                        X1 = Val(KyokaiData(I, 1))
                    End If
                    If X2 > Val(KyokaiData(I, 1)) Then
                        X2 = Val(KyokaiData(I, 1))
                    End If
                    If X1 < Val(KyokaiData(I, 3)) Then
                        X1 = Val(KyokaiData(I, 3))
                    End If
                    If X2 > Val(KyokaiData(I, 3)) Then
                        X2 = Val(KyokaiData(I, 3))
                    End If
                    If Y1 < Val(KyokaiData(I, 2)) Then
                        Y1 = Val(KyokaiData(I, 2))
                    End If
                    If Y2 > Val(KyokaiData(I, 2)) Then
                        Y2 = Val(KyokaiData(I, 2))
                    End If
                    If Y1 < Val(KyokaiData(I, 4)) Then
                        Y1 = Val(KyokaiData(I, 4))
                    End If
                    If Y2 > Val(KyokaiData(I, 4)) Then
                        Y2 = Val(KyokaiData(I, 4))
                    End If
                End If
            Next

            For I = 0 To LineCount
                ' A row is out of range if any coordinate falls outside [X2, X1] or [Y2, Y1]. The
                ' empty branches all mean "found"; only the Else, where every coordinate is
                ' inside, continues the scan. Unlike the outline check, no row types are skipped
                ' here.
                If Val(CadData(I, 1)) > X1 Or Val(CadData(I, 1)) < X2 Then
                ElseIf Val(CadData(I, 3)) > X1 Or Val(CadData(I, 3)) < X2 Then
                ElseIf Val(CadData(I, 2)) > Y1 Or Val(CadData(I, 2)) < Y2 Then
                ElseIf Val(CadData(I, 4)) > Y1 Or Val(CadData(I, 4)) < Y2 Then
                Else
                    Continue For
                End If

                Exit For

            Next

        Else

            For I = 0 To LineCount
                ' Without boundary data, the range is the square centred on the origin with
                ' half-width HyojiZahyo. For example, with 50000 an endpoint at X=-60000 is
                ' flagged.
                If Math.Abs(CadData(I, 1)) > HyojiZahyo _
                    Or Math.Abs(CadData(I, 2)) > HyojiZahyo _
                    Or Math.Abs(CadData(I, 3)) > HyojiZahyo _
                    Or Math.Abs(CadData(I, 4)) > HyojiZahyo Then

                    Exit For
                End If

            Next

        End If
        If I <= LineCount Then
            I = 0
            If 表示座標範囲線表示ToolStripMenuItem.Checked = False Then
                表示座標範囲線表示ToolStripMenuItem.Checked = True
                I = 1
            End If
            If 建物外周３ｍ線表示ToolStripMenuItem.Checked = False Then
                建物外周３ｍ線表示ToolStripMenuItem.Checked = True
                I = 1
            End If
            If I = 1 Then
                GamenSaihyoji()
            End If

            MessageBox.Show("表示座標範囲線より外部に床・壁等が存在しています。" _
                            & vbCr & vbCr & "不適切な入力では、ないでしょうか？" _
                            & vbCr & vbCr & "「編集」「表示座標範囲線外削除」で削除が、可能です。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End If





        ' １階２階に、「Bal」、「OH」が入っていたら警告 点検済み add 2015/11/05
        For I = 0 To LineCount

            ' SearchType is reset for every row, so a name from an earlier row cannot match a
            ' later row that has no name.
            SearchType = ""
            ' Val returns 0 for text that does not start with a number, so only non-numeric names
            ' in column 5 of type 2 and 5 rows are compared. For example, "Bal" passes while
            ' "2Bal" leaves SearchType empty.
            If (CadData(I, 0) = 2 Or CadData(I, 0) = 5) And (Val(CadData(I, 5)) = 0) Then
                SearchType = CadData(I, 5)
            End If

            ' Kaidate + 1 is the top floor (Kaidate 0 means one storey). A balcony name is
            ' therefore flagged only on the top floor, where it would sit on the roof.
            If (CadData(I, 0) = 2 Or CadData(I, 0) = 5) And (SearchType = "Bal") And (CadData(I, 8) = Kaidate + 1) Then
                VBY1 = CadData(I, 8)
                Exit For
            End If
        Next


        ' Only the first matching top-floor balcony is reported; further matches are not listed.
        If I <= LineCount Then
            If VBY1 = 1 Then
                MessageBox.Show("１階に、「Bal」が存在しています。" &
                                vbCr & vbCr & "これは、１階屋根の位置に、バルコニーが存在することになるので、不適切な入力です。" &
                                vbCr & vbCr &
                                "操作説明書「バルコニーと小屋裏物置面積」を参照後、削除するか、室名を変更してください。" _
                                , "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ElseIf VBY1 = 2 Then
                MessageBox.Show("２階に、「Bal」が存在しています。" &
                                vbCr & vbCr & "これは、２階屋根の位置に、バルコニーが存在することになるので、不適切な入力です。" &
                                vbCr & vbCr &
                                "操作説明書「バルコニーと小屋裏物置面積」を参照後、削除するか、室名を変更してください。" _
                                , "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ElseIf VBY1 = 3 Then
                MessageBox.Show("３階に、「Bal」が存在しています。" &
                                vbCr & vbCr & "これは、３階屋根の位置に、バルコニーが存在することになるので、不適切な入力です。" &
                                vbCr & vbCr &
                                "操作説明書「バルコニーと小屋裏物置面積」を参照後、削除するか、室名を変更してください。" _
                                , "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If


        ' Same scan as the balcony check, this time for overhang names on the top floor.
        For I = 0 To LineCount

            SearchType = ""

            ' The name comparison is exact and case-sensitive, which is why each accepted
            ' half-width and full-width spelling of OH is listed separately below.
            If (CadData(I, 0) = 2 Or CadData(I, 0) = 5) And (Val(CadData(I, 5)) = 0) Then
                SearchType = CadData(I, 5)
            End If

            ' OH Align Conversion Change add 2019/04/03
            If (CadData(I, 0) = 2 Or CadData(I, 0) = 5) _
                And (SearchType = "OH" Or SearchType = "oh" Or SearchType = "Oh" _
                    Or SearchType = "ＯＨ" Or SearchType = "ｏｈ" Or SearchType = "Ｏｈ") _
                And (CadData(I, 8) = Kaidate + 1) Then
                VBY1 = CadData(I, 8)
                Exit For
            End If
        Next


        If I <= LineCount Then
            If VBY1 = 1 Then
                MessageBox.Show("１階に、「OH」が存在しています。" &
                                vbCr & vbCr & "これは、１階屋根の位置に、オーバーハングが存在することになるので、不適切な入力です。" &
                                vbCr & vbCr &
                                "削除するか、室名を変更してください。" _
                                , "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ElseIf VBY1 = 2 Then
                MessageBox.Show("２階に、「OH」が存在しています。" &
                                vbCr & vbCr & "これは、２階屋根の位置に、オーバーハングが存在することになるので、不適切な入力です。" &
                                vbCr & vbCr &
                                "削除するか、室名を変更してください。" _
                                , "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ElseIf VBY1 = 3 Then
                MessageBox.Show("３階に、「OH」が存在しています。" &
                                vbCr & vbCr & "これは、３階屋根の位置に、オーバーハングが存在することになるので、不適切な入力です。" &
                                vbCr & vbCr &
                                "削除するか、室名を変更してください。" _
                                , "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

        ' ポーチが2階、3階にあったら、NGとする
        For I = 0 To LineCount

            SearchType = ""

            If (CadData(I, 0) = 2 Or CadData(I, 0) = 5) And (Val(CadData(I, 5)) = 0) Then
                SearchType = CadData(I, 5)
            End If

            ' Porch names in either katakana width are flagged on any floor above 1, whatever
            ' number of floors Kaidate gives.
            If (CadData(I, 0) = 2 Or CadData(I, 0) = 5) _
                And (SearchType = "ポーチ" Or SearchType = "ﾎﾟｰﾁ") _
                And (CadData(I, 8) > 1) Then
                VBY1 = CadData(I, 8)
                Exit For
            End If
        Next

        'チェックは、不要とした。誰も、確認をしないと思ったから add 2022/12/31(Sat) ↓
        If I <= LineCount Then
            ' VBY1 cannot be 1 here because the scan requires a floor above 1, so this branch
            ' stays empty.
            If VBY1 = 1 Then

            ElseIf VBY1 = 2 Then
                MessageBox.Show("２階に、「ポーチ」が存在しています。" & vbCr & vbCr &
                                "これは、２階の位置に、ポーチが存在することになるので、不適切な入力です。" & vbCr & vbCr &
                                "削除するか、室名を変更してください。" _
                                , "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ElseIf VBY1 = 3 Then

                MessageBox.Show("３階に、「ポーチ」が存在しています。" & vbCr & vbCr &
                                "これは、３階の位置に、ポーチが存在することになるので、不適切な入力です。" & vbCr & vbCr &
                                "削除するか、室名を変更してください。" _
                                , "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
        '↑

        For I = 0 To LineCount

            SearchType = ""

            If (CadData(I, 0) = 2 Or CadData(I, 0) = 5) And (Val(CadData(I, 5)) = 0) Then
                SearchType = CadData(I, 5)
            End If

            ' A void (吹抜) name is flagged only on floor 1, independent of Kaidate. Any other floor
            ' passes silently.
            If (CadData(I, 0) = 2 Or CadData(I, 0) = 5) _
                And (SearchType = "吹抜") _
                And (CadData(I, 8) = 1) Then
                VBY1 = CadData(I, 8)
                Exit For
            End If
        Next

        If I <= LineCount Then
            If VBY1 = 1 Then
                MessageBox.Show("１階に、「吹抜」が存在しています。" & vbCr & vbCr & _
                                "これは、１階に吹抜が存在することになるので、不適切な入力です。" & vbCr & vbCr & _
                                "削除するか、室名を変更してください。" _
                                , "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

    End Sub

End Class
