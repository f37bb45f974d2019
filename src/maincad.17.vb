' Snaps the shared working coordinates WX and WY in place to the nearest point of a grid built
' from GRID, with the subdivision picked by GridBunkatu. Each coordinate is first truncated toward
' zero onto a base grid line with Fix. Its distance from that line then chooses the snap point.
' For negative coordinates the offset is subtracted instead of added, so they mirror positive
' ones. X and Y are handled by identical, independent rules, and code that reads WX and WY after
' GridTen sees the snapped point.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Values of GridBunkatu other than 2, 3, 4 and 6 fall through every branch and leave WX and WY
    ''' unchanged.
    ''' </summary>
    Private Sub GridTen()

        ' Mode 2 rounds to the nearest multiple of GRID, and an exact half goes toward zero; with
        ' GRID = 10, 14 and 15 become 10, 16 becomes 20, and -16 becomes -20.
        If GridBunkatu = 2 Then

            'グリッド補正 半分１０
            Dim GridTenHan As Single = GRID
            '半分
            '座標Xが
            If Math.Abs(WX - (Fix(WX / GridTenHan) * GridTenHan)) <= GridTenHan / 2 Then
                WX = Fix(WX / GridTenHan) * GridTenHan
            ElseIf Math.Abs(WX - (Fix(WX / GridTenHan) * GridTenHan)) > GridTenHan / 2 Then
                ' Fix truncates toward zero, so for a negative coordinate the next grid line
                ' outward is one step lower, hence the -1.
                If WX < 0 Then
                    WX = (Fix(WX / GridTenHan) - 1) * GridTenHan
                Else
                    WX = (Fix(WX / GridTenHan) + 1) * GridTenHan
                End If
            Else
                ' Reached only when neither comparison holds, as with a NaN coordinate; Exit Sub
                ' then leaves WY unsnapped as well.
                Console.Beep()
                Exit Sub
            End If

            '座標Yが
            If Math.Abs(WY - (Fix(WY / GridTenHan) * GridTenHan)) <= GridTenHan / 2 Then
                ' Y is snapped by the same rule as X, independently of it.
                WY = Fix(WY / GridTenHan) * GridTenHan
            ElseIf Math.Abs(WY - (Fix(WY / GridTenHan) * GridTenHan)) > GridTenHan / 2 Then
                If WY < 0 Then
                    WY = (Fix(WY / GridTenHan) - 1) * GridTenHan
                Else
                    WY = (Fix(WY / GridTenHan) + 1) * GridTenHan
                End If
            Else
                Console.Beep()
            End If


        ElseIf GridBunkatu = 3 Then

            '３分の１
            '座標Xが
            If Math.Abs(WX - ((Fix(WX / (GRID * 2)) * GRID) * 2)) <= GRID / 3 Then
                ' Mode 3 uses a base period of 2*GRID cut into thirds at 0, 2*GRID/3, 4*GRID/3 and
                ' 2*GRID; the thresholds GRID/3, GRID and 5*GRID/3 are the midpoints between those
                ' points.
                WX = (Fix(WX / (GRID * 2)) * GRID) * 2
            ElseIf Math.Abs(WX - ((Fix(WX / (GRID * 2)) * GRID) * 2)) <= GRID Then
                If WX < 0 Then
                    ' The offset is rounded to one decimal by Fix(x*10 + 0.5)/10; with GRID = 10,
                    ' 2*GRID/3 becomes 6.7, so WX = 7 snaps to 6.7, and WX = -7 (base 0) snaps to
                    ' -6.7.
                    WX = ((Fix(WX / (GRID * 2)) * GRID) * 2) - (Fix((((GRID * 2) * 10) / 3 + 0.5)) / 10)
                Else
                    WX = ((Fix(WX / (GRID * 2)) * GRID) * 2) + (Fix((((GRID * 2) * 10) / 3 + 0.5)) / 10)
                End If
            ElseIf Math.Abs(WX - ((Fix(WX / (GRID * 2)) * GRID) * 2)) <= (GRID * 5) / 3 Then
                If WX < 0 Then
                    ' With GRID = 10, 4*GRID/3 rounds to 13.3, so WX = 12 (distance above 10 and
                    ' within 16.67) snaps to 13.3.
                    WX = ((Fix(WX / (GRID * 2)) * GRID) * 2) - (Fix((((GRID * 4) * 10) / 3 + 0.5)) / 10)
                Else
                    WX = ((Fix(WX / (GRID * 2)) * GRID) * 2) + (Fix((((GRID * 4) * 10) / 3 + 0.5)) / 10)
                End If
            ElseIf Math.Abs(WX - ((Fix(WX / (GRID * 2)) * GRID) * 2)) > (GRID * 5) / 3 Then
                If WX < 0 Then
                    ' Beyond 5*GRID/3 the coordinate moves out to the next multiple of 2*GRID;
                    ' with GRID = 10, WX = 18 becomes 20.
                    WX = ((Fix(WX / (GRID * 2)) - 1) * GRID) * 2
                Else
                    WX = ((Fix(WX / (GRID * 2)) + 1) * GRID) * 2
                End If
            Else
                Console.Beep()
                Exit Sub
            End If

            '座標Yが
            If Math.Abs(WY - ((Fix(WY / (GRID * 2)) * GRID) * 2)) <= GRID / 3 Then
                ' Y repeats the mode-3 thirds-of-2*GRID rule.
                WY = (Fix(WY / (GRID * 2)) * GRID) * 2
            ElseIf Math.Abs(WY - ((Fix(WY / (GRID * 2)) * GRID) * 2)) <= GRID Then
                If WY < 0 Then
                    WY = ((Fix(WY / (GRID * 2)) * GRID) * 2) - (Fix((((GRID * 2) * 10) / 3 + 0.5)) / 10)
                Else
                    WY = ((Fix(WY / (GRID * 2)) * GRID) * 2) + (Fix((((GRID * 2) * 10) / 3 + 0.5)) / 10)
                End If
            ElseIf Math.Abs(WY - ((Fix(WY / (GRID * 2)) * GRID) * 2)) <= (GRID * 5) / 3 Then
                If WY < 0 Then
                    WY = ((Fix(WY / (GRID * 2)) * GRID) * 2) - (Fix((((GRID * 4) * 10) / 3 + 0.5)) / 10)
                Else
                    WY = ((Fix(WY / (GRID * 2)) * GRID) * 2) + (Fix((((GRID * 4) * 10) / 3 + 0.5)) / 10)
                End If
            ElseIf Math.Abs(WY - ((Fix(WY / (GRID * 2)) * GRID) * 2)) > (GRID * 5) / 3 Then
                If WY < 0 Then
                    WY = ((Fix(WY / (GRID * 2)) - 1) * GRID) * 2
                Else
                    WY = ((Fix(WY / (GRID * 2)) + 1) * GRID) * 2
                End If
            Else
                Console.Beep()
            End If


        ElseIf GridBunkatu = 4 Then

            '４分の１
            '座標Xが
            If Math.Abs(WX - (Fix(WX / GRID) * GRID)) <= GRID / 4 Then
                ' Mode 4 snaps to half steps of GRID, with thresholds GRID/4 and 3*GRID/4; with
                ' GRID = 10, WX = 22 stays at 20, 23 becomes 25, and 28 becomes 30.
                WX = Fix(WX / GRID) * GRID
            ElseIf Math.Abs(WX - (Fix(WX / GRID) * GRID)) <= (GRID * 3) / 4 Then
                If WX < 0 Then
                    ' GRID/2 is rounded to one decimal the same way as the mode-3 offsets, so an
                    ' odd-tenth GRID gives a rounded midpoint.
                    WX = (Fix(WX / GRID) * GRID) - (Fix((((GRID * 10) / 2) + 0.5)) / 10)
                Else
                    WX = (Fix(WX / GRID) * GRID) + (Fix((((GRID * 10) / 2) + 0.5)) / 10)
                End If
            ElseIf Math.Abs(WX - (Fix(WX / GRID) * GRID)) > (GRID * 3) / 4 Then
                If WX < 0 Then
                    WX = ((Fix(WX / GRID) - 1) * GRID)
                Else
                    WX = ((Fix(WX / GRID) + 1) * GRID)
                End If
            Else
                Console.Beep()
                Exit Sub
            End If

            '座標Yが
            If Math.Abs(WY - (Fix(WY / GRID) * GRID)) <= GRID / 4 Then
                ' Y repeats the mode-4 half-step rule.
                WY = Fix(WY / GRID) * GRID
            ElseIf Math.Abs(WY - (Fix(WY / GRID) * GRID)) <= (GRID * 3) / 4 Then
                If WY < 0 Then
                    WY = (Fix(WY / GRID) * GRID) - (Fix((((GRID * 10) / 2) + 0.5)) / 10)
                Else
                    WY = (Fix(WY / GRID) * GRID) + (Fix((((GRID * 10) / 2) + 0.5)) / 10)
                End If
            ElseIf Math.Abs(WY - (Fix(WY / GRID) * GRID)) > (GRID * 3) / 4 Then
                If WY < 0 Then
                    WY = ((Fix(WY / GRID) - 1) * GRID)
                Else
                    WY = ((Fix(WY / GRID) + 1) * GRID)
                End If
            Else
                Console.Beep()
            End If

        ElseIf GridBunkatu = 6 Then

            '６分の１
            '座標Xが
            If Math.Abs(WX - (Fix(WX / GRID) * GRID)) <= GRID / 6 Then
                ' Mode 6 snaps to thirds of GRID, with thresholds GRID/6, GRID/2 and 5*GRID/6;
                ' with GRID = 10, WX = 11 stays at 10, 14 becomes 13.3, and 17 becomes 16.7.
                WX = Fix(WX / GRID) * GRID
            ElseIf Math.Abs(WX - (Fix(WX / GRID) * GRID)) <= GRID / 2 Then
                If WX < 0 Then
                    ' The offset is GRID/3 rounded to one decimal, so the snapped point is 10 +
                    ' 3.3 rather than an exact third when GRID = 10.
                    WX = (Fix(WX / GRID) * GRID) - (Fix((((GRID) * 10) / 3 + 0.5)) / 10)
                Else
                    WX = (Fix(WX / GRID) * GRID) + (Fix((((GRID) * 10) / 3 + 0.5)) / 10)
                End If
            ElseIf Math.Abs(WX - (Fix(WX / GRID) * GRID)) <= (GRID * 5) / 6 Then
                If WX < 0 Then
                    ' The second third, 2*GRID/3, rounds to 6.7 for GRID = 10.
                    WX = (Fix(WX / GRID) * GRID) - (Fix((((GRID * 10) * 2) / 3 + 0.5)) / 10)
                Else
                    WX = (Fix(WX / GRID) * GRID) + (Fix((((GRID * 10) * 2) / 3 + 0.5)) / 10)
                End If
            ElseIf Math.Abs(WX - (Fix(WX / GRID) * GRID)) > (GRID * 5) / 6 Then
                If WX < 0 Then
                    WX = ((Fix(WX / GRID) - 1) * GRID)
                Else
                    WX = ((Fix(WX / GRID) + 1) * GRID)
                End If
            Else
                Console.Beep()
                Exit Sub
            End If

            '座標Yが
            If Math.Abs(WY - (Fix(WY / GRID) * GRID)) <= GRID / 6 Then
                ' Y repeats the mode-6 thirds-of-GRID rule.
                WY = Fix(WY / GRID) * GRID
            ElseIf Math.Abs(WY - (Fix(WY / GRID) * GRID)) <= GRID / 2 Then
                If WY < 0 Then
                    WY = (Fix(WY / GRID) * GRID) - (Fix((((GRID) * 10) / 3 + 0.5)) / 10)
                Else
                    WY = (Fix(WY / GRID) * GRID) + (Fix((((GRID) * 10) / 3 + 0.5)) / 10)
                End If
            ElseIf Math.Abs(WY - (Fix(WY / GRID) * GRID)) <= (GRID * 5) / 6 Then
                If WY < 0 Then
                    WY = (Fix(WY / GRID) * GRID) - (Fix((((GRID * 10) * 2) / 3 + 0.5)) / 10)
                Else
                    WY = (Fix(WY / GRID) * GRID) + (Fix((((GRID * 10) * 2) / 3 + 0.5)) / 10)
                End If
            ElseIf Math.Abs(WY - (Fix(WY / GRID) * GRID)) > (GRID * 5) / 6 Then
                If WY < 0 Then
                    WY = ((Fix(WY / GRID) - 1) * GRID)
                Else
                    WY = ((Fix(WY / GRID) + 1) * GRID)
                End If
            Else
                ' Nothing follows the Y snap, so this branch needs no Exit Sub.
                Console.Beep()
            End If

        End If

    End Sub
End Class
