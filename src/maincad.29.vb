' Finds the points where pairs of straight segments cross and appends each crossing to KotenData.
' The segments come from one of three tables, chosen by Kaisu. Each table row holds one segment as
' x1, y1, x2, y2 in columns 1 to 4, with rows counted from 1. Every unordered pair of rows is
' solved as two infinite lines by Cramer's rule, and the result is truncated to one decimal. A
' point is kept only if it lies strictly inside both segments' coordinate ranges, and the three
' branches run the same steps on different tables.
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' KotenCount is not reset here, so found points are added after any entries already in
    ''' KotenData; a caller wanting a fresh list has to clear the count first.
    ''' </summary>
    Private Sub KohTenSerchDXF()

        Dim x11 As Double = 0.0
        Dim y11 As Double = 0.0
        Dim x12 As Double = 0.0
        Dim y12 As Double = 0.0
        Dim x21 As Double = 0.0
        Dim y21 As Double = 0.0
        Dim x22 As Double = 0.0
        Dim y22 As Double = 0.0
        Dim x12_x11, y11_y12, y22_y21, x22_x21 As Double
        Dim A_, B_, C_, D_, E_, F_, edmk As Double
        Dim i, j As Integer
        Dim x, y As Double
        Dim ESP As Double = 0.000001

        ' Kaisu selects the table: 1 uses DxfData1, 2 uses DxfData2 and 3 uses DxfData3, while any
        ' other value records nothing.
        If Kaisu = 1 Then
            ' With fewer than two segments there is no pair to test.
            If DxfData1count = 0 Or DxfData1count = 1 Then Exit Sub

            ' Row i stops at count - 1 and the offset j reaches the last row, so each pair (i, i +
            ' j) is tested once and no segment is paired with itself.
            For i = 1 To DxfData1count - 1
                x11 = DxfData1(i, 1) : y11 = DxfData1(i, 2) : x12 = DxfData1(i, 3) : y12 = DxfData1(i, 4)
                ' These are the coefficients of the first segment's line in the form A_*x + C_*y +
                ' E_ = 0; the inner loop builds B_*x + D_*y + F_ = 0 the same way for the second
                ' segment.
                x12_x11 = x12 - x11 : y11_y12 = y12 - y11 : A_ = -y11_y12 : C_ = x12_x11 : E_ = x11 * y12 - x12 * y11
                For j = 1 To DxfData1count - i
                    x21 = DxfData1(i + j, 1) : y21 = DxfData1(i + j, 2) : x22 = DxfData1(i + j, 3) : y22 = DxfData1(i + j, 4)
                    x22_x21 = x22 - x21 : y22_y21 = y22 - y21 : B_ = -y22_y21 : D_ = x22_x21 : F_ = x21 * y22 - x22 * y21
                    ' This is the determinant of the two-line system, and Cramer's rule below
                    ' divides by it. For example, (0,0)-(10,10) against (0,10)-(10,0) gives
                    ' A_=-10, C_=10, E_=0, B_=10, D_=10 and F_=-100. That makes edmk=-200, so
                    ' x=(-1000)/-200=5 and y=(-1000)/-200=5.
                    edmk = A_ * D_ - B_ * C_
                    ' Parallel or collinear segments, including overlapping ones, give a near-zero
                    ' determinant and are skipped.
                    If Math.Abs(edmk) < ESP Then Continue For
                    ' Fix truncates toward zero after scaling by 10, so 3.47 becomes 3.4 and -3.47
                    ' becomes -3.4; the bounds tests below compare these truncated values.
                    x = Fix((C_ * F_ - D_ * E_) / edmk * 10) / 10
                    y = Fix((B_ * E_ - A_ * F_) / edmk * 10) / 10
                    ' Each test requires the point to lie strictly between the segment's end
                    ' coordinates, so a crossing exactly at an endpoint, such as a shared corner,
                    ' is rejected. When both ends share an x value (a vertical segment) the empty
                    ' Else skips the x test, and a horizontal segment likewise skips the y test.
                    If DxfData1(i, 1) < DxfData1(i, 3) Then
                        If x <= DxfData1(i, 1) Or x >= DxfData1(i, 3) Then Continue For
                    ElseIf DxfData1(i, 1) > DxfData1(i, 3) Then
                        If x <= DxfData1(i, 3) Or x >= DxfData1(i, 1) Then Continue For
                    Else
                    End If
                    If DxfData1(i, 2) < DxfData1(i, 4) Then
                        If y <= DxfData1(i, 2) Or y >= DxfData1(i, 4) Then Continue For
                    ElseIf DxfData1(i, 2) > DxfData1(i, 4) Then
                        If y <= DxfData1(i, 4) Or y >= DxfData1(i, 2) Then Continue For
                    Else
                    End If
                    ' The same open-interval tests are applied to the second segment of the pair.
                    If DxfData1(i + j, 1) < DxfData1(i + j, 3) Then
                        If x <= DxfData1(i + j, 1) Or x >= DxfData1(i + j, 3) Then Continue For
                    ElseIf DxfData1(i + j, 1) > DxfData1(i + j, 3) Then
                        If x <= DxfData1(i + j, 3) Or x >= DxfData1(i + j, 1) Then Continue For
                    Else
                    End If
                    If DxfData1(i + j, 2) < DxfData1(i + j, 4) Then
                        If y <= DxfData1(i + j, 2) Or y >= DxfData1(i + j, 4) Then Continue For
                    ElseIf DxfData1(i + j, 2) > DxfData1(i + j, 4) Then
                        If y <= DxfData1(i + j, 4) Or y >= DxfData1(i + j, 2) Then Continue For
                    Else
                    End If
                    ' Storage starts at index 1, with x in column 0 and y in column 1. Where
                    ' several segments meet at one point, that point is stored once for each
                    ' crossing pair, with no duplicate removal.
                    KotenCount = KotenCount + 1
                    ' Once the count passes 4000 the whole search stops, leaving KotenCount at
                    ' 4001 with that point not written.
                    If KotenCount > 4000 Then Exit Sub
                    KotenData(KotenCount, 0) = x
                    KotenData(KotenCount, 1) = y
                Next
            Next
        ElseIf Kaisu = 2 Then
            ' This branch runs the same pair search as the first one, over DxfData2 and
            ' DxfData2count.
            If DxfData2count = 0 Or DxfData2count = 1 Then Exit Sub

            For i = 1 To DxfData2count - 1
                x11 = DxfData2(i, 1) : y11 = DxfData2(i, 2) : x12 = DxfData2(i, 3) : y12 = DxfData2(i, 4)
                x12_x11 = x12 - x11 : y11_y12 = y12 - y11 : A_ = -y11_y12 : C_ = x12_x11 : E_ = x11 * y12 - x12 * y11
                For j = 1 To DxfData2count - i
                    x21 = DxfData2(i + j, 1) : y21 = DxfData2(i + j, 2) : x22 = DxfData2(i + j, 3) : y22 = DxfData2(i + j, 4)
                    x22_x21 = x22 - x21 : y22_y21 = y22 - y21 : B_ = -y22_y21 : D_ = x22_x21 : F_ = x21 * y22 - x22 * y21
                    edmk = A_ * D_ - B_ * C_
                    If Math.Abs(edmk) < ESP Then Continue For
                    x = Fix((C_ * F_ - D_ * E_) / edmk * 10) / 10
                    y = Fix((B_ * E_ - A_ * F_) / edmk * 10) / 10
                    If DxfData2(i, 1) < DxfData2(i, 3) Then
                        If x <= DxfData2(i, 1) Or x >= DxfData2(i, 3) Then Continue For
                    ElseIf DxfData2(i, 1) > DxfData2(i, 3) Then
                        If x <= DxfData2(i, 3) Or x >= DxfData2(i, 1) Then Continue For
                    Else
                    End If
                    If DxfData2(i, 2) < DxfData2(i, 4) Then
                        If y <= DxfData2(i, 2) Or y >= DxfData2(i, 4) Then Continue For
                    ElseIf DxfData2(i, 2) > DxfData2(i, 4) Then
                        If y <= DxfData2(i, 4) Or y >= DxfData2(i, 2) Then Continue For
                    Else
                    End If
                    If DxfData2(i + j, 1) < DxfData2(i + j, 3) Then
                        If x <= DxfData2(i + j, 1) Or x >= DxfData2(i + j, 3) Then Continue For
                    ElseIf DxfData2(i + j, 1) > DxfData2(i + j, 3) Then
                        If x <= DxfData2(i + j, 3) Or x >= DxfData2(i + j, 1) Then Continue For
                    Else
                    End If
                    If DxfData2(i + j, 2) < DxfData2(i + j, 4) Then
                        If y <= DxfData2(i + j, 2) Or y >= DxfData2(i + j, 4) Then Continue For
                    ElseIf DxfData2(i + j, 2) > DxfData2(i + j, 4) Then
                        If y <= DxfData2(i + j, 4) Or y >= DxfData2(i + j, 2) Then Continue For
                    Else
                    End If
                    KotenCount = KotenCount + 1
                    If KotenCount > 4000 Then Exit Sub
                    KotenData(KotenCount, 0) = x
                    KotenData(KotenCount, 1) = y
                Next
            Next
        ElseIf Kaisu = 3 Then
            ' This branch runs the same pair search over DxfData3 and DxfData3count.
            If DxfData3count = 0 Or DxfData3count = 1 Then Exit Sub

            For i = 1 To DxfData3count - 1
                x11 = DxfData3(i, 1) : y11 = DxfData3(i, 2) : x12 = DxfData3(i, 3) : y12 = DxfData3(i, 4)
                x12_x11 = x12 - x11 : y11_y12 = y12 - y11 : A_ = -y11_y12 : C_ = x12_x11 : E_ = x11 * y12 - x12 * y11
                For j = 1 To DxfData3count - i
                    x21 = DxfData3(i + j, 1) : y21 = DxfData3(i + j, 2) : x22 = DxfData3(i + j, 3) : y22 = DxfData3(i + j, 4)
                    x22_x21 = x22 - x21 : y22_y21 = y22 - y21 : B_ = -y22_y21 : D_ = x22_x21 : F_ = x21 * y22 - x22 * y21
                    edmk = A_ * D_ - B_ * C_
                    If Math.Abs(edmk) < ESP Then Continue For
                    x = Fix((C_ * F_ - D_ * E_) / edmk * 10) / 10
                    y = Fix((B_ * E_ - A_ * F_) / edmk * 10) / 10
                    If DxfData3(i, 1) < DxfData3(i, 3) Then
                        If x <= DxfData3(i, 1) Or x >= DxfData3(i, 3) Then Continue For
                    ElseIf DxfData3(i, 1) > DxfData3(i, 3) Then
                        If x <= DxfData3(i, 3) Or x >= DxfData3(i, 1) Then Continue For
                    Else
                    End If
                    If DxfData3(i, 2) < DxfData3(i, 4) Then
                        If y <= DxfData3(i, 2) Or y >= DxfData3(i, 4) Then Continue For
                    ElseIf DxfData3(i, 2) > DxfData3(i, 4) Then
                        If y <= DxfData3(i, 4) Or y >= DxfData3(i, 2) Then Continue For
                    Else
                    End If
                    If DxfData3(i + j, 1) < DxfData3(i + j, 3) Then
                        If x <= DxfData3(i + j, 1) Or x >= DxfData3(i + j, 3) Then Continue For
                    ElseIf DxfData3(i + j, 1) > DxfData3(i + j, 3) Then
                        If x <= DxfData3(i + j, 3) Or x >= DxfData3(i + j, 1) Then Continue For
                    Else
                    End If
                    If DxfData3(i + j, 2) < DxfData3(i + j, 4) Then
                        If y <= DxfData3(i + j, 2) Or y >= DxfData3(i + j, 4) Then Continue For
                    ElseIf DxfData3(i + j, 2) > DxfData3(i + j, 4) Then
                        If y <= DxfData3(i + j, 4) Or y >= DxfData3(i + j, 2) Then Continue For
                    Else
                    End If
                    KotenCount = KotenCount + 1
                    If KotenCount > 4000 Then Exit Sub
                    KotenData(KotenCount, 0) = x
                    KotenData(KotenCount, 1) = y
                Next
            Next
        Else
        End If

    End Sub

End Class
