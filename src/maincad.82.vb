' Drives three rows of numbered checkboxes from the two age radio buttons. Radio築10年未満 makes the
' Check劣化１０未満 row active, and Radio築10年以上 makes the Check劣化１０以上 row active. In either mode, each
' checked box in the active row enables the Check劣化点数 box with the same number. The radio handler
' resets all rows to a starting state, and each Checked assignment that changes a value raises
' that box's CheckedChanged handler, so the reset cascades through the three checkbox handlers.
' LineShape133 to 136 are visible exactly while Check劣化１０未満 boxes 6, 7, 8 and 12 are hidden. Every
' path ends in RekkaKeisan, and the checkbox handlers also set HozonCHK to True.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Shared by both radio buttons, so one switch can raise it once for each radio whose state
    ''' changes. It branches on which radio is checked now, not on sender, so every run takes the
    ''' branch for the current selection. If neither radio is checked, neither branch runs and only
    ''' RekkaKeisan is called.
    ''' </summary>
    Private Sub Radio築10年未満_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio築10年未満.CheckedChanged, Radio築10年以上.CheckedChanged

        If Radio築10年未満.Checked = True Then

            '10年チェック
            Tiku10NenChk = 0


            ' Only nine of the thirteen 10未満 boxes are used in this mode. Boxes 6, 7, 8 and 12 are
            ' hidden just below and appear only after a 点数 box is checked.
            Check劣化１０未満１.Enabled = True
            Check劣化１０未満２.Enabled = True
            Check劣化１０未満３.Enabled = True
            Check劣化１０未満４.Enabled = True
            Check劣化１０未満５.Enabled = True
            Check劣化１０未満９.Enabled = True
            Check劣化１０未満１０.Enabled = True
            Check劣化１０未満１１.Enabled = True
            Check劣化１０未満１３.Enabled = True

            ' Checking these raises Check劣化１０未満_CheckedChanged, which re-syncs the 点数 boxes and
            ' sets HozonCHK. The radio handler itself never assigns HozonCHK.
            Check劣化１０未満１.Checked = True
            Check劣化１０未満２.Checked = True
            Check劣化１０未満３.Checked = True
            Check劣化１０未満４.Checked = True
            Check劣化１０未満５.Checked = True
            Check劣化１０未満９.Checked = True
            Check劣化１０未満１０.Checked = True
            Check劣化１０未満１１.Checked = True
            Check劣化１０未満１３.Checked = True

            ' These four are hidden but not unchecked here. Unchecking the 点数 boxes below can
            ' reach the 点数 handler, whose empty case unchecks them.
            Check劣化１０未満６.Visible = False
            Check劣化１０未満７.Visible = False
            Check劣化１０未満８.Visible = False
            Check劣化１０未満１２.Visible = False

            ' The inactive 10以上 row is disabled and cleared. Its handler is guarded by
            ' Radio築10年以上, so those unchecks only set HozonCHK and recalculate.
            Check劣化１０以上１.Enabled = False
            Check劣化１０以上２.Enabled = False
            Check劣化１０以上３.Enabled = False
            Check劣化１０以上４.Enabled = False
            Check劣化１０以上５.Enabled = False
            Check劣化１０以上６.Enabled = False
            Check劣化１０以上７.Enabled = False
            Check劣化１０以上８.Enabled = False
            Check劣化１０以上９.Enabled = False
            Check劣化１０以上１０.Enabled = False
            Check劣化１０以上１１.Enabled = False
            Check劣化１０以上１２.Enabled = False
            Check劣化１０以上１３.Enabled = False

            Check劣化１０以上１.Checked = False
            Check劣化１０以上２.Checked = False
            Check劣化１０以上３.Checked = False
            Check劣化１０以上４.Checked = False
            Check劣化１０以上５.Checked = False
            Check劣化１０以上６.Checked = False
            Check劣化１０以上７.Checked = False
            Check劣化１０以上８.Checked = False
            Check劣化１０以上９.Checked = False
            Check劣化１０以上１０.Checked = False
            Check劣化１０以上１１.Checked = False
            Check劣化１０以上１２.Checked = False
            Check劣化１０以上１３.Checked = False

            ' All thirteen 点数 boxes are enabled first. The 10未満 handler then disables any 点数 box
            ' whose partner is unchecked.
            Check劣化点数１.Enabled = True
            Check劣化点数２.Enabled = True
            Check劣化点数３.Enabled = True
            Check劣化点数４.Enabled = True
            Check劣化点数５.Enabled = True
            Check劣化点数６.Enabled = True
            Check劣化点数７.Enabled = True
            Check劣化点数８.Enabled = True
            Check劣化点数９.Enabled = True
            Check劣化点数１０.Enabled = True
            Check劣化点数１１.Enabled = True
            Check劣化点数１２.Enabled = True
            Check劣化点数１３.Enabled = True

            ' 点数 6, 7, 8 and 12 stay hidden until their 10未満 partners are checked. For those four
            ' numbers the 10未満 handler toggles Visible rather than Enabled.
            Check劣化点数６.Visible = False
            Check劣化点数７.Visible = False
            Check劣化点数８.Visible = False
            Check劣化点数１２.Visible = False


            ' Every mode switch starts with no 点数 box checked. This also makes the 点数 handler take
            ' its empty branch, hiding and clearing the extra four boxes.
            Check劣化点数１.Checked = False
            Check劣化点数２.Checked = False
            Check劣化点数３.Checked = False
            Check劣化点数４.Checked = False
            Check劣化点数５.Checked = False
            Check劣化点数６.Checked = False
            Check劣化点数７.Checked = False
            Check劣化点数８.Checked = False
            Check劣化点数９.Checked = False
            Check劣化点数１０.Checked = False
            Check劣化点数１１.Checked = False
            Check劣化点数１２.Checked = False
            Check劣化点数１３.Checked = False

            ' The lines are shown together with the four hidden 10未満 boxes. The 点数 handler keeps
            ' them in step afterwards.
            LineShape133.Visible = True
            LineShape134.Visible = True
            LineShape135.Visible = True
            LineShape136.Visible = True


            ' The active row's total label gets a fixed starting text, and the other two labels
            ' are blanked before RekkaKeisan runs.
            Label劣化１０未満計.Text = "20"
            Label劣化１０以上計.Text = ""
            Label劣化点数.Text = ""

            Label劣化１０未満計.Visible = True
            Label劣化１０以上計.Visible = False

        ElseIf Radio築10年以上.Checked = True Then


            '10年チェック
            Tiku10NenChk = 1


            ' The mirror image of the 10未満 branch: the 10未満 row is disabled and fully cleared.
            ' Unlike that branch, boxes 6, 7, 8 and 12 are unchecked directly here, not left to a
            ' cascade.
            Check劣化１０未満１.Enabled = False
            Check劣化１０未満２.Enabled = False
            Check劣化１０未満３.Enabled = False
            Check劣化１０未満４.Enabled = False
            Check劣化１０未満５.Enabled = False
            Check劣化１０未満９.Enabled = False
            Check劣化１０未満１０.Enabled = False
            Check劣化１０未満１１.Enabled = False
            Check劣化１０未満１３.Enabled = False

            Check劣化１０未満１.Checked = False
            Check劣化１０未満２.Checked = False
            Check劣化１０未満３.Checked = False
            Check劣化１０未満４.Checked = False
            Check劣化１０未満５.Checked = False
            Check劣化１０未満９.Checked = False
            Check劣化１０未満１０.Checked = False
            Check劣化１０未満１１.Checked = False
            Check劣化１０未満１３.Checked = False

            Check劣化１０未満６.Visible = False
            Check劣化１０未満７.Visible = False
            Check劣化１０未満８.Visible = False
            Check劣化１０未満１２.Visible = False

            Check劣化１０未満６.Checked = False
            Check劣化１０未満７.Checked = False
            Check劣化１０未満８.Checked = False
            Check劣化１０未満１２.Checked = False

            ' All thirteen 10以上 boxes are used in this mode. There is no hidden subset, so 点数 6,
            ' 7, 8 and 12 are made visible below.
            Check劣化１０以上１.Enabled = True
            Check劣化１０以上２.Enabled = True
            Check劣化１０以上３.Enabled = True
            Check劣化１０以上４.Enabled = True
            Check劣化１０以上５.Enabled = True
            Check劣化１０以上６.Enabled = True
            Check劣化１０以上７.Enabled = True
            Check劣化１０以上８.Enabled = True
            Check劣化１０以上９.Enabled = True
            Check劣化１０以上１０.Enabled = True
            Check劣化１０以上１１.Enabled = True
            Check劣化１０以上１２.Enabled = True
            Check劣化１０以上１３.Enabled = True

            ' Each of these changes raises Check劣化１０以上_CheckedChanged, which enables the matching
            ' 点数 box.
            Check劣化１０以上１.Checked = True
            Check劣化１０以上２.Checked = True
            Check劣化１０以上３.Checked = True
            Check劣化１０以上４.Checked = True
            Check劣化１０以上５.Checked = True
            Check劣化１０以上６.Checked = True
            Check劣化１０以上７.Checked = True
            Check劣化１０以上８.Checked = True
            Check劣化１０以上９.Checked = True
            Check劣化１０以上１０.Checked = True
            Check劣化１０以上１１.Checked = True
            Check劣化１０以上１２.Checked = True
            Check劣化１０以上１３.Checked = True

            Check劣化点数１.Enabled = True
            Check劣化点数２.Enabled = True
            Check劣化点数３.Enabled = True
            Check劣化点数４.Enabled = True
            Check劣化点数５.Enabled = True
            Check劣化点数６.Enabled = True
            Check劣化点数７.Enabled = True
            Check劣化点数８.Enabled = True
            Check劣化点数９.Enabled = True
            Check劣化点数１０.Enabled = True
            Check劣化点数１１.Enabled = True
            Check劣化点数１２.Enabled = True
            Check劣化点数１３.Enabled = True

            Check劣化点数６.Visible = True
            Check劣化点数７.Visible = True
            Check劣化点数８.Visible = True
            Check劣化点数１２.Visible = True

            ' Clearing 点数 here raises the 点数 handler. Its body only acts in 10未満 mode, so in this
            ' branch it just sets HozonCHK and recalculates.
            Check劣化点数１.Checked = False
            Check劣化点数２.Checked = False
            Check劣化点数３.Checked = False
            Check劣化点数４.Checked = False
            Check劣化点数５.Checked = False
            Check劣化点数６.Checked = False
            Check劣化点数７.Checked = False
            Check劣化点数８.Checked = False
            Check劣化点数９.Checked = False
            Check劣化点数１０.Checked = False
            Check劣化点数１１.Checked = False
            Check劣化点数１２.Checked = False
            Check劣化点数１３.Checked = False

            ' The four 10未満 extras are hidden in this mode, so the lines are shown to stay
            ' consistent with them.
            LineShape133.Visible = True
            LineShape134.Visible = True
            LineShape135.Visible = True
            LineShape136.Visible = True

            ' This branch places the fixed starting text in the 10以上 total label instead.
            Label劣化１０未満計.Text = ""
            Label劣化１０以上計.Text = "24"
            Label劣化点数.Text = ""

            Label劣化１０未満計.Visible = False
            Label劣化１０以上計.Visible = True
        End If

        ' Runs after all cascaded handlers have finished, so the recalculation sees the final
        ' state of every box.
        Call RekkaKeisan()
    End Sub

    ''' <summary>
    ''' Any change to one 10未満 box re-syncs all thirteen pairs, not just the sender's pair. That
    ''' makes the result independent of which box fired.
    ''' </summary>
    Private Sub Check劣化１０未満_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Check劣化１０未満１.CheckedChanged, Check劣化１０未満２.CheckedChanged, Check劣化１０未満３.CheckedChanged, _
        Check劣化１０未満４.CheckedChanged, Check劣化１０未満５.CheckedChanged, Check劣化１０未満９.CheckedChanged, Check劣化１０未満６.CheckedChanged, Check劣化１０未満７.CheckedChanged, Check劣化１０未満８.CheckedChanged, _
        Check劣化１０未満１０.CheckedChanged, Check劣化１０未満１１.CheckedChanged, Check劣化１０未満１３.CheckedChanged, Check劣化１０未満１２.CheckedChanged
        ' In 10以上 mode this row is disabled, and the pair sync is skipped so it does not overwrite
        ' the 10以上 row's control of the 点数 boxes.
        If Radio築10年未満.Checked = True Then

            ' For numbers 1 to 5, 9, 10, 11 and 13, an unchecked partner disables the 点数 box and
            ' also unchecks it. A disabled box therefore never carries a checked state into
            ' RekkaKeisan.
            If Check劣化１０未満１.Checked = True Then
                Check劣化点数１.Enabled = True
            Else
                Check劣化点数１.Enabled = False
                Check劣化点数１.Checked = False
            End If

            If Check劣化１０未満２.Checked = True Then
                Check劣化点数２.Enabled = True
            Else
                Check劣化点数２.Enabled = False
                Check劣化点数２.Checked = False
            End If

            If Check劣化１０未満３.Checked = True Then
                Check劣化点数３.Enabled = True
            Else
                Check劣化点数３.Enabled = False
                Check劣化点数３.Checked = False
            End If

            If Check劣化１０未満４.Checked = True Then
                Check劣化点数４.Enabled = True
            Else
                Check劣化点数４.Enabled = False
                Check劣化点数４.Checked = False
            End If

            If Check劣化１０未満５.Checked = True Then
                Check劣化点数５.Enabled = True
            Else
                Check劣化点数５.Enabled = False
                Check劣化点数５.Checked = False
            End If

            If Check劣化１０未満９.Checked = True Then
                Check劣化点数９.Enabled = True
            Else
                Check劣化点数９.Enabled = False
                Check劣化点数９.Checked = False
            End If

            If Check劣化１０未満１０.Checked = True Then
                Check劣化点数１０.Enabled = True
            Else
                Check劣化点数１０.Enabled = False
                Check劣化点数１０.Checked = False
            End If

            If Check劣化１０未満１１.Checked = True Then
                Check劣化点数１１.Enabled = True
            Else
                Check劣化点数１１.Enabled = False
                Check劣化点数１１.Checked = False
            End If

            If Check劣化１０未満１３.Checked = True Then
                Check劣化点数１３.Enabled = True
            Else
                Check劣化点数１３.Enabled = False
                Check劣化点数１３.Checked = False
            End If

            ' For the four extra numbers, the pairing drives Visible. For example, checking
            ' Check劣化１０未満６ shows Check劣化点数６, and unchecking it hides and clears that 点数 box.
            If Check劣化１０未満６.Checked = True Then
                Check劣化点数６.Visible = True
            Else
                Check劣化点数６.Visible = False
                Check劣化点数６.Checked = False
            End If

            If Check劣化１０未満７.Checked = True Then
                Check劣化点数７.Visible = True
            Else
                Check劣化点数７.Visible = False
                Check劣化点数７.Checked = False
            End If

            If Check劣化１０未満８.Checked = True Then
                Check劣化点数８.Visible = True
            Else
                Check劣化点数８.Visible = False
                Check劣化点数８.Checked = False
            End If

            If Check劣化１０未満１２.Checked = True Then
                Check劣化点数１２.Visible = True
            Else
                Check劣化点数１２.Visible = False
                Check劣化点数１２.Checked = False
            End If

        End If

        ' Set on every change, including changes made by code while the radio handler resets the
        ' rows.
        HozonCHK = True
        Call RekkaKeisan()
    End Sub

    ''' <summary>
    ''' Same pair re-sync as the 10未満 handler, but over all thirteen numbers. Every pair uses
    ''' Enabled here, because none of the 10以上 boxes are hidden.
    ''' </summary>
    Private Sub Check劣化１０以上_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Check劣化１０以上１.CheckedChanged, Check劣化１０以上２.CheckedChanged, Check劣化１０以上３.CheckedChanged, Check劣化１０以上４.CheckedChanged, Check劣化１０以上５.CheckedChanged, _
         Check劣化１０以上６.CheckedChanged, Check劣化１０以上７.CheckedChanged, Check劣化１０以上８.CheckedChanged, Check劣化１０以上９.CheckedChanged, Check劣化１０以上１０.CheckedChanged, _
         Check劣化１０以上１１.CheckedChanged, Check劣化１０以上１２.CheckedChanged, Check劣化１０以上１３.CheckedChanged
        ' In 10未満 mode this row is disabled and cleared, so the sync is skipped to leave the 10未満
        ' pairing in charge.
        If Radio築10年以上.Checked = True Then

            ' Unchecking a 10以上 box disables and clears its 点数 box. That uncheck raises the 点数
            ' handler, which does nothing visible in this mode.
            If Check劣化１０以上１.Checked = True Then
                Check劣化点数１.Enabled = True
            Else
                Check劣化点数１.Enabled = False
                Check劣化点数１.Checked = False
            End If

            If Check劣化１０以上２.Checked = True Then
                Check劣化点数２.Enabled = True
            Else
                Check劣化点数２.Enabled = False
                Check劣化点数２.Checked = False
            End If

            If Check劣化１０以上３.Checked = True Then
                Check劣化点数３.Enabled = True
            Else
                Check劣化点数３.Enabled = False
                Check劣化点数３.Checked = False
            End If

            If Check劣化１０以上４.Checked = True Then
                Check劣化点数４.Enabled = True
            Else
                Check劣化点数４.Enabled = False
                Check劣化点数４.Checked = False
            End If

            If Check劣化１０以上５.Checked = True Then
                Check劣化点数５.Enabled = True
            Else
                Check劣化点数５.Enabled = False
                Check劣化点数５.Checked = False
            End If

            If Check劣化１０以上６.Checked = True Then
                Check劣化点数６.Enabled = True
            Else
                Check劣化点数６.Enabled = False
                Check劣化点数６.Checked = False
            End If

            If Check劣化１０以上７.Checked = True Then
                Check劣化点数７.Enabled = True
            Else
                Check劣化点数７.Enabled = False
                Check劣化点数７.Checked = False
            End If

            If Check劣化１０以上８.Checked = True Then
                Check劣化点数８.Enabled = True
            Else
                Check劣化点数８.Enabled = False
                Check劣化点数８.Checked = False
            End If

            If Check劣化１０以上９.Checked = True Then
                Check劣化点数９.Enabled = True
            Else
                Check劣化点数９.Enabled = False
                Check劣化点数９.Checked = False
            End If

            If Check劣化１０以上１０.Checked = True Then
                Check劣化点数１０.Enabled = True
            Else
                Check劣化点数１０.Enabled = False
                Check劣化点数１０.Checked = False
            End If

            If Check劣化１０以上１１.Checked = True Then
                Check劣化点数１１.Enabled = True
            Else
                Check劣化点数１１.Enabled = False
                Check劣化点数１１.Checked = False
            End If

            If Check劣化１０以上１２.Checked = True Then
                Check劣化点数１２.Enabled = True
            Else
                Check劣化点数１２.Enabled = False
                Check劣化点数１２.Checked = False
            End If

            If Check劣化１０以上１３.Checked = True Then
                Check劣化点数１３.Enabled = True
            Else
                Check劣化点数１３.Enabled = False
                Check劣化点数１３.Checked = False
            End If

        End If


        ' This runs even when the guard above skipped the sync, for example while the 10未満 branch
        ' of the radio handler clears this row.
        HozonCHK = True
        Call RekkaKeisan()
    End Sub

    ''' <summary>
    ''' Controls when the four extra 10未満 boxes appear. Changes made here can raise this same
    ''' handler again. Re-entry stops because assigning a Checked value a box already has raises no
    ''' event.
    ''' </summary>
    Private Sub Check劣化点数_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Check劣化点数１.CheckedChanged, Check劣化点数２.CheckedChanged, _
        Check劣化点数３.CheckedChanged, Check劣化点数４.CheckedChanged, Check劣化点数５.CheckedChanged, Check劣化点数９.CheckedChanged, Check劣化点数１３.CheckedChanged, _
        Check劣化点数１０.CheckedChanged, Check劣化点数１１.CheckedChanged, Check劣化点数１２.CheckedChanged, Check劣化点数６.CheckedChanged, Check劣化点数７.CheckedChanged, Check劣化点数８.CheckedChanged

        ' In 10以上 mode the extras are controlled by the radio handler alone, so this handler only
        ' recalculates.
        If Radio築10年未満.Checked = True Then

            ' Only the nine primary 点数 boxes count. A checked 点数 box 6, 7, 8 or 12 does not by
            ' itself keep the extras shown.
            If Check劣化点数１.Checked = True Or Check劣化点数２.Checked = True Or _
                Check劣化点数３.Checked = True Or Check劣化点数４.Checked = True Or _
                Check劣化点数５.Checked = True Or Check劣化点数９.Checked = True Or _
                Check劣化点数１０.Checked = True Or Check劣化点数１１.Checked = True Or _
                Check劣化点数１３.Checked = True Then

                ' For example, checking Check劣化点数３ makes this condition true: the four extra 10未満
                ' boxes appear and the lines are hidden. Their 点数 partners stay hidden until each
                ' extra box is checked.
                Check劣化１０未満６.Visible = True
                Check劣化１０未満７.Visible = True
                Check劣化１０未満８.Visible = True
                Check劣化１０未満１２.Visible = True

                LineShape133.Visible = False
                LineShape134.Visible = False
                LineShape135.Visible = False
                LineShape136.Visible = False

            Else

                ' Continuing the example, unchecking Check劣化点数３ while no other primary box is
                ' checked lands here. The extras are hidden and cleared.
                Check劣化１０未満６.Visible = False
                Check劣化１０未満７.Visible = False
                Check劣化１０未満８.Visible = False
                Check劣化１０未満１２.Visible = False

                ' Each uncheck here also raises the 10未満 handler, which already hides and clears
                ' the matching 点数 box. The assignments below make sure of the same state either
                ' way.
                Check劣化１０未満６.Checked = False
                Check劣化１０未満７.Checked = False
                Check劣化１０未満８.Checked = False
                Check劣化１０未満１２.Checked = False

                ' The 点数 partners of the extras are hidden and cleared too, so no stale check
                ' remains on an invisible box.
                Check劣化点数６.Visible = False
                Check劣化点数７.Visible = False
                Check劣化点数８.Visible = False
                Check劣化点数１２.Visible = False

                Check劣化点数６.Checked = False
                Check劣化点数７.Checked = False
                Check劣化点数８.Checked = False
                Check劣化点数１２.Checked = False


                ' The lines return whenever the extras are hidden, matching the state the radio
                ' handler sets up.
                LineShape133.Visible = True
                LineShape134.Visible = True
                LineShape135.Visible = True
                LineShape136.Visible = True

            End If


        End If

        ' Runs in both modes and both branches, so every 点数 change is reflected in HozonCHK and
        ' the recalculated totals.
        HozonCHK = True
        Call RekkaKeisan()
    End Sub

End Class
