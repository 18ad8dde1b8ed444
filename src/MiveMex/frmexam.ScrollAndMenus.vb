' Lays out, scrolls and resets the exam form's question controls, and handles its menus and
' closing. The layout methods stack labels by chaining each control's Top to the previous
' control's Top plus Height, and read shared form state: strQuestType picks the branch,
' intfontsize the font, intansopt the option count, and the flags gblnrevbutclk and gblnResOpen
' pick which extra labels are shown. setfontfor_dragtype2ques must run first for drag-drop
' questions, because it fills mxquswt and mxqusht through assignwidthandheight_todragtype2ctls and
' places lblcoransrev, which the scroll handler and setfontfordragtype2ctlsinresmode build on. The
' reset and show methods also read and write the database through con, keyed by gintqid.
Imports System.Data.OleDb

Partial Public Class frmexam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives every visible drag-drop label the current font with AutoSize on, then lays out the two
    ''' label columns and, depending on the flags, the lblcoransrev caption and a second pair of
    ''' columns below it. The visible counts it gathers serve as the index of the last label in each
    ''' column, so visible labels are taken to run from index 0 without gaps.
    ''' </summary>
    Private Sub setfontfor_dragtype2ques()
        Dim x As Integer
        Dim lnrevquescnt As Integer = 0
        Dim lnsaquescnt As Integer = 0
        Dim lnrevanscnt As Integer
        Dim lnsaanscnt As Integer = 0
        ' The size fields are zeroed before assignwidthandheight_todragtype2ctls runs; afterwards
        ' mxquswt and mxqusht are the size given to every visible lbldragtype2qusrev and
        ' lbldragtype2ansrev label below.
        tmpmaxquslen = 0
        tmpmaxanslen = 0
        mxansht = 0
        mxanswt = 0
        mxquswt = 0
        mxqusht = 0
        For x = 0 To 9
            If lbldragtype2qus(x).Visible = True Then
                lbldragtype2qus(x).Font = New Font("Microsoft Sans Serif", intfontsize, FontStyle.Regular)
                lbldragtype2qus(x).AutoSize = True
                lnsaquescnt = lnsaquescnt + 1
            End If
        Next x
        For x = 0 To 9
            If lbldragtype2ans(x).Visible = True Then
                lbldragtype2ans(x).Font = New Font("Microsoft Sans Serif", intfontsize, FontStyle.Regular)
                lbldragtype2ans(x).AutoSize = True
                lnsaanscnt = lnsaanscnt + 1
            End If
        Next x
        ' Runs after every visible label has its new font, and before the code below reads their
        ' Top and Height to place the caption.
        assignwidthandheight_todragtype2ctls()
        If gblnrevbutclk = True Then
            lblcoransrev.Font = New Font("Microsoft Sans Serif", intfontsize, FontStyle.Regular)
            ' The caption goes 10 px under the longer column. For example, with 4 visible answers
            ' and 3 visible questions it goes under lbldragtype2ans(3). On a tie it goes under the
            ' question column.
            If lnsaanscnt > lnsaquescnt Then
                lblcoransrev.Top = lbldragtype2ans(lnsaanscnt - 1).Top + lbldragtype2ans(lnsaanscnt - 1).Height + 10
            Else
                lblcoransrev.Top = lbldragtype2qus(lnsaquescnt - 1).Top + lbldragtype2qus(lnsaquescnt - 1).Height + 10
            End If
            ' This column starts 10 px under the caption and steps down by each label's height
            ' plus 10. Every label gets the same fixed size, so the step is mxqusht + 10.
            For x = 0 To 9
                If lbldragtype2qusrev(x).Visible = True Then
                    lbldragtype2qusrev(x).Font = New Font("Microsoft Sans Serif", intfontsize, FontStyle.Regular)
                    lbldragtype2qusrev(x).Size = New System.Drawing.Size(mxquswt, mxqusht)
                    If x = 0 Then
                        lbldragtype2qusrev(x).Left = lblcoransrev.Left
                        lbldragtype2qusrev(x).Top = lblcoransrev.Top + lblcoransrev.Height + 10
                    Else
                        lbldragtype2qusrev(x).Left = lbldragtype2qusrev(x - 1).Left
                        lbldragtype2qusrev(x).Top = lbldragtype2qusrev(x - 1).Top + lbldragtype2qusrev(x - 1).Height + 10
                    End If
                    lnrevquescnt = lnrevquescnt + 1

                End If
            Next x
            ' The answer column of the second pair lines up with lbldragtype2qusrev(0): same Top,
            ' and its Left sits 100 px past that label's right edge. It depends on the question
            ' loop above having placed label 0 first.
            For x = 0 To 9
                If lbldragtype2ansrev(x).Visible = True Then
                    lbldragtype2ansrev(x).Font = New Font("Microsoft Sans Serif", intfontsize, FontStyle.Regular)
                    lbldragtype2ansrev(x).Size = New System.Drawing.Size(mxquswt, mxqusht)
                    If x = 0 Then
                        lbldragtype2ansrev(x).Left = lbldragtype2qusrev(0).Left + lbldragtype2qusrev(0).Width + 100
                        lbldragtype2ansrev(x).Top = lbldragtype2qusrev(0).Top
                    Else
                        lbldragtype2ansrev(x).Left = lbldragtype2ansrev(x - 1).Left
                        lbldragtype2ansrev(x).Top = lbldragtype2ansrev(x - 1).Top + lbldragtype2ansrev(x - 1).Height + 10
                    End If
                    lnrevanscnt = lnrevanscnt + 1
                End If
            Next x
        ElseIf gblnResOpen = True Then
            lnrevquescnt = 0
            lnrevanscnt = 0
            If strQuestType = "DT2" Then
                If checkansfor_dragdroptype2ques() = False Then
                    lblcoransrev.Font = New Font("Microsoft Sans Serif", intfontsize, FontStyle.Regular)
                    If lnsaanscnt > lnsaquescnt Then
                        lblcoransrev.Top = lbldragtype2ans(lnsaanscnt - 1).Top + lbldragtype2ans(lnsaanscnt - 1).Height + 10
                    Else
                        lblcoransrev.Top = lbldragtype2qus(lnsaquescnt - 1).Top + lbldragtype2qus(lnsaquescnt - 1).Height + 10
                    End If
                    setfontfordragtype2ctlsinresmode()
                Else
                End If
            ElseIf strQuestType = "DT3" Then
                If checkansfor_dragdroptype3ques() = False Then
                    lblcoransrev.Font = New Font("Microsoft Sans Serif", intfontsize, FontStyle.Regular)
                    If lnsaanscnt > lnsaquescnt Then
                        lblcoransrev.Top = lbldragtype2ans(lnsaanscnt - 1).Top + lbldragtype2ans(lnsaanscnt - 1).Height + 10
                    Else
                        lblcoransrev.Top = lbldragtype2qus(lnsaquescnt - 1).Top + lbldragtype2qus(lnsaquescnt - 1).Height + 10
                    End If
                    setfontfordragtype2ctlsinresmode()
                Else
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same stacking rules as the gblnrevbutclk branch of setfontfor_dragtype2ques. Before
    ''' calling it, lblcoransrev must already have its font and Top, and mxquswt and mxqusht must be
    ''' set, because every position here chains from the caption and every size comes from those
    ''' fields.
    ''' </summary>
    Private Sub setfontfordragtype2ctlsinresmode()
        Dim lnrevquescnt As Integer = 0
        Dim lnrevanscnt As Integer = 0
        Dim x As Integer
        For x = 0 To 9
            If lbldragtype2qusrev(x).Visible = True Then
                lbldragtype2qusrev(x).Font = New Font("Microsoft Sans Serif", intfontsize, FontStyle.Regular)
                lbldragtype2qusrev(x).Size = New System.Drawing.Size(mxquswt, mxqusht)
                If x = 0 Then
                    lbldragtype2qusrev(x).Left = lblcoransrev.Left
                    lbldragtype2qusrev(x).Top = lblcoransrev.Top + lblcoransrev.Height + 10
                Else
                    lbldragtype2qusrev(x).Left = lbldragtype2qusrev(x - 1).Left
                    lbldragtype2qusrev(x).Top = lbldragtype2qusrev(x - 1).Top + lbldragtype2qusrev(x - 1).Height + 10
                End If
                lnrevquescnt = lnrevquescnt + 1

            End If
        Next x
        For x = 0 To 9
            If lbldragtype2ansrev(x).Visible = True Then
                lbldragtype2ansrev(x).Font = New Font("Microsoft Sans Serif", intfontsize, FontStyle.Regular)
                lbldragtype2ansrev(x).Size = New System.Drawing.Size(mxquswt, mxqusht)
                If x = 0 Then
                    lbldragtype2ansrev(x).Left = lbldragtype2qusrev(0).Left + lbldragtype2qusrev(0).Width + 100
                    lbldragtype2ansrev(x).Top = lbldragtype2qusrev(0).Top
                Else
                    lbldragtype2ansrev(x).Left = lbldragtype2ansrev(x - 1).Left
                    lbldragtype2ansrev(x).Top = lbldragtype2ansrev(x - 1).Top + lbldragtype2ansrev(x - 1).Height + 10
                End If
                lnrevanscnt = lnrevanscnt + 1
            End If
        Next x
    End Sub

    ''' <summary>
    ''' Rebuilds the vertical chain of Top values from an anchor label: lblmcsaques for S, M and
    ''' DT2, and lbltestletquesdes for TL. It never reads the scrollbar value, so whatever moved the
    ''' anchor carries all dependent controls along with it.
    ''' </summary>
    Private Sub vscrques_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim x As Integer
        Dim count As Integer
        Dim lnsaquescnt As Integer
        If (strQuestType = "S") Or (strQuestType = "M") Then
            If strQuestType = "S" Then
                ' The first option goes 10 px under the question and later options go 5 px under
                ' the one before. The radio button is nudged down 5 px for font sizes 12 and 14
                ' and 2 px otherwise; for example, a label at Top 200 with size 14 gives a radio
                ' at 205.
                For x = 0 To intansopt - 1
                    If x = 0 Then
                        lblmcsaans(x).Top = lblmcsaques.Top + lblmcsaques.Height + 10
                        If intfontsize = 12 Or intfontsize = 14 Then
                            rdomcsa(x).Top = lblmcsaans(x).Top + 5
                        Else
                            rdomcsa(x).Top = lblmcsaans(x).Top + 2
                        End If
                    Else
                        lblmcsaans(x).Top = lblmcsaans(x - 1).Top + lblmcsaans(x - 1).Height + 5
                        If intfontsize = 12 Or intfontsize = 14 Then
                            rdomcsa(x).Top = lblmcsaans(x).Top + 5
                        Else
                            rdomcsa(x).Top = lblmcsaans(x).Top + 2
                        End If
                    End If
                Next x
            End If
            If strQuestType = "M" Then
                ' Places the check boxes the same way as the radio buttons in the S branch,
                ' sharing the lblmcsaans labels.
                For x = 0 To intansopt - 1
                    If x = 0 Then
                        lblmcsaans(x).Top = lblmcsaques.Top + lblmcsaques.Height + 10
                        If intfontsize = 12 Or intfontsize = 14 Then
                            chkmcma(x).Top = lblmcsaans(x).Top + 5
                        Else
                            chkmcma(x).Top = lblmcsaans(x).Top + 2
                        End If
                    Else
                        lblmcsaans(x).Top = lblmcsaans(x - 1).Top + lblmcsaans(x - 1).Height + 5
                        If intfontsize = 12 Or intfontsize = 14 Then
                            chkmcma(x).Top = lblmcsaans(x).Top + 5
                        Else
                            chkmcma(x).Top = lblmcsaans(x).Top + 2
                        End If
                    End If
                Next x
            End If
            If gblnrevbutclk = True Then
                ' The explanation goes 20 px under the last option label, which requires intansopt
                ' to be at least 1.
                lblexplnrev.Top = lblmcsaans(intansopt - 1).Top + lblmcsaans(intansopt - 1).Height + 20
            End If
        ElseIf strQuestType = "TL" Then
            ' Question text goes directly under its description and the picture directly under the
            ' text, with no gap.
            lbltestletques.Top = lbltestletquesdes.Top + lbltestletquesdes.Height
            pictestletques.Top = lbltestletques.Top + lbltestletques.Height
        ElseIf strQuestType = "DT2" Then
            ' The question column starts 20 px under lblmcsaques and the answer column starts
            ' level with question 0. Both then step by height plus 10.
            For x = 0 To 9
                If lbldragtype2qus(x).Visible = True Then
                    If x = 0 Then
                        lbldragtype2qus(x).Top = lblmcsaques.Top + lblmcsaques.Height + 20
                    Else
                        lbldragtype2qus(x).Top = lbldragtype2qus(x - 1).Top + lbldragtype2qus(x - 1).Height + 10
                    End If
                End If
            Next
            For x = 0 To 9
                If lbldragtype2ans(x).Visible = True Then
                    If x = 0 Then
                        lbldragtype2ans(x).Top = lbldragtype2qus(0).Top
                    Else
                        lbldragtype2ans(x).Top = lbldragtype2ans(x - 1).Top + lbldragtype2ans(x - 1).Height + 10
                    End If
                End If
            Next x
            If gblnrevbutclk = True Then
                count = 0
                lnsaquescnt = 0
                ' One pass counts the visible labels in both columns; the counts are used as
                ' indexes of the last visible label.
                For x = 0 To 9
                    If lbldragtype2qus(x).Visible = True Then
                        lnsaquescnt = lnsaquescnt + 1
                    End If
                    If lbldragtype2ans(x).Visible = True Then
                        count = count + 1
                    End If
                Next x


                ' The caption goes under the last visible label of the longer column, found by
                ' counting visible labels. This assumes they are contiguous from index 0 and at
                ' least one question label is visible.
                If count > lnsaquescnt Then
                    lblcoransrev.Top = lbldragtype2ans(count - 1).Top + lbldragtype2ans(count - 1).Height + 10
                Else
                    lblcoransrev.Top = lbldragtype2qus(lnsaquescnt - 1).Top + lbldragtype2qus(lnsaquescnt - 1).Height + 10
                End If
                ' count is reused here to count the visible question labels of the second pair, so
                ' that lblexplnrev can be placed under the last of them.
                count = 0

                For x = 0 To 9
                    If lbldragtype2qusrev(x).Visible = True Then
                        If x = 0 Then
                            lbldragtype2qusrev(x).Top = lblcoransrev.Top + lblcoransrev.Height + 10
                        Else
                            lbldragtype2qusrev(x).Top = lbldragtype2qusrev(x - 1).Top + lbldragtype2qusrev(x - 1).Height + 10
                        End If
                        count = count + 1
                    End If
                    If lbldragtype2ansrev(x).Visible = True Then
                        If x = 0 Then
                            lbldragtype2ansrev(x).Top = lbldragtype2qusrev(0).Top
                        Else
                            lbldragtype2ansrev(x).Top = lbldragtype2ansrev(x - 1).Top + lbldragtype2ansrev(x - 1).Height + 10
                        End If
                    End If
                Next x
                ' For example, with 3 visible labels the explanation goes 10 px under
                ' lbldragtype2qusrev(2). If none are visible, count stays 0 and the index is -1.
                lblexplnrev.Top = lbldragtype2qusrev(count - 1).Top + lbldragtype2qusrev(count - 1).Height + 10
            ElseIf gblnResOpen = True Then
                ' Repeats the layout above for gblnResOpen, but only when the answer check returns
                ' False, and lblexplnrev is not moved.
                If checkansfor_dragdroptype2ques() = False Then
                    count = 0
                    lnsaquescnt = 0
                    For x = 0 To 9
                        If lbldragtype2qus(x).Visible = True Then
                            lnsaquescnt = lnsaquescnt + 1
                        End If
                        If lbldragtype2ans(x).Visible = True Then
                            count = count + 1
                        End If
                    Next x
                    ' The caption goes under the longer column, as in review mode.
                    If count > lnsaquescnt Then
                        lblcoransrev.Top = lbldragtype2ans(count - 1).Top + lbldragtype2ans(count - 1).Height + 10
                    Else
                        lblcoransrev.Top = lbldragtype2qus(lnsaquescnt - 1).Top + lbldragtype2qus(lnsaquescnt - 1).Height + 10
                    End If
                    count = 0

                    For x = 0 To 9
                        If lbldragtype2qusrev(x).Visible = True Then
                            If x = 0 Then
                                lbldragtype2qusrev(x).Top = lblcoransrev.Top + lblcoransrev.Height + 10
                            Else
                                lbldragtype2qusrev(x).Top = lbldragtype2qusrev(x - 1).Top + lbldragtype2qusrev(x - 1).Height + 10
                            End If
                            count = count + 1
                        End If
                        If lbldragtype2ansrev(x).Visible = True Then
                            If x = 0 Then
                                lbldragtype2ansrev(x).Top = lbldragtype2qusrev(0).Top
                            Else
                                lbldragtype2ansrev(x).Top = lbldragtype2ansrev(x - 1).Top + lbldragtype2ansrev(x - 1).Height + 10
                            End If
                        End If
                    Next x
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only a close by the user is handled; other reasons, including the ApplicationExitCall raised
    ''' by Application.Exit in mnuexit_Click, skip all saving and the grade form. Confirmation is
    ''' asked, and the results are saved, only when neither gblnResOpen nor gblnrevbutclk is set.
    ''' </summary>
    Private Sub frmexam_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Select Case e.CloseReason
            Case CloseReason.UserClosing
                If gblnResOpen = False And gblnrevbutclk = False Then
                    ' Choosing No sets e.Cancel, which keeps the form open, and the handler stops
                    ' before anything is saved or reset.
                    If MsgBox("Do you want to end the exam?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
                If gblnResOpen = True Then
                    Me.Dispose(False)
                End If
                If gblnrevbutclk = False And gblnResOpen = False Then
                    ' The bookmark table is written before the tables for the current question
                    ' type.
                    insert_bookmarktable()
                    insertupdatetables(strQuestType)
                End If
                ' These flags are cleared before frmgrade is created, so later forms start with
                ' them off. frmgrade takes this form's saved window state.
                gblnrevbookmarkques = False
                gblnrevincorrectques = False
                gblnrevunans = False
                gblnrevbutclk = False
                Dim fgrade As New frmgrade
                fgrade.WindowState = mywindowstate
                fgrade.Show()
                Me.Dispose(False)
        End Select
    End Sub

    ''' <summary>
    ''' procto_saveusercount runs first because Application.Exit closes the form with
    ''' CloseReason.ApplicationExitCall, so the save branch in frmexam_FormClosing does not run.
    ''' </summary>
    Private Sub mnuexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuexit.Click
        procto_saveusercount()
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Shifts controls left by the scroll amount, leaving a 10 px margin. For example, NewValue 30
    ''' gives Left -20, and each option label then sits 20 px right of its button, at 0.
    ''' </summary>
    Private Sub hscrques_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs)
        Dim x As Integer
        If strQuestType = "S" Then
            lblmcsaques.Left = -(e.NewValue) + 10
            For x = 0 To intansopt - 1
                rdomcsa(x).Left = -(e.NewValue) + 10
            Next x
            For x = 0 To intansopt - 1
                lblmcsaans(x).Left = rdomcsa(x).Left + 20
            Next x
            If gblnrevbutclk = True Then
                lblexplnrev.Left = -(e.NewValue) + 10
            End If
        ElseIf strQuestType = "M" Then
            lblmcsaques.Left = -(e.NewValue) + 10
            For x = 0 To intansopt - 1
                chkmcma(x).Left = -(e.NewValue) + 10
            Next x
            For x = 0 To intansopt - 1
                lblmcsaans(x).Left = chkmcma(x).Left + 20
            Next x
            If gblnrevbutclk = True Then
                lblexplnrev.Left = -(e.NewValue) + 10
            End If
        ElseIf strQuestType = "TL" Then
            lbltestletques.Left = -(e.NewValue) + 10
        End If
    End Sub

    ''' <summary>
    ''' Re-aligns each option label 20 px right of wherever its radio button or check box currently
    ''' sits.
    ''' </summary>
    Private Sub hscrques_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim x As Integer
        If strQuestType = "S" Then
            For x = 0 To intansopt - 1
            Next x
            For x = 0 To intansopt - 1
                lblmcsaans(x).Left = rdomcsa(x).Left + 20
            Next x
            If gblnrevbutclk = True Then
            End If
        ElseIf strQuestType = "M" Then
            For x = 0 To intansopt - 1
            Next x
            For x = 0 To intansopt - 1
                lblmcsaans(x).Left = chkmcma(x).Left + 20
            Next x
            If gblnrevbutclk = True Then
            End If
        ElseIf strQuestType = "TL" Then
        End If
    End Sub

    Private Sub lblfeedback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblfeedback.Click
        ' ShowDialog does not dispose the form when it closes, so it is disposed here after it
        ' returns.
        Dim ffdb As New frmsendfeedback
        ffdb.ShowDialog()
        ffdb.Dispose()
    End Sub

    ''' <summary>
    ''' Keeps the sub-question header row 25 px above lbltestsimsubques and moves buttons 0 through
    ''' UBound - 1 of buttestsimques onto that row. For TL questions it then stacks the sub-answer
    ''' radios or check boxes under the sub-question with no gap.
    ''' </summary>
    Private Sub vscransoption_Scroll(ByVal sender As System.Object, ByVal e As ScrollEventArgs)
        Dim x As Integer
        lblselquesnum.Top = lbltestsimsubques.Top - lblselquesnum.Height - 25
        For x = 0 To UBound(buttestsimques) - 1
            buttestsimques(x).Top = lblselquesnum.Top
        Next
        Select Case strQuestType
            Case "TL"
                If subqtype = "S" Then
                    For x = 0 To rdotestsim.Length - 1
                        If x = 0 Then
                            rdotestsim(x).Top = lbltestsimsubques.Top + lbltestsimsubques.Height
                        Else
                            rdotestsim(x).Top = rdotestsim(x - 1).Top + rdotestsim(x - 1).Height
                        End If
                    Next x
                ElseIf subqtype = "M" Then
                    For x = 0 To chktestsim.Length - 1
                        If x = 0 Then
                            chktestsim(x).Top = lbltestsimsubques.Top + lbltestsimsubques.Height
                        Else
                            chktestsim(x).Top = chktestsim(x - 1).Top + chktestsim(x - 1).Height
                        End If
                    Next x
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Applies the same layout as vscransoption_Scroll, for the ValueChanged event.
    ''' </summary>
    Private Sub vscransoption_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim x As Integer
        lblselquesnum.Top = lbltestsimsubques.Top - lblselquesnum.Height - 25
        For x = 0 To UBound(buttestsimques) - 1
            buttestsimques(x).Top = lblselquesnum.Top
        Next
        Select Case strQuestType
            Case "TL"
                If subqtype = "S" Then
                    For x = 0 To rdotestsim.Length - 1
                        If x = 0 Then
                            rdotestsim(x).Top = lbltestsimsubques.Top + lbltestsimsubques.Height
                        Else
                            rdotestsim(x).Top = rdotestsim(x - 1).Top + rdotestsim(x - 1).Height
                        End If
                    Next x
                ElseIf subqtype = "M" Then
                    For x = 0 To chktestsim.Length - 1
                        If x = 0 Then
                            chktestsim(x).Top = lbltestsimsubques.Top + lbltestsimsubques.Height
                        Else
                            chktestsim(x).Top = chktestsim(x - 1).Top + chktestsim(x - 1).Height
                        End If
                    Next x
                End If
        End Select
    End Sub

    Private Sub mnuprintpage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuprintpage.Click
        Dim x As Integer
        ' lstsize is hidden so that it does not appear in the printed image of the client area.
        lstsize.Visible = False
        With PrintForm1
            .PrintAction = Drawing.Printing.PrintAction.PrintToPrinter
            ' Chooses the first A4 size the printer reports and sets landscape. If the printer
            ' reports no A4 size, its default paper and orientation are kept.
            For x = 0 To .PrinterSettings.PaperSizes.Count - 1
                If .PrinterSettings.PaperSizes(x).Kind = Drawing.Printing.PaperKind.A4 Then
                    Dim tmppapersize As Drawing.Printing.PaperSize = .PrinterSettings.PaperSizes(x)
                    .PrinterSettings.DefaultPageSettings.PaperSize = tmppapersize
                    .PrinterSettings.DefaultPageSettings.Landscape = True
                    Exit For
                End If
            Next x
            ' Margins are in hundredths of an inch, so 100 on each side is one inch.
            Dim m As New Drawing.Printing.Margins
            With m
                .Left = 100
                .Right = 100
                .Top = 100
                .Bottom = 100
            End With
            .PrinterSettings.DefaultPageSettings.Margins = m
            .Print(Me, Microsoft.VisualBasic.PowerPacks.Printing.PrintForm.PrintOption.ClientAreaOnly)
        End With
    End Sub

    ''' <summary>
    ''' This handler and the two below close the lstsize list whenever a top-level menu is opened.
    ''' </summary>
    Private Sub FileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.Click
        If lstsize.Visible = True Then
            lstsize.Visible = False
        End If
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        If lstsize.Visible = True Then
            lstsize.Visible = False
        End If
    End Sub

    Private Sub mnuhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuhelp.Click
        If lstsize.Visible = True Then
            lstsize.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A MaximumSize height of 0 leaves height unlimited, so the labels wrap at the given width and
    ''' grow downward. For example, a 600 px panel gives the question 550 px and each option 520 px.
    ''' </summary>
    Private Sub frmexam_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        Dim x As Integer
        If strQuestType = "S" Or strQuestType = "M" Then
            lblmcsaques.MaximumSize = New System.Drawing.Size(panelques.Width - 50, 0)
            For x = 0 To lblmcsaans.Length - 1
                lblmcsaans(x).MaximumSize = New System.Drawing.Size(panelques.Width - 80, 0)
            Next
        ElseIf strQuestType = "TL" Then

        End If
    End Sub

    ''' <summary>
    ''' Unchecks the first checked radio button and stops, because a group has at most one checked.
    ''' Its colours are reset to match the panel when the panel is Black or Snow; any other panel
    ''' colour leaves them unchanged.
    ''' </summary>
    Private Sub procto_unchecksingtypans()
        Dim q As Integer
        For q = 0 To intansopt - 1
            If rdomcsa(q).Checked = True Then
                rdomcsa(q).Checked = False
                If panelques.BackColor = Color.Black Then
                    rdomcsa(q).BackColor = Color.Black
                    lblmcsaans(q).BackColor = Color.Black
                    lblmcsaans(q).ForeColor = Color.White
                ElseIf panelques.BackColor = Color.Snow Then
                    rdomcsa(q).BackColor = Color.Snow
                    lblmcsaans(q).BackColor = Color.Snow
                    lblmcsaans(q).ForeColor = Color.Black
                End If
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Unlike the radio version, this loop goes through every option, because several check boxes
    ''' can be checked at once.
    ''' </summary>
    Private Sub procto_uncheckmultipletypans()
        Dim q As Integer
        For q = 0 To intansopt - 1
            If chkmcma(q).CheckState = CheckState.Checked Then
                chkmcma(q).CheckState = CheckState.Unchecked
                If panelques.BackColor = Color.Black Then
                    chkmcma(q).BackColor = Color.Black
                    lblmcsaans(q).BackColor = Color.Black
                    lblmcsaans(q).ForeColor = Color.White
                ElseIf panelques.BackColor = Color.Snow Then
                    chkmcma(q).BackColor = Color.Snow
                    lblmcsaans(q).BackColor = Color.Snow
                    lblmcsaans(q).ForeColor = Color.Black
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears the chosen testlet sub-answers in the controls for subqtype S or M. It then, for any
    ''' subqtype, resets AnsSel and score to 0 in the database for every row with the current
    ''' gintqid.
    ''' </summary>
    Private Sub procto_unchecktestlettypans()
        Dim g As Integer
        Dim com As OleDbCommand
        If subqtype = "S" Then
            For g = 0 To rdotestsim.Length - 1
                If rdotestsim(g).Checked = True Then
                    rdotestsim(g).Checked = False
                    If panelansoption.BackColor = Color.Black Then
                        rdotestsim(g).BackColor = Color.Black
                    ElseIf panelansoption.BackColor = Color.Snow Then
                        rdotestsim(g).BackColor = Color.Snow
                    End If
                    Exit For
                End If
            Next
        ElseIf subqtype = "M" Then
            For g = 0 To chktestsim.Length - 1
                If chktestsim(g).CheckState = CheckState.Checked Then
                    chktestsim(g).CheckState = CheckState.Unchecked
                    If panelansoption.BackColor = Color.Black Then
                        chktestsim(g).BackColor = Color.Black
                    ElseIf panelansoption.BackColor = Color.Snow Then
                        chktestsim(g).BackColor = Color.Snow
                    End If
                End If
            Next
        End If
        ' OleDb matches ? placeholders by position, so the parameter name is not used; the first
        ' parameter added fills the only placeholder.
        com = New OleDbCommand("update Testlet_ScAns set AnsSel=0 where Qid=?", con)
        com.Parameters.AddWithValue("@Qid", CInt(gintqid))
        com.ExecuteNonQuery()
        com = New OleDbCommand("update Testlet_ScsubQus set score=0 where Qid=?", con)
        com.Parameters.AddWithValue("@Qid", CInt(gintqid))
        com.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Shows the correct rows for the current question in AnsSrno order. All ten answer labels are
    ''' hidden first so that none remain from an earlier question. There are ten labels, so the
    ''' query is expected to return no more than ten rows.
    ''' </summary>
    Private Sub show_dragdroptype2ans()
        Dim com As New OleDbCommand("select Question from DragNDrop where Qid=? and AnsCor=yes order by AnsSrno", con)
        com.Parameters.AddWithValue("@Qid", CInt(gintqid))
        Dim dr As OleDbDataReader
        Dim x As Integer = 0
        dr = com.ExecuteReader
        For x = 0 To 9
            lbldragtype2ans(x).Visible = False
        Next x
        x = 0
        While dr.Read
            lbldragtype2ans(x).Visible = True
            lbldragtype2ans(x).Text = dr(0)
            lbldragtype2ans(x).BackColor = Color.PaleGreen
            x = x + 1
        End While
        dr.Close()
    End Sub

    ''' <summary>
    ''' Writes answer text from DragNDrop1, skipping rows whose Answer is 'NA', into the answer
    ''' labels from index 0 without changing their Visible state.
    ''' </summary>
    Private Sub show_dragtype3ans()
        Dim tmpansno As Integer = 0
        Dim com As OleDbCommand
        Dim dr As OleDbDataReader
        com = New OleDbCommand("select Answer from DragNDrop1 where Qid=? and Answer<>'NA'", con)
        com.Parameters.AddWithValue("@Qid", CInt(gintqid))
        dr = com.ExecuteReader
        While dr.Read
            lbldragtype2ans(tmpansno).Text = dr(0)
            lbldragtype2ans(tmpansno).BackColor = Color.PaleGreen
            tmpansno = tmpansno + 1
        End While
        dr.Close()
        ' expconf is set from the first answer label only when that label has text; otherwise it
        ' keeps its previous value.
        If lbldragtype2ans(0).Text <> "" Then
            expconf = lbldragtype2ans(0).Text
        End If
    End Sub
End Class
