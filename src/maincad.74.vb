' Exports the drawing held in CadData, together with many settings on this form, as a positional
' text file. WeeSave first sorts CAD lines of types 300 and 4, plus types 6 and 74 when
' TaiShindanKOHO is 2, into fixed-size arrays by the group number in column 8. Each coordinate is
' rescaled against a reference corner taken from the type 300 lines. It then writes header values,
' form fields, option codes and the gathered arrays in a fixed order, so where each value lands
' depends on every line written before it. The file may be written into the Templates folder first
' and then moved to the WEEDRIVE location. Work goes ahead only while PTypeChk is 10, which is
' checked around calls to Pswkakunin.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.FileIO.FileSystem
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Collects and writes the export in one call. It reads shared fields such as CadData,
    ''' LineCount, DfGRID, Kaidate and TaiShindanKOHO, and it sets HenkanSeido, KabeKyodo1,
    ''' KabeKyodo2 and fileNO. After the On Error statement, any runtime error jumps to label 1000,
    ''' which shows a failure message instead of raising the error to the caller.
    ''' </summary>
    Private Sub WeeSave()
        ' When PTypeChk is 1, Pswkakunin is not called, and the test below then ends the method
        ' because 1 is not 10. For any other value the call runs first, and only the value of
        ' PTypeChk afterwards decides whether work continues.
        If PTypeChk = 1 Then
        Else
            Call Pswkakunin()
        End If
        ' Collecting and writing both need PTypeChk to be 10. Any other value ends the method
        ' before the cursor changes or any file is touched.
        If PTypeChk <> 10 Then Exit Sub

        ' Row 0 of every array is never filled. Counters start at 0 and are increased before each
        ' store, so rows run from 1 up to the declared bound, and that bound is also the cap
        ' tested in the collection loops (50, 200 or 100). The elements are Object, so with Option
        ' Strict Off the arithmetic and comparisons on them are late-bound.
        Dim W1((50), 4) As Object
        Dim W2((50), 4) As Object
        Dim W3((50), 4) As Object
        Dim W4((50), 4) As Object
        ' KOHO2, KOHO3 and KOHO4 hold type 74 lines for groups 1 to 3. Slots 1 to 4 are endpoints,
        ' slot 5 is a packed code and slot 6 is a -1/0 flag.
        Dim KOHO2((50), 6) As Object
        Dim KOHO3((50), 6) As Object
        Dim KOHO4((50), 6) As Object
        ' c, C2a, C3a and C4a are per-group counters indexed 1 to 3, matching the value in CadData
        ' column 8.
        Dim c((3)) As Object
        ' KOHO1, KOHO2a and KOHO3a hold type 4 lines for groups 1, 2 and 3, with 14 values per
        ' row. They are filled in the third pass and written one column at a time.
        Dim KOHO1((200), 14) As Object
        Dim KOHO2a((200), 14) As Object
        Dim KOHO3a((200), 14) As Object
        Dim C2a((3)) As Object
        Dim C3a((3)) As Object
        Dim C4a((3)) As Object
        ' KOHOO2 to KOHOO4 hold type 6 points per group: X, Y, a code from column 29 and a -1/0
        ' flag.
        Dim KOHOO2((100), 4) As Object
        Dim KOHOO3((100), 4) As Object
        Dim KOHOO4((100), 4) As Object
        ' ceckX1 and checkY1 become the reference corner: the smallest X and the largest Y over
        ' all type 300 endpoints. Every stored coordinate is measured from this corner.
        Dim ceckX1 As Single
        Dim checkY1 As Single
        Dim C1Mangen As Integer
        Dim C2Mangen As Integer
        Dim I As Integer
        Dim II As Integer
        Dim IIN As Integer
        Dim IJU As Integer
        Dim savename As String
        Dim HEN2 As String
        Dim name1 As String

        Dim name2 As String
        Dim name3 As String


        '耐力壁データの収集
        ceckX1 = 0
        checkY1 = 0
        C1Mangen = 0
        C2Mangen = 0

        savename = ""
        HEN2 = ""
        name1 = ""

        name2 = ""
        name3 = ""

        ' HenkanSeido chooses between whole-unit rounding (1) and three-decimal rounding in every
        ' coordinate conversion below. It is a shared field and is tested afresh at each
        ' conversion.
        HenkanSeido = 1
        ' From here, any runtime error jumps to label 1000. This includes errors during
        ' collection, before the file is opened.
        On Error GoTo 1000

        c(1) = 0
        c(2) = 0
        c(3) = 0

        ' With no CAD lines there is nothing to export, so the method returns before the wait
        ' cursor is shown or any file is touched.
        If LineCount = 0 Then Exit Sub

        ' The wait cursor stays in place until the success path or the error path resets it.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        C1Mangen = 0

        ' First pass: scan only type 300 lines to find the reference corner. The first such line
        ' seeds both values from its own two endpoints; later lines can only lower X or raise Y.
        ' Example: lines (10,50)-(30,50) and (5,20)-(5,60) give ceckX1 = 5 and checkY1 = 60. If
        ' there are no type 300 lines, both values stay 0.
        For I = 1 To (LineCount)
            If CadData(I, 0) = 300 Then
                If C1Mangen = 0 Then
                    C1Mangen = 1
                    ceckX1 = CadData(I, 1)
                    ' For the seed line, the smaller of its two X values and the larger of its two
                    ' Y values start the running extremes.
                    If CadData(I, 3) < ceckX1 Then
                        ceckX1 = CadData(I, 3)
                    End If
                    checkY1 = CadData(I, 2)
                    If CadData(I, 4) > checkY1 Then
                        checkY1 = CadData(I, 4)
                    End If
                Else
                    If CadData(I, 1) < ceckX1 Then
                        ceckX1 = CadData(I, 1)
                    End If
                    If CadData(I, 3) < ceckX1 Then
                        ceckX1 = CadData(I, 3)
                    End If
                    If CadData(I, 2) > checkY1 Then
                        checkY1 = CadData(I, 2)
                    End If
                    If CadData(I, 4) > checkY1 Then
                        checkY1 = CadData(I, 4)
                    End If
                End If
            End If
        Next I

        ' Second pass: copy type 300 lines into W1, W2 or W3 by the group number in column 8.
        ' Lines whose column 8 is not 1, 2 or 3 are ignored.
        For I = 1 To (LineCount)

            If CadData(I, 8) = 1 And CadData(I, 0) = 300 Then

                ' Each group keeps at most 50 lines. Once a group is full, its later lines are
                ' dropped by jumping to the loop's Next, while the other groups keep filling.
                If c(1) = 50 Then
                    GoTo 50
                End If
                c(1) = c(1) + 1
                If HenkanSeido = 1 Then
                    ' Converts a distance from the reference corner into output units. One DfGRID
                    ' of drawing distance becomes 960; 0.05 is added before Fix truncates, and
                    ' 2400 is added as an offset. Example: with DfGRID = 10, an X that is 25 from
                    ' ceckX1 gives 25 * 960 / 10 = 2400, Fix(2400.05) = 2400, stored as 4800. Y
                    ' uses the distance from checkY1. Abs keeps distances non-negative even for
                    ' points outside the type 300 extent, so no stored value is below 2400.
                    W1(c(1), 1) = Fix(Math.Abs((CadData(I, 1) - ceckX1)) * 960 / DfGRID + 0.05) + 2400
                    W1(c(1), 2) = Fix(Math.Abs((CadData(I, 2) - checkY1)) * 960 / DfGRID + 0.05) + 2400
                    W1(c(1), 3) = Fix(Math.Abs((CadData(I, 3) - ceckX1)) * 960 / DfGRID + 0.05) + 2400
                    W1(c(1), 4) = Fix(Math.Abs((CadData(I, 4) - checkY1)) * 960 / DfGRID + 0.05) + 2400
                Else
                    ' The same conversion kept to three decimals: the scale is multiplied by 1000
                    ' before Fix and divided afterwards. Example: DfGRID = 7 and a distance of 1
                    ' give Fix(137142.907) = 137142, stored as 2400 + 137.142 = 2537.142. The
                    ' whole-unit branch above would give 2537.
                    W1(c(1), 1) = Fix(Math.Abs((CadData(I, 1) - ceckX1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                    W1(c(1), 2) = Fix(Math.Abs((CadData(I, 2) - checkY1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                    W1(c(1), 3) = Fix(Math.Abs((CadData(I, 3) - ceckX1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                    W1(c(1), 4) = Fix(Math.Abs((CadData(I, 4) - checkY1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                End If
            ElseIf CadData(I, 8) = 2 And CadData(I, 0) = 300 Then

                If c(2) = 50 Then
                    GoTo 50
                End If
                c(2) = c(2) + 1
                If HenkanSeido = 1 Then
                    W2(c(2), 1) = Fix(Math.Abs((CadData(I, 1) - ceckX1)) * 960 / DfGRID + 0.05) + 2400
                    W2(c(2), 2) = Fix(Math.Abs((CadData(I, 2) - checkY1)) * 960 / DfGRID + 0.05) + 2400
                    W2(c(2), 3) = Fix(Math.Abs((CadData(I, 3) - ceckX1)) * 960 / DfGRID + 0.05) + 2400
                    W2(c(2), 4) = Fix(Math.Abs((CadData(I, 4) - checkY1)) * 960 / DfGRID + 0.05) + 2400
                    W4(c(2), 1) = CadData(I, 1)
                    W4(c(2), 2) = CadData(I, 2)
                    W4(c(2), 3) = CadData(I, 3)
                    W4(c(2), 4) = CadData(I, 4)
                Else
                    W2(c(2), 1) = Fix(Math.Abs((CadData(I, 1) - ceckX1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                    W2(c(2), 2) = Fix(Math.Abs((CadData(I, 2) - checkY1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                    W2(c(2), 3) = Fix(Math.Abs((CadData(I, 3) - ceckX1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                    W2(c(2), 4) = Fix(Math.Abs((CadData(I, 4) - checkY1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                End If
            ElseIf CadData(I, 8) = 3 And CadData(I, 0) = 300 Then

                If c(3) = 50 Then
                    GoTo 50
                End If
                c(3) = c(3) + 1
                If HenkanSeido = 1 Then
                    W3(c(3), 1) = Fix(Math.Abs((CadData(I, 1) - ceckX1)) * 960 / DfGRID + 0.05) + 2400
                    W3(c(3), 2) = Fix(Math.Abs((CadData(I, 2) - checkY1)) * 960 / DfGRID + 0.05) + 2400
                    W3(c(3), 3) = Fix(Math.Abs((CadData(I, 3) - ceckX1)) * 960 / DfGRID + 0.05) + 2400
                    W3(c(3), 4) = Fix(Math.Abs((CadData(I, 4) - checkY1)) * 960 / DfGRID + 0.05) + 2400
                Else
                    W3(c(3), 1) = Fix(Math.Abs((CadData(I, 1) - ceckX1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                    W3(c(3), 2) = Fix(Math.Abs((CadData(I, 2) - checkY1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                    W3(c(3), 3) = Fix(Math.Abs((CadData(I, 3) - ceckX1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                    W3(c(3), 4) = Fix(Math.Abs((CadData(I, 4) - checkY1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                End If
            End If
50:
        Next I

        ' Third pass: type 4 lines go to KOHO1, KOHO2a or KOHO3a by column 8, at most 200 per
        ' group. Columns 1 to 4 use the same coordinate conversion as the walls.
        C2a(1) = 0
        C2a(2) = 0
        C2a(3) = 0
        For IIN = 1 To LineCount
            If CadData(IIN, 8) = 1 And CadData(IIN, 0) = 4 Then
                If C2a(1) = 200 Then
                    GoTo 53
                End If
                C2a(1) = C2a(1) + 1
                If HenkanSeido = 1 Then
                    KOHO1(C2a(1), 1) = Fix(Math.Abs((CadData(IIN, 1) - ceckX1)) * 960 / DfGRID + 0.05) + 2400
                    KOHO1(C2a(1), 2) = Fix(Math.Abs((CadData(IIN, 2) - checkY1)) * 960 / DfGRID + 0.05) + 2400
                    KOHO1(C2a(1), 3) = Fix(Math.Abs((CadData(IIN, 3) - ceckX1)) * 960 / DfGRID + 0.05) + 2400
                    KOHO1(C2a(1), 4) = Fix(Math.Abs((CadData(IIN, 4) - checkY1)) * 960 / DfGRID + 0.05) + 2400
                Else
                    KOHO1(C2a(1), 1) = Fix(Math.Abs((CadData(IIN, 1) - ceckX1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                    KOHO1(C2a(1), 2) = Fix(Math.Abs((CadData(IIN, 2) - checkY1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                    KOHO1(C2a(1), 3) = Fix(Math.Abs((CadData(IIN, 3) - ceckX1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                    KOHO1(C2a(1), 4) = Fix(Math.Abs((CadData(IIN, 4) - checkY1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                End If

                '横架材読込み
                KOHO1(C2a(1), 6) = Val(CadData(IIN, 27))
                ' Columns 27, 28 and 29 each hold a code, kept in slots 6, 7 and 8, and each code
                ' yields a strength in slots 9, 10 and 11. A code of 1 or less gives 0. Code 60
                ' takes the value directly from column 13, 14 or 15. Any other code is placed in
                ' KabeKyodo1 and KabeTuyosaSantei is called, after which KabeKyodo2 is read as the
                ' result.
                If CadData(IIN, 27) <= 1 Then
                    KOHO1(C2a(1), 9) = 0
                Else
                    ' Both branches leave their value in the shared KabeKyodo2, so the single
                    ' store after End If serves either path. The code-60 path does not call
                    ' KabeTuyosaSantei at all.
                    If Val(CadData(IIN, 27)) = 60 Then
                        KabeKyodo2 = CadData(IIN, 13)
                    Else
                        KabeKyodo1 = CadData(IIN, 27)
                        KabeTuyosaSantei()
                    End If
                    KOHO1(C2a(1), 9) = Val(KabeKyodo2)
                End If
                KOHO1(C2a(1), 7) = Val(CadData(IIN, 28))
                If CadData(IIN, 28) <= 1 Then
                    KOHO1(C2a(1), 10) = 0
                Else
                    If Val(CadData(IIN, 28)) = 60 Then
                        KabeKyodo2 = CadData(IIN, 14)
                    Else
                        KabeKyodo1 = CadData(IIN, 28)
                        KabeTuyosaSantei()
                    End If
                    KOHO1(C2a(1), 10) = Val(KabeKyodo2)
                End If
                KOHO1(C2a(1), 8) = Val(CadData(IIN, 29))
                If CadData(IIN, 29) <= 1 Then
                    KOHO1(C2a(1), 11) = 0
                Else
                    If Val(CadData(IIN, 29)) = 60 Then
                        KabeKyodo2 = CadData(IIN, 15)
                    Else
                        KabeKyodo1 = CadData(IIN, 29)
                        KabeTuyosaSantei()
                    End If
                    KOHO1(C2a(1), 11) = Val(KabeKyodo2)
                End If

                ' Slot 5 is the combined value. If all three codes are 1 it is 2; all 58 gives
                ' 0.6; all 59 gives 0.3. Any other mix sums slots 9 to 11 and caps the sum at 10.
                ' Example: strengths 4, 3 and 5 sum to 12 and are stored as 10, while 2, 0 and 1
                ' stay 3.
                If KOHO1(C2a(1), 6) = 1 And KOHO1(C2a(1), 7) = 1 And KOHO1(C2a(1), 8) = 1 Then
                    KOHO1(C2a(1), 5) = 2
                ElseIf KOHO1(C2a(1), 6) = 58 And KOHO1(C2a(1), 7) = 58 And KOHO1(C2a(1), 8) = 58 Then
                    KOHO1(C2a(1), 5) = 0.6
                ElseIf KOHO1(C2a(1), 6) = 59 And KOHO1(C2a(1), 7) = 59 And KOHO1(C2a(1), 8) = 59 Then
                    KOHO1(C2a(1), 5) = 0.3
                Else
                    KOHO1(C2a(1), 5) = KOHO1(C2a(1), 9) + KOHO1(C2a(1), 10) + KOHO1(C2a(1), 11)
                    If KOHO1(C2a(1), 5) > 10 Then
                        KOHO1(C2a(1), 5) = 10
                    End If
                End If

                ' Slot 12 is -1 when column 26 is 100 and 0 otherwise. Slot 13 copies column 16.
                ' For group 1, slot 14 copies column 23.
                If Val(CadData(IIN, 26)) = 100 Then KOHO1(C2a(1), 12) = -1 Else KOHO1(C2a(1), 12) = 0
                KOHO1(C2a(1), 13) = Val(CadData(IIN, 16))
                KOHO1(C2a(1), 14) = Val(CadData(IIN, 23))
            ElseIf CadData(IIN, 8) = 2 And CadData(IIN, 0) = 4 Then

                If C2a(2) = 200 Then
                    GoTo 53
                End If
                C2a(2) = C2a(2) + 1
                If HenkanSeido = 1 Then
                    KOHO2a(C2a(2), 1) = Fix(Math.Abs((CadData(IIN, 1) - ceckX1)) * 960 / DfGRID + 0.05) + 2400
                    KOHO2a(C2a(2), 2) = Fix(Math.Abs((CadData(IIN, 2) - checkY1)) * 960 / DfGRID + 0.05) + 2400
                    KOHO2a(C2a(2), 3) = Fix(Math.Abs((CadData(IIN, 3) - ceckX1)) * 960 / DfGRID + 0.05) + 2400
                    KOHO2a(C2a(2), 4) = Fix(Math.Abs((CadData(IIN, 4) - checkY1)) * 960 / DfGRID + 0.05) + 2400
                Else
                    KOHO2a(C2a(2), 1) = Fix(Math.Abs((CadData(IIN, 1) - ceckX1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                    KOHO2a(C2a(2), 2) = Fix(Math.Abs((CadData(IIN, 2) - checkY1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                    KOHO2a(C2a(2), 3) = Fix(Math.Abs((CadData(IIN, 3) - ceckX1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                    KOHO2a(C2a(2), 4) = Fix(Math.Abs((CadData(IIN, 4) - checkY1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                End If

                '横架材読込み
                KOHO2a(C2a(2), 6) = Val(CadData(IIN, 27))
                If CadData(IIN, 27) <= 1 Then
                    KOHO2a(C2a(2), 9) = 0
                Else
                    If Val(CadData(IIN, 27)) = 60 Then
                        KabeKyodo2 = CadData(IIN, 13)
                    Else
                        KabeKyodo1 = CadData(IIN, 27)
                        KabeTuyosaSantei()
                    End If
                    KOHO2a(C2a(2), 9) = Val(KabeKyodo2)
                End If
                KOHO2a(C2a(2), 7) = Val(CadData(IIN, 28))
                If CadData(IIN, 28) <= 1 Then
                    KOHO2a(C2a(2), 10) = 0
                Else
                    If Val(CadData(IIN, 28)) = 60 Then
                        KabeKyodo2 = CadData(IIN, 14)
                    Else
                        KabeKyodo1 = CadData(IIN, 28)
                        KabeTuyosaSantei()
                    End If
                    KOHO2a(C2a(2), 10) = Val(KabeKyodo2)
                End If
                KOHO2a(C2a(2), 8) = Val(CadData(IIN, 29))
                If CadData(IIN, 29) <= 1 Then
                    KOHO2a(C2a(2), 11) = 0
                Else
                    If Val(CadData(IIN, 29)) = 60 Then
                        KabeKyodo2 = CadData(IIN, 15)
                    Else
                        KabeKyodo1 = CadData(IIN, 29)
                        KabeTuyosaSantei()
                    End If
                    KOHO2a(C2a(2), 11) = Val(KabeKyodo2)
                End If

                If KOHO2a(C2a(2), 6) = 1 And KOHO2a(C2a(2), 7) = 1 And KOHO2a(C2a(2), 8) = 1 Then
                    KOHO2a(C2a(2), 5) = 2
                ElseIf KOHO2a(C2a(2), 6) = 58 And KOHO2a(C2a(2), 7) = 58 And KOHO2a(C2a(2), 8) = 58 Then
                    KOHO2a(C2a(2), 5) = 0.6
                ElseIf KOHO2a(C2a(2), 6) = 59 And KOHO2a(C2a(2), 7) = 59 And KOHO2a(C2a(2), 8) = 59 Then
                    KOHO2a(C2a(2), 5) = 0.3
                Else
                    KOHO2a(C2a(2), 5) = KOHO2a(C2a(2), 9) + KOHO2a(C2a(2), 10) + KOHO2a(C2a(2), 11)
                    If KOHO2a(C2a(2), 5) > 10 Then
                        KOHO2a(C2a(2), 5) = 10
                    End If
                End If

                If Val(CadData(IIN, 26)) = 100 Then KOHO2a(C2a(2), 12) = -1 Else KOHO2a(C2a(2), 12) = 0
                KOHO2a(C2a(2), 13) = Val(CadData(IIN, 16))
                ' For group 2, slot 14 comes from Kaidate rather than from the CAD line: 0 when
                ' Kaidate is 1 and 1 when it is 2. Any other Kaidate leaves that Object element
                ' unset (Nothing).
                If Kaidate = 1 Then
                    KOHO2a(C2a(2), 14) = 0
                ElseIf Kaidate = 2 Then
                    KOHO2a(C2a(2), 14) = 1
                End If
            ElseIf CadData(IIN, 8) = 3 And CadData(IIN, 0) = 4 Then

                If C2a(3) = 200 Then
                    GoTo 53
                End If
                C2a(3) = C2a(3) + 1
                If HenkanSeido = 1 Then
                    KOHO3a(C2a(3), 1) = Fix(Math.Abs((CadData(IIN, 1) - ceckX1)) * 960 / DfGRID + 0.05) + 2400
                    KOHO3a(C2a(3), 2) = Fix(Math.Abs((CadData(IIN, 2) - checkY1)) * 960 / DfGRID + 0.05) + 2400
                    KOHO3a(C2a(3), 3) = Fix(Math.Abs((CadData(IIN, 3) - ceckX1)) * 960 / DfGRID + 0.05) + 2400
                    KOHO3a(C2a(3), 4) = Fix(Math.Abs((CadData(IIN, 4) - checkY1)) * 960 / DfGRID + 0.05) + 2400
                Else
                    KOHO3a(C2a(3), 1) = Fix(Math.Abs((CadData(IIN, 1) - ceckX1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                    KOHO3a(C2a(3), 2) = Fix(Math.Abs((CadData(IIN, 2) - checkY1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                    KOHO3a(C2a(3), 3) = Fix(Math.Abs((CadData(IIN, 3) - ceckX1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                    KOHO3a(C2a(3), 4) = Fix(Math.Abs((CadData(IIN, 4) - checkY1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                End If

                '横架材読込み
                KOHO3a(C2a(3), 6) = Val(CadData(IIN, 27))
                If CadData(IIN, 27) <= 1 Then
                    KOHO3a(C2a(3), 9) = 0
                Else
                    If Val(CadData(IIN, 27)) = 60 Then
                        KabeKyodo2 = CadData(IIN, 13)
                    Else
                        KabeKyodo1 = CadData(IIN, 27)
                        KabeTuyosaSantei()
                    End If
                    KOHO3a(C2a(3), 9) = Val(KabeKyodo2)
                End If
                KOHO3a(C2a(3), 7) = Val(CadData(IIN, 28))
                If CadData(IIN, 28) <= 1 Then
                    KOHO3a(C2a(3), 10) = 0
                Else
                    If Val(CadData(IIN, 28)) = 60 Then
                        KabeKyodo2 = CadData(IIN, 14)
                    Else
                        KabeKyodo1 = CadData(IIN, 28)
                        KabeTuyosaSantei()
                    End If
                    KOHO3a(C2a(3), 10) = Val(KabeKyodo2)
                End If
                KOHO3a(C2a(3), 8) = Val(CadData(IIN, 29))
                If CadData(IIN, 29) <= 1 Then
                    KOHO3a(C2a(3), 11) = 0
                Else
                    If Val(CadData(IIN, 29)) = 60 Then
                        KabeKyodo2 = CadData(IIN, 15)
                    Else
                        KabeKyodo1 = CadData(IIN, 29)
                        KabeTuyosaSantei()
                    End If
                    KOHO3a(C2a(3), 11) = Val(KabeKyodo2)
                End If

                If KOHO3a(C2a(3), 6) = 1 And KOHO3a(C2a(3), 7) = 1 And KOHO3a(C2a(3), 8) = 1 Then
                    KOHO3a(C2a(3), 5) = 2
                ElseIf KOHO3a(C2a(3), 6) = 58 And KOHO3a(C2a(3), 7) = 58 And KOHO3a(C2a(3), 8) = 58 Then
                    KOHO3a(C2a(3), 5) = 0.6
                ElseIf KOHO3a(C2a(3), 6) = 59 And KOHO3a(C2a(3), 7) = 59 And KOHO3a(C2a(3), 8) = 59 Then
                    KOHO3a(C2a(3), 5) = 0.3
                Else
                    KOHO3a(C2a(3), 5) = KOHO3a(C2a(3), 9) + KOHO3a(C2a(3), 10) + KOHO3a(C2a(3), 11)
                    If KOHO3a(C2a(3), 5) > 10 Then
                        KOHO3a(C2a(3), 5) = 10
                    End If
                End If

                If Val(CadData(IIN, 26)) = 100 Then KOHO3a(C2a(3), 12) = -1 Else KOHO3a(C2a(3), 12) = 0
                KOHO3a(C2a(3), 13) = Val(CadData(IIN, 16))
                ' Group 3 always stores 0 in slot 14.
                KOHO3a(C2a(3), 14) = 0
            End If
53:
        Next IIN

        ' The type 6 and type 74 sections are gathered only when TaiShindanKOHO is 2. Otherwise
        ' the write stage prints literal zero counts in their place, and these arrays and counters
        ' are never read.
        If TaiShindanKOHO <> 2 Then
        Else
            '補強金物データの収集
            C3a(1) = 0
            C3a(2) = 0
            C3a(3) = 0
            If LineCount = 0 Then Exit Sub
            ' Type 6 lines are single points, so only columns 1 and 2 are converted. Column 29
            ' goes to slot 3, and a column 28 value of 100 sets the slot 4 flag to -1. Each group
            ' is capped at 100 points.
            For IJU = 1 To (LineCount)
                If CadData(IJU, 8) = 1 And CadData(IJU, 0) = 6 Then

                    If C3a(1) = 100 Then
                        GoTo 51
                    End If
                    C3a(1) = C3a(1) + 1
                    If HenkanSeido = 1 Then
                        KOHOO2(C3a(1), 1) = Fix(Math.Abs((CadData(IJU, 1) - ceckX1)) * 960 / DfGRID + 0.05) + 2400
                        KOHOO2(C3a(1), 2) = Fix(Math.Abs((CadData(IJU, 2) - checkY1)) * 960 / DfGRID + 0.05) + 2400
                    Else
                        KOHOO2(C3a(1), 1) = Fix(Math.Abs((CadData(IJU, 1) - ceckX1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                        KOHOO2(C3a(1), 2) = Fix(Math.Abs((CadData(IJU, 2) - checkY1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                    End If

                    KOHOO2(C3a(1), 3) = Val(CadData(IJU, 29))
                    If Val(CadData(IJU, 28)) = 100 Then KOHOO2(C3a(1), 4) = -1 Else KOHOO2(C3a(1), 4) = 0

                ElseIf CadData(IJU, 8) = 2 And CadData(IJU, 0) = 6 Then

                    If C3a(2) = 100 Then
                        GoTo 51
                    End If
                    C3a(2) = C3a(2) + 1
                    If HenkanSeido = 1 Then

                        KOHOO3(C3a(2), 1) = Fix(Math.Abs((CadData(IJU, 1) - ceckX1)) * 960 / DfGRID + 0.05) + 2400
                        KOHOO3(C3a(2), 2) = Fix(Math.Abs((CadData(IJU, 2) - checkY1)) * 960 / DfGRID + 0.05) + 2400
                    Else
                        KOHOO3(C3a(2), 1) = Fix(Math.Abs((CadData(IJU, 1) - ceckX1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                        KOHOO3(C3a(2), 2) = Fix(Math.Abs((CadData(IJU, 2) - checkY1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                    End If
                    KOHOO3(C3a(2), 3) = Val(CadData(IJU, 29))
                    If Val(CadData(IJU, 28)) = 100 Then KOHOO3(C3a(2), 4) = -1 Else KOHOO3(C3a(2), 4) = 0

                ElseIf CadData(IJU, 8) = 3 And CadData(IJU, 0) = 6 Then

                    If C3a(3) = 100 Then
                        GoTo 51
                    End If
                    C3a(3) = C3a(3) + 1
                    If HenkanSeido = 1 Then
                        KOHOO4(C3a(3), 1) = Fix(Math.Abs((CadData(IJU, 1) - ceckX1)) * 960 / DfGRID + 0.05) + 2400
                        KOHOO4(C3a(3), 2) = Fix(Math.Abs((CadData(IJU, 2) - checkY1)) * 960 / DfGRID + 0.05) + 2400
                    Else
                        KOHOO4(C3a(3), 1) = Fix(Math.Abs((CadData(IJU, 1) - ceckX1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                        KOHOO4(C3a(3), 2) = Fix(Math.Abs((CadData(IJU, 2) - checkY1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                    End If
                    KOHOO4(C3a(3), 3) = Val(CadData(IJU, 29))
                    If Val(CadData(IJU, 28)) = 100 Then KOHOO4(C3a(3), 4) = -1 Else KOHOO4(C3a(3), 4) = 0

                End If

51:
            Next IJU

            '筋交け
            C4a(1) = 0
            C4a(2) = 0
            C4a(3) = 0
            If LineCount = 0 Then Exit Sub
            ' Type 74 lines go into KOHO2, KOHO3 and KOHO4 by group, capped at 50 each, with both
            ' endpoints converted.
            For IJU = 1 To (LineCount)
                If CadData(IJU, 8) = 1 And CadData(IJU, 0) = 74 Then
                    If C4a(1) = 50 Then
                        GoTo 52
                    End If
                    C4a(1) = C4a(1) + 1
                    If HenkanSeido = 1 Then
                        KOHO2(C4a(1), 1) = Fix(Math.Abs((CadData(IJU, 1) - ceckX1)) * 960 / DfGRID + 0.05) + 2400
                        KOHO2(C4a(1), 2) = Fix(Math.Abs((CadData(IJU, 2) - checkY1)) * 960 / DfGRID + 0.05) + 2400
                        KOHO2(C4a(1), 3) = Fix(Math.Abs((CadData(IJU, 3) - ceckX1)) * 960 / DfGRID + 0.05) + 2400
                        KOHO2(C4a(1), 4) = Fix(Math.Abs((CadData(IJU, 4) - checkY1)) * 960 / DfGRID + 0.05) + 2400
                    Else
                        KOHO2(C4a(1), 1) = Fix(Math.Abs((CadData(IJU, 1) - ceckX1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                        KOHO2(C4a(1), 2) = Fix(Math.Abs((CadData(IJU, 2) - checkY1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                        KOHO2(C4a(1), 3) = Fix(Math.Abs((CadData(IJU, 3) - ceckX1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                        KOHO2(C4a(1), 4) = Fix(Math.Abs((CadData(IJU, 4) - checkY1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                    End If
                    ' Slot 5 packs two codes into one number as (column 28 - 1) * 10 + column 29.
                    ' Example: 3 and 4 give 24, while 1 and 7 give 7. Slot 6 is -1 when column 27
                    ' is 100.
                    KOHO2(C4a(1), 5) = (Val(CadData(IJU, 28)) - 1) * 10 + Val(CadData(IJU, 29))
                    If Val(CadData(IJU, 27)) = 100 Then KOHO2(C4a(1), 6) = -1 Else KOHO2(C4a(1), 6) = 0
                ElseIf CadData(IJU, 8) = 2 And CadData(IJU, 0) = 74 Then

                    If C4a(2) = 50 Then
                        GoTo 52
                    End If
                    C4a(2) = C4a(2) + 1
                    If HenkanSeido = 1 Then
                        KOHO3(C4a(2), 1) = Fix(Math.Abs((CadData(IJU, 1) - ceckX1)) * 960 / DfGRID + 0.05) + 2400
                        KOHO3(C4a(2), 2) = Fix(Math.Abs((CadData(IJU, 2) - checkY1)) * 960 / DfGRID + 0.05) + 2400
                        KOHO3(C4a(2), 3) = Fix(Math.Abs((CadData(IJU, 3) - ceckX1)) * 960 / DfGRID + 0.05) + 2400
                        KOHO3(C4a(2), 4) = Fix(Math.Abs((CadData(IJU, 4) - checkY1)) * 960 / DfGRID + 0.05) + 2400
                    Else
                        KOHO3(C4a(2), 1) = Fix(Math.Abs((CadData(IJU, 1) - ceckX1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                        KOHO3(C4a(2), 2) = Fix(Math.Abs((CadData(IJU, 2) - checkY1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                        KOHO3(C4a(2), 3) = Fix(Math.Abs((CadData(IJU, 3) - ceckX1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                        KOHO3(C4a(2), 4) = Fix(Math.Abs((CadData(IJU, 4) - checkY1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                    End If
                    KOHO3(C4a(2), 5) = (Val(CadData(IJU, 28)) - 1) * 10 + Val(CadData(IJU, 29))
                    If Val(CadData(IJU, 27)) = 100 Then KOHO3(C4a(2), 6) = -1 Else KOHO3(C4a(2), 6) = 0

                ElseIf CadData(IJU, 8) = 3 And CadData(IJU, 0) = 74 Then

                    If C4a(3) = 50 Then
                        GoTo 52
                    End If
                    C4a(3) = C4a(3) + 1
                    If HenkanSeido = 1 Then
                        KOHO4(C4a(3), 1) = Fix(Math.Abs((CadData(IJU, 1) - ceckX1)) * 960 / DfGRID + 0.05) + 2400
                        KOHO4(C4a(3), 2) = Fix(Math.Abs((CadData(IJU, 2) - checkY1)) * 960 / DfGRID + 0.05) + 2400
                        KOHO4(C4a(3), 3) = Fix(Math.Abs((CadData(IJU, 3) - ceckX1)) * 960 / DfGRID + 0.05) + 2400
                        KOHO4(C4a(3), 4) = Fix(Math.Abs((CadData(IJU, 4) - checkY1)) * 960 / DfGRID + 0.05) + 2400
                    Else
                        KOHO4(C4a(3), 1) = Fix(Math.Abs((CadData(IJU, 1) - ceckX1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                        KOHO4(C4a(3), 2) = Fix(Math.Abs((CadData(IJU, 2) - checkY1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                        KOHO4(C4a(3), 3) = Fix(Math.Abs((CadData(IJU, 3) - ceckX1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                        KOHO4(C4a(3), 4) = Fix(Math.Abs((CadData(IJU, 4) - checkY1)) * 960000 / DfGRID + 0.05) / 1000 + 2400
                    End If
                    KOHO4(C4a(3), 5) = (Val(CadData(IJU, 28)) - 1) * 10 + Val(CadData(IJU, 29))
                    If Val(CadData(IJU, 27)) = 100 Then KOHO4(C4a(3), 6) = -1 Else KOHO4(C4a(3), 6) = 0
                End If
52:
            Next IJU
        End If

        ' PTypeChk is checked again before any file work. If it is no longer 10, the collected
        ' data is discarded, nothing is written, and control reaches Exit Sub.
        If PTypeChk = 1 Then
        Else
            Call Pswkakunin()
        End If

        If PTypeChk = 10 Then

            ' name2 is the final location. When the Templates folder exists and FozonHenkoChk is
            ' False, the file is written there first and moved to name2 after closing; otherwise
            ' it is written straight to name2.
            name2 = WEEDRIVE & "\" & FileName2

            'テンプレートパス取得
            name3 = System.Environment.GetFolderPath(Environment.SpecialFolder.Templates)


            If System.IO.Directory.Exists(name3) And FozonHenkoChk = False Then
                ' savename is set equal to name3 only in this branch, and that equality is what
                ' later triggers the move to name2.
                name3 = System.Environment.GetFolderPath(Environment.SpecialFolder.Templates) & "\" & FileName2
                savename = name3
            Else
                savename = name2
            End If


            ' Any existing file at the write location is deleted first, and OpenMode.Output then
            ' creates it fresh.
            If Dir(savename) <> "" Then System.IO.File.Delete(savename)

            ' FreeFile supplies an unused file number, stored in the shared fileNO that the error
            ' handler also closes. From here on the file is purely positional: each value sits on
            ' its own line or in a fixed group of lines, with no labels. Adding, removing or
            ' reordering a PrintLine shifts everything written after it.
            fileNO = FreeFile()
            FileOpen(fileNO, savename, OpenMode.Output)
            ' The header tag and the three version numbers from TextVER1 to TextVER3 come first.
            ' Val turns non-numeric text into 0.
            PrintLine(fileNO, "wee2012")
            PrintLine(fileNO, " " & Val(TextVER1.Text) & " ")
            PrintLine(fileNO, " " & Val(TextVER2.Text) & " ")
            PrintLine(fileNO, " " & Val(TextVER3.Text) & " ")
            ' Mode flags: SindanNaiyoChk equal to 1 writes 2, otherwise 0; TaiShindanKOHO equal to
            ' 2 writes 2, otherwise 1. The line after these is half of DfGRID, for example 455 for
            ' a DfGRID of 910.
            If SindanNaiyoChk = 1 Then
                PrintLine(fileNO, " 2 ")
            Else
                PrintLine(fileNO, " 0 ")
            End If
            If TaiShindanKOHO = 2 Then
                PrintLine(fileNO, " 2 ")
            Else
                PrintLine(fileNO, " 1 ")
            End If
            PrintLine(fileNO, " " & DfGRID / 2 & " ")
            ' WriteLine, unlike PrintLine, writes each text value as a quoted string, so free text
            ' containing spaces or commas stays together as one value.
            WriteLine(fileNO, Text診断者名前.Text)
            WriteLine(fileNO, Text講習番号.Text)
            WriteLine(fileNO, Text診断者所属.Text)
            WriteLine(fileNO, Text診断者連絡先.Text)
            WriteLine(fileNO, Text診断者電話.Text)
            ' Each of the three choices writes exactly two lines, the last one with an empty
            ' second line. This keeps the following fields in the same positions whichever option
            ' is selected.
            If Radio講習会1.Checked = True Then
                WriteLine(fileNO, " (一財)日本建築防災協会")
                WriteLine(fileNO, "木造住宅耐震診断")
            ElseIf Radio講習会2.Checked = True Then
                WriteLine(fileNO, "公共団体")
                WriteLine(fileNO, Text公共団体.Text)
            Else
                WriteLine(fileNO, "なし")
                WriteLine(fileNO, "")
            End If
            ' Building fields follow as quoted strings in this fixed order. The combo boxes
            ' contribute their displayed text, not an index.
            WriteLine(fileNO, Text建物名称.Text)
            WriteLine(fileNO, Text所在地.Text)
            WriteLine(fileNO, Combo築年数.Text)
            WriteLine(fileNO, Text築年.Text)
            WriteLine(fileNO, Combo屋根仕様.Text)
            WriteLine(fileNO, Combo壁仕様.Text)
            WriteLine(fileNO, Text依頼者.Text)


            ' Tiku10NenChk equal to 1 writes 2, otherwise 1. Kaidate and YaneSyurui are written
            ' plus one, so a stored 0 appears as 1 in the file.
            If Tiku10NenChk = 1 Then
                PrintLine(fileNO, " 2 ")
            Else
                PrintLine(fileNO, " 1 ")
            End If
            PrintLine(fileNO, Kaidate + 1)
            PrintLine(fileNO, KonKozoWarimasi)
            PrintLine(fileNO, YaneSyurui + 1)


            ' One coefficient line is written only if one of these five options is checked. The
            ' "other" option writes the typed value when it is positive and 1 otherwise, so blank
            ' or zero input never reaches the file.
            If Radio地域係数10.Checked = True Then
                PrintLine(fileNO, " 1 ")
            ElseIf Radio地域係数09.Checked = True Then
                PrintLine(fileNO, " 0.9 ")
            ElseIf Radio地域係数08.Checked = True Then
                PrintLine(fileNO, " 0.8 ")
            ElseIf Radio地域係数07.Checked = True Then
                PrintLine(fileNO, " 0.7 ")
            ElseIf Radio地域係数他.Checked = True Then
                If Val(Text地域係数他.Text) > 0 Then
                    PrintLine(fileNO, Val(Text地域係数他.Text))
                Else
                    PrintLine(fileNO, " 1 ")
                End If
            End If


            ' Same pattern: option 1 writes 1, and option 2 writes the typed factor if it is
            ' positive and 1.5 otherwise. With neither option checked, no line is written.
            If Radio地盤割増1.Checked = True Then
                PrintLine(fileNO, " 1 ")
            ElseIf Radio地盤割増2.Checked = True Then
                If Val(Text地盤割増係数.Text) > 0 Then
                    PrintLine(fileNO, Val(Text地盤割増係数.Text))
                Else
                    PrintLine(fileNO, " 1.5 ")
                End If
            End If


            ' The number of shape lines follows Kaidate: none for 0, one for 1 and two for 2. Each
            ' line is 1 or 2 depending on which option is checked.
            If Kaidate = 0 Then
            ElseIf Kaidate = 1 Then
                If Radio形状１階100.Checked = True Then
                    PrintLine(fileNO, " 1 ")
                ElseIf Radio形状１階113.Checked = True Then
                    PrintLine(fileNO, " 2 ")
                End If
            ElseIf Kaidate = 2 Then
                If Radio形状１階100.Checked = True Then
                    PrintLine(fileNO, " 1 ")
                ElseIf Radio形状１階113.Checked = True Then
                    PrintLine(fileNO, " 2 ")
                End If
                If Radio形状２階100.Checked = True Then
                    PrintLine(fileNO, " 1 ")
                ElseIf Radio形状２階113.Checked = True Then
                    PrintLine(fileNO, " 2 ")
                End If
            End If


            ' Snow always takes two lines. The first option writes 1 and 0. The second writes 2
            ' and then the depth divided by 100, or 1 when the depth is not positive. Example: a
            ' depth of 150 is written as 1.5.
            If Radio積雪一般.Checked = True Then
                PrintLine(fileNO, " 1 ")
                PrintLine(fileNO, " 0 ")
            ElseIf Radio積雪多雪.Checked = True Then
                PrintLine(fileNO, " 2 ")
                If Val(Text最深積雪量.Text) > 0 Then
                    PrintLine(fileNO, Val(Text最深積雪量.Text) / 100)
                Else
                    PrintLine(fileNO, " 1 ")
                End If
            End If

            ' Joint and foundation choices each write one code line, 1 to 4 and 1 to 3
            ' respectively.
            If Radio接合一般１.Checked = True Then
                PrintLine(fileNO, " 1 ")
            ElseIf Radio接合一般２.Checked = True Then
                PrintLine(fileNO, " 2 ")
            ElseIf Radio接合一般３.Checked = True Then
                PrintLine(fileNO, " 3 ")
            ElseIf Radio接合一般４.Checked = True Then
                PrintLine(fileNO, " 4 ")
            End If
            If Radio基礎1.Checked = True Then
                PrintLine(fileNO, " 1 ")
            ElseIf Radio基礎2.Checked = True Then
                PrintLine(fileNO, " 2 ")
            ElseIf Radio基礎3.Checked = True Then
                PrintLine(fileNO, " 3 ")
            End If

            ' WYukaSiyo and Check４ｍ吹抜 share one line. The whole part is WYukaSiyo (1 to 3), and .1
            ' is added when the box is checked; for example, 2 with the box checked becomes 2.1.
            ' Other WYukaSiyo values write no line.
            If WYukaSiyo = 1 Then
                If Check４ｍ吹抜.Checked = True Then
                    PrintLine(fileNO, " 1.1 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
            ElseIf WYukaSiyo = 2 Then
                If Check４ｍ吹抜.Checked = True Then
                    PrintLine(fileNO, " 2.1 ")
                Else
                    PrintLine(fileNO, " 2 ")
                End If
            ElseIf WYukaSiyo = 3 Then
                If Check４ｍ吹抜.Checked = True Then
                    PrintLine(fileNO, " 3.1 ")
                Else
                    PrintLine(fileNO, " 3 ")
                End If
            End If


            ' With TaiShindanKOHO equal to 2 this line is fixed at 2; otherwise HasiraHabaChk is
            ' written as it is.
            If TaiShindanKOHO = 2 Then
                PrintLine(fileNO, " 2 ")
            Else
                PrintLine(fileNO, HasiraHabaChk)
            End If

            ' Exactly one block of 13 lines (1 for checked, 0 for unchecked) is written, from
            ' whichever of the two radio options is checked. With neither checked, none of these
            ' lines are written.
            If Radio築10年未満.Checked = True Then
                If Check劣化１０未満１.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
                If Check劣化１０未満２.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
                If Check劣化１０未満３.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
                If Check劣化１０未満４.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
                If Check劣化１０未満５.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
                If Check劣化１０未満６.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
                If Check劣化１０未満７.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
                If Check劣化１０未満８.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
                If Check劣化１０未満９.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
                If Check劣化１０未満１０.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
                If Check劣化１０未満１１.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
                If Check劣化１０未満１２.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
                If Check劣化１０未満１３.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
            ElseIf Radio築10年以上.Checked = True Then
                If Check劣化１０以上１.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
                If Check劣化１０以上２.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
                If Check劣化１０以上３.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
                If Check劣化１０以上４.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
                If Check劣化１０以上５.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
                If Check劣化１０以上６.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
                If Check劣化１０以上７.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
                If Check劣化１０以上８.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
                If Check劣化１０以上９.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
                If Check劣化１０以上１０.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
                If Check劣化１０以上１１.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
                If Check劣化１０以上１２.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
                If Check劣化１０以上１３.Checked = False Then
                    PrintLine(fileNO, " 0 ")
                Else
                    PrintLine(fileNO, " 1 ")
                End If
            End If

            ' Another 13 checkbox lines follow in every case, in the same 0/1 form.
            If Check劣化点数１.Checked = False Then
                PrintLine(fileNO, " 0 ")
            Else
                PrintLine(fileNO, " 1 ")
            End If
            If Check劣化点数２.Checked = False Then
                PrintLine(fileNO, " 0 ")
            Else
                PrintLine(fileNO, " 1 ")
            End If
            If Check劣化点数３.Checked = False Then
                PrintLine(fileNO, " 0 ")
            Else
                PrintLine(fileNO, " 1 ")
            End If
            If Check劣化点数４.Checked = False Then
                PrintLine(fileNO, " 0 ")
            Else
                PrintLine(fileNO, " 1 ")
            End If
            If Check劣化点数５.Checked = False Then
                PrintLine(fileNO, " 0 ")
            Else
                PrintLine(fileNO, " 1 ")
            End If
            If Check劣化点数６.Checked = False Then
                PrintLine(fileNO, " 0 ")
            Else
                PrintLine(fileNO, " 1 ")
            End If
            If Check劣化点数７.Checked = False Then
                PrintLine(fileNO, " 0 ")
            Else
                PrintLine(fileNO, " 1 ")
            End If
            If Check劣化点数８.Checked = False Then
                PrintLine(fileNO, " 0 ")
            Else
                PrintLine(fileNO, " 1 ")
            End If
            If Check劣化点数９.Checked = False Then
                PrintLine(fileNO, " 0 ")
            Else
                PrintLine(fileNO, " 1 ")
            End If
            If Check劣化点数１０.Checked = False Then
                PrintLine(fileNO, " 0 ")
            Else
                PrintLine(fileNO, " 1 ")
            End If
            If Check劣化点数１１.Checked = False Then
                PrintLine(fileNO, " 0 ")
            Else
                PrintLine(fileNO, " 1 ")
            End If
            If Check劣化点数１２.Checked = False Then
                PrintLine(fileNO, " 0 ")
            Else
                PrintLine(fileNO, " 1 ")
            End If
            If Check劣化点数１３.Checked = False Then
                PrintLine(fileNO, " 0 ")
            Else
                PrintLine(fileNO, " 1 ")
            End If

            ' The next line holds two values formatted to two decimals and separated by ten
            ' spaces. The first value is DfRekkaKeisu only when SindanNaiyoChk is 1 and
            ' DfRekkaKeisu is positive; otherwise both values come from the label. Example: 0.9
            ' with a label of 0.85 gives " 0.90          0.85 ".
            If SindanNaiyoChk = 1 Then
                If DfRekkaKeisu > 0 Then
                    name1 = " " & Format(DfRekkaKeisu, "0.00") & "          " & Format(Val(Label劣化計算値.Text), "0.00") & " "
                Else
                    name1 = " " & Format(Val(Label劣化計算値.Text), "0.00") & "          " & Format(Val(Label劣化計算値.Text), "0.00") & " "
                End If
            Else
                name1 = " " & Format(Val(Label劣化計算値.Text), "0.00") & "          " & Format(Val(Label劣化計算値.Text), "0.00") & " "
            End If
            PrintLine(fileNO, name1)


            ' Each wall group is written as its count followed by four column blocks: all first X
            ' values, then all first Y values, then all second X values, then all second Y values.
            ' Example: two lines A and B give 2, A.x1, B.x1, A.y1, B.y1, A.x2, B.x2, A.y2, B.y2.
            PrintLine(fileNO, c(1))
            For II = 1 To c(1)
                PrintLine(fileNO, W1(II, 1))
            Next
            For II = 1 To c(1)
                PrintLine(fileNO, W1(II, 2))
            Next
            For II = 1 To c(1)
                PrintLine(fileNO, W1(II, 3))
            Next
            For II = 1 To c(1)
                PrintLine(fileNO, W1(II, 4))
            Next

            ' Group 2 is written only when Kaidate is not 0, and group 3 only when Kaidate is
            ' neither 0 nor 1. Lines of groups beyond that are collected but not exported.
            If Kaidate = 0 Then
            Else
                PrintLine(fileNO, c(2))
                For II = 1 To c(2)
                    PrintLine(fileNO, W2(II, 1))
                Next
                For II = 1 To c(2)
                    PrintLine(fileNO, W2(II, 2))
                Next
                For II = 1 To c(2)
                    PrintLine(fileNO, W2(II, 3))
                Next
                For II = 1 To c(2)
                    PrintLine(fileNO, W2(II, 4))
                Next
                If Kaidate = 1 Then
                Else
                    PrintLine(fileNO, c(3))
                    For II = 1 To c(3)
                        PrintLine(fileNO, W3(II, 1))
                    Next
                    For II = 1 To c(3)
                        PrintLine(fileNO, W3(II, 2))
                    Next
                    For II = 1 To c(3)
                        PrintLine(fileNO, W3(II, 3))
                    Next
                    For II = 1 To c(3)
                        PrintLine(fileNO, W3(II, 4))
                    Next
                End If
            End If

            ' The type 4 groups use the same layout with 14 column blocks per group, gated by
            ' Kaidate in the same way as the walls. A count of 0 writes just the count line,
            ' because the For loops then run zero times.
            PrintLine(fileNO, C2a(1))

            For II = 1 To C2a(1)
                PrintLine(fileNO, KOHO1(II, 1))
            Next
            For II = 1 To C2a(1)
                PrintLine(fileNO, KOHO1(II, 2))
            Next

            For II = 1 To C2a(1)
                PrintLine(fileNO, KOHO1(II, 3))
            Next

            For II = 1 To C2a(1)
                PrintLine(fileNO, KOHO1(II, 4))
            Next
            For II = 1 To C2a(1)
                PrintLine(fileNO, KOHO1(II, 5))
            Next
            For II = 1 To C2a(1)
                PrintLine(fileNO, KOHO1(II, 6))
            Next
            For II = 1 To C2a(1)
                PrintLine(fileNO, KOHO1(II, 7))
            Next
            For II = 1 To C2a(1)
                PrintLine(fileNO, KOHO1(II, 8))
            Next
            For II = 1 To C2a(1)
                PrintLine(fileNO, KOHO1(II, 9))
            Next
            For II = 1 To C2a(1)
                PrintLine(fileNO, KOHO1(II, 10))
            Next
            For II = 1 To C2a(1)
                PrintLine(fileNO, KOHO1(II, 11))
            Next
            For II = 1 To C2a(1)
                PrintLine(fileNO, KOHO1(II, 12))
            Next
            For II = 1 To C2a(1)
                PrintLine(fileNO, KOHO1(II, 13))
            Next
            For II = 1 To C2a(1)
                PrintLine(fileNO, KOHO1(II, 14))
            Next
            If Kaidate = 0 Then
            Else
                PrintLine(fileNO, C2a(2))
                For II = 1 To C2a(2)
                    PrintLine(fileNO, KOHO2a(II, 1))
                Next
                For II = 1 To C2a(2)
                    PrintLine(fileNO, KOHO2a(II, 2))
                Next

                For II = 1 To C2a(2)
                    PrintLine(fileNO, KOHO2a(II, 3))
                Next

                For II = 1 To C2a(2)
                    PrintLine(fileNO, KOHO2a(II, 4))
                Next
                For II = 1 To C2a(2)
                    PrintLine(fileNO, KOHO2a(II, 5))
                Next
                For II = 1 To C2a(2)
                    PrintLine(fileNO, KOHO2a(II, 6))
                Next
                For II = 1 To C2a(2)
                    PrintLine(fileNO, KOHO2a(II, 7))
                Next
                For II = 1 To C2a(2)
                    PrintLine(fileNO, KOHO2a(II, 8))
                Next
                For II = 1 To C2a(2)
                    PrintLine(fileNO, KOHO2a(II, 9))
                Next
                For II = 1 To C2a(2)
                    PrintLine(fileNO, KOHO2a(II, 10))
                Next
                For II = 1 To C2a(2)
                    PrintLine(fileNO, KOHO2a(II, 11))
                Next
                For II = 1 To C2a(2)
                    PrintLine(fileNO, KOHO2a(II, 12))
                Next
                For II = 1 To C2a(2)
                    PrintLine(fileNO, KOHO2a(II, 13))
                Next
                For II = 1 To C2a(2)
                    PrintLine(fileNO, KOHO2a(II, 14))
                Next
                If Kaidate = 1 Then
                Else

                    PrintLine(fileNO, C2a(3))
                    For II = 1 To C2a(3)
                        PrintLine(fileNO, KOHO3a(II, 1))
                    Next
                    For II = 1 To C2a(3)
                        PrintLine(fileNO, KOHO3a(II, 2))
                    Next

                    For II = 1 To C2a(3)
                        PrintLine(fileNO, KOHO3a(II, 3))
                    Next

                    For II = 1 To C2a(3)
                        PrintLine(fileNO, KOHO3a(II, 4))
                    Next
                    For II = 1 To C2a(3)
                        PrintLine(fileNO, KOHO3a(II, 5))
                    Next
                    For II = 1 To C2a(3)
                        PrintLine(fileNO, KOHO3a(II, 6))
                    Next
                    For II = 1 To C2a(3)
                        PrintLine(fileNO, KOHO3a(II, 7))
                    Next
                    For II = 1 To C2a(3)
                        PrintLine(fileNO, KOHO3a(II, 8))
                    Next
                    For II = 1 To C2a(3)
                        PrintLine(fileNO, KOHO3a(II, 9))
                    Next
                    For II = 1 To C2a(3)
                        PrintLine(fileNO, KOHO3a(II, 10))
                    Next
                    For II = 1 To C2a(3)
                        PrintLine(fileNO, KOHO3a(II, 11))
                    Next
                    For II = 1 To C2a(3)
                        PrintLine(fileNO, KOHO3a(II, 12))
                    Next
                    For II = 1 To C2a(3)
                        PrintLine(fileNO, KOHO3a(II, 13))
                    Next
                    For II = 1 To C2a(3)
                        PrintLine(fileNO, KOHO3a(II, 14))
                    Next
                End If
            End If

            ' Each type 6 group writes its count and, when the count is non-zero, four column
            ' blocks plus a fifth block of literal 0 lines, one per point. All type 6 groups are
            ' written before all type 74 groups.
            If TaiShindanKOHO = 2 Then
                PrintLine(fileNO, C3a(1))
                If C3a(1) = 0 Then
                Else
                    For II = 1 To C3a(1)
                        PrintLine(fileNO, KOHOO2(II, 1))
                    Next
                    For II = 1 To C3a(1)
                        PrintLine(fileNO, KOHOO2(II, 2))
                    Next
                    For II = 1 To C3a(1)
                        PrintLine(fileNO, KOHOO2(II, 3))
                    Next
                    For II = 1 To C3a(1)
                        PrintLine(fileNO, KOHOO2(II, 4))
                    Next
                    For II = 1 To C3a(1)
                        PrintLine(fileNO, " 0 ")
                    Next
                End If

                ' Groups 2 and 3 here follow the same Kaidate gating as the earlier sections.
                ' Counts for groups that are not exported are left out entirely rather than
                ' written as 0.
                If Kaidate = 0 Then
                Else
                    PrintLine(fileNO, C3a(2))
                    If C3a(2) = 0 Then
                    Else
                        For II = 1 To C3a(2)
                            PrintLine(fileNO, KOHOO3(II, 1))
                        Next
                        For II = 1 To C3a(2)
                            PrintLine(fileNO, KOHOO3(II, 2))
                        Next
                        For II = 1 To C3a(2)
                            PrintLine(fileNO, KOHOO3(II, 3))
                        Next
                        For II = 1 To C3a(2)
                            PrintLine(fileNO, KOHOO3(II, 4))
                        Next
                        For II = 1 To C3a(2)
                            PrintLine(fileNO, " 0 ")
                        Next
                    End If
                    If Kaidate = 1 Then
                    Else
                        PrintLine(fileNO, C3a(3))

                        If C3a(3) = 0 Then
                        Else
                            For II = 1 To C3a(3)
                                PrintLine(fileNO, KOHOO4(II, 1))
                            Next
                            For II = 1 To C3a(3)
                                PrintLine(fileNO, KOHOO4(II, 2))
                            Next
                            For II = 1 To C3a(3)
                                PrintLine(fileNO, KOHOO4(II, 3))
                            Next
                            For II = 1 To C3a(3)
                                PrintLine(fileNO, KOHOO4(II, 4))
                            Next
                            For II = 1 To C3a(3)
                                PrintLine(fileNO, " 0 ")
                            Next
                        End If
                    End If
                End If

                ' Type 74 groups use six column blocks: four coordinates, the packed code and the
                ' flag, the last two passed through Val.
                PrintLine(fileNO, C4a(1))
                If C4a(1) = 0 Then
                Else
                    For II = 1 To C4a(1)
                        PrintLine(fileNO, KOHO2(II, 1))
                    Next
                    For II = 1 To C4a(1)
                        PrintLine(fileNO, KOHO2(II, 2))
                    Next
                    For II = 1 To C4a(1)
                        PrintLine(fileNO, KOHO2(II, 3))
                    Next
                    For II = 1 To C4a(1)
                        PrintLine(fileNO, KOHO2(II, 4))
                    Next
                    For II = 1 To C4a(1)
                        PrintLine(fileNO, Val(KOHO2(II, 5)))
                    Next
                    For II = 1 To C4a(1)
                        PrintLine(fileNO, Val(KOHO2(II, 6)))
                    Next
                End If

                If Kaidate = 0 Then
                Else
                    PrintLine(fileNO, C4a(2))
                    If C4a(2) = 0 Then
                    Else
                        For II = 1 To C4a(2)
                            PrintLine(fileNO, KOHO3(II, 1))
                        Next
                        For II = 1 To C4a(2)
                            PrintLine(fileNO, KOHO3(II, 2))
                        Next
                        For II = 1 To C4a(2)
                            PrintLine(fileNO, KOHO3(II, 3))
                        Next
                        For II = 1 To C4a(2)
                            PrintLine(fileNO, KOHO3(II, 4))
                        Next
                        For II = 1 To C4a(2)
                            PrintLine(fileNO, Val(KOHO3(II, 5)))
                        Next
                        For II = 1 To C4a(2)
                            PrintLine(fileNO, Val(KOHO3(II, 6)))
                        Next
                    End If
                    If Kaidate = 1 Then
                    Else
                        PrintLine(fileNO, C4a(3))
                        If C4a(3) = 0 Then
                        Else
                            For II = 1 To C4a(3)
                                PrintLine(fileNO, KOHO4(II, 1))
                            Next
                            For II = 1 To C4a(3)
                                PrintLine(fileNO, KOHO4(II, 2))
                            Next
                            For II = 1 To C4a(3)
                                PrintLine(fileNO, KOHO4(II, 3))
                            Next
                            For II = 1 To C4a(3)
                                PrintLine(fileNO, KOHO4(II, 4))
                            Next
                            For II = 1 To C4a(3)
                                PrintLine(fileNO, Val(KOHO4(II, 5)))
                            Next
                            For II = 1 To C4a(3)
                                PrintLine(fileNO, Val(KOHO4(II, 6)))
                            Next
                        End If
                    End If
                End If
            Else
                ' Without the TaiShindanKOHO 2 mode, only zero counts are written: two per group
                ' present, so 2, 4 or 6 lines depending on Kaidate. Because every count is 0, this
                ' matches line for line what the branch above writes when all its groups are
                ' empty.
                PrintLine(fileNO, " 0 ")
                PrintLine(fileNO, " 0 ")
                If Kaidate = 0 Then
                Else
                    PrintLine(fileNO, " 0 ")
                    PrintLine(fileNO, " 0 ")
                    If Kaidate = 1 Then
                    Else
                        PrintLine(fileNO, " 0 ")
                        PrintLine(fileNO, " 0 ")
                    End If
                End If
            End If

            ' Ground, terrain and foundation options are each tested with a separate If rather
            ' than ElseIf, so each checked option writes its own line. The layout relies on
            ' exactly one option in each set being checked. Ground codes run 1 to 5, terrain codes
            ' 1 to 4 and foundation codes 1 to 8.
            If Radio地盤良い.Checked = True Then
                PrintLine(fileNO, " 1 ")
            End If

            If Radio地盤普通.Checked = True Then
                PrintLine(fileNO, " 2 ")
            End If

            If Radio地盤悪い１.Checked = True Then
                PrintLine(fileNO, " 3 ")
            End If

            If Radio地盤悪い２.Checked = True Then
                PrintLine(fileNO, " 4 ")
            End If

            If Radio地盤悪い３.Checked = True Then
                PrintLine(fileNO, " 5 ")
            End If


            If Radio地形平坦.Checked = True Then
                PrintLine(fileNO, " 1 ")
            End If

            If Radio地形がけ１.Checked = True Then
                PrintLine(fileNO, " 2 ")
            End If

            If Radio地形がけ２.Checked = True Then
                PrintLine(fileNO, " 3 ")
            End If

            If Radio地形がけ３.Checked = True Then
                PrintLine(fileNO, " 4 ")
            End If

            If Radio基礎鉄筋１.Checked = True Then
                PrintLine(fileNO, " 1 ")
            End If

            If Radio基礎鉄筋２.Checked = True Then
                PrintLine(fileNO, " 2 ")
            End If

            If Radio基礎無筋１.Checked = True Then
                PrintLine(fileNO, " 3 ")
            End If

            If Radio基礎無筋２.Checked = True Then
                PrintLine(fileNO, " 4 ")
            End If

            If Radio基礎無筋３.Checked = True Then
                PrintLine(fileNO, " 5 ")
            End If

            If Radio基礎玉石１.Checked = True Then
                PrintLine(fileNO, " 6 ")
            End If

            If Radio基礎玉石２.Checked = True Then
                PrintLine(fileNO, " 7 ")
            End If

            If Radio基礎その他.Checked = True Then
                PrintLine(fileNO, " 8 ")
            End If

            ' The four note fields share one line as quoted, comma-separated values, and the three
            ' survey date fields share the final line.
            WriteLine(fileNO, Text地盤注意事項.Text, Text地形注意事項.Text, Text基礎注意事項.Text, Textその他注意事項.Text)
            WriteLine(fileNO, Text調査年月日1.Text, Text調査年月日2.Text, Text調査年月日3.Text)

            ' The file must be closed before it is copied and deleted below.
            FileClose(fileNO)

1001:
            ' name2 is rebuilt from WEEDRIVE and FileName2, giving the same value as before the
            ' write.
            name2 = WEEDRIVE & "\" & FileName2

            ' The Templates copy is moved to name2 only when the file was written there. Any
            ' existing name2 is deleted first. With FozonHenkoChk2 set, System.IO copies with
            ' overwrite; otherwise the Visual Basic FileCopy and Kill pair is used. The Templates
            ' copy is removed either way.
            If savename = name3 Then
                If Dir(name2) <> "" Then System.IO.File.Delete(name2)
                If FozonHenkoChk2 = True Then
                    System.IO.File.Copy(name3, name2, True)
                    System.IO.File.Delete(name3)
                Else
                    FileCopy(name3, name2)
                    Kill(name3)
                End If
            End If

            ' The cursor is restored and the success message shown only after a complete write and
            ' move.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            System.Windows.Forms.MessageBox.Show("WEE2012用ＤＡＴＡは、出力完了しました。", "情報", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
        End If
        ' Exit Sub keeps normal completion from falling through into the error handler below.
        Exit Sub
1000:
        ' Error path: closes fileNO, restores the default cursor and shows a failure message, then
        ' returns.
        FileClose(fileNO)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        System.Windows.Forms.MessageBox.Show("WEE2012用ＤＡＴＡは、出力できません。", "情報", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
        Exit Sub
    End Sub
End Class
