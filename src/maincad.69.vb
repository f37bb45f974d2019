' Copies the form's radio-button and text-box choices into the fields JisinTiikiKeisu,
' JibanBairitu, TasetuTiku, SekisetuHukasa and DfTanpenWarimasi, so code that reads those fields
' should run after this. When no radio in a group is checked, that group's field keeps its earlier
' value.
Partial Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub GaiyoSettei3()
        If Radio地域係数10.Checked Then
            JisinTiikiKeisu = 1
        ElseIf Radio地域係数09.Checked Then
            JisinTiikiKeisu = 0.9
        ElseIf Radio地域係数08.Checked Then
            JisinTiikiKeisu = 0.8
        ElseIf Radio地域係数07.Checked Then
            JisinTiikiKeisu = 0.7
        ElseIf Radio地域係数他.Checked Then
            ' Val reads only leading numeric text, so blank or non-numeric input gives 0; that
            ' falls back to 1, which is also written back to the box.
            If Val(Text地域係数他.Text) > 0 Then
                JisinTiikiKeisu = Val(Text地域係数他.Text)
            Else
                JisinTiikiKeisu = 1
                Text地域係数他.Text = "1"
            End If
        End If

        If Radio地盤割増1.Checked Then
            JibanBairitu = 1
        ElseIf Radio地盤割増2.Checked Then
            If Val(Text地盤割増係数.Text) > 0 Then
                JibanBairitu = Val(Text地盤割増係数.Text)
            Else
                JibanBairitu = 1.5
                Text地盤割増係数.Text = "1.5"
            End If
        End If

        If Radio積雪一般.Checked Then
            TasetuTiku = 1
        ElseIf Radio積雪多雪.Checked Then
            TasetuTiku = 2
            If Val(Text最深積雪量.Text) > 0 Then
                ' The entry is divided by 100, so 150 gives 1.5; an entry of 0 or less resets the
                ' box to 100, giving 1.
                SekisetuHukasa = Val(Text最深積雪量.Text) / 100
            Else
                SekisetuHukasa = 1
                Text最深積雪量.Text = "100"
            End If
        End If

        If Radio平家建.Checked Then
            DfTanpenWarimasi(1) = 1
            DfTanpenWarimasi(2) = 1
        ElseIf Radio２階建.Checked Then
            ' Element 1 changes only when one of these radios is checked, otherwise it keeps its
            ' earlier value; element 2 is always set to 1.
            If Radio形状１階100.Checked Then
                DfTanpenWarimasi(1) = 1
            End If
            If Radio形状１階113.Checked Then
                DfTanpenWarimasi(1) = 1.13
            End If
            DfTanpenWarimasi(2) = 1
        ElseIf Radio３階建.Checked Then
            If Radio形状１階100.Checked Then
                DfTanpenWarimasi(1) = 1
            End If
            If Radio形状１階113.Checked Then
                DfTanpenWarimasi(1) = 1.13
            End If
            If Radio形状２階100.Checked Then
                DfTanpenWarimasi(2) = 1
            End If
            If Radio形状２階113.Checked Then
                DfTanpenWarimasi(2) = 1.13
            End If
        End If

    End Sub

End Class
