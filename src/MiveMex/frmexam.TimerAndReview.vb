' Lays out the exam form's answer controls and keeps them stacked, runs the exam countdown clock,
' and switches to the grade screen when time runs out. It also moves review mode to the first
' bookmarked, unanswered or incorrect question by querying the QuestIds table over the shared
' connection con. These methods share form state: strQuestType selects which control arrays are
' laid out or restyled, and intfontsize and gintfontsize hold the chosen text size. mintExamHrs,
' mintExamMins and mintExamSec are set once by load_time and then counted down by the timer.
' mintCurQuesInd, mintrevquessno and inttotrevqus describe the current position within a review
' subset.
Partial Public Class frmexam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restacks the current question's controls from top to bottom, so each control sits just below
    ''' the one above it. The first answer label goes 10 px under the question label and each later
    ''' one 5 px under its predecessor. Example: a question label with Top 40 and Height 30 puts
    ''' answer 0 at 80 and its radio at 85 when the font is 12 or 14. An answer 0 that is 20 high
    ''' then puts answer 1 at 105.
    ''' </summary>
    Private Sub vscrques_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        Dim intcount As Integer
        Dim intquscount As Integer
        Dim intreviewctr As Integer

        If strQuestType = "S" Or strQuestType = "M" Then
            If strQuestType = "S" Then
                ' Only the first intansopt options are laid out, so options past that count keep
                ' their old positions.
                For intcount = 0 To intansopt - 1
                    If intcount = 0 Then
                        lblmcsaans(intcount).Top = lblmcsaques.Top + lblmcsaques.Height + 10
                        ' At sizes 12 and 14 the button is pushed 5 px down inside its label's
                        ' row; every other size uses 2 px.
                        If intfontsize = 12 Or intfontsize = 14 Then
                            rdomcsa(intcount).Top = lblmcsaans(intcount).Top + 5
                        Else
                            rdomcsa(intcount).Top = lblmcsaans(intcount).Top + 2
                        End If
                    Else
                        lblmcsaans(intcount).Top = lblmcsaans(intcount - 1).Top + lblmcsaans(intcount - 1).Height + 5
                        If intfontsize = 12 Or intfontsize = 14 Then
                            rdomcsa(intcount).Top = lblmcsaans(intcount).Top + 5
                        Else
                            rdomcsa(intcount).Top = lblmcsaans(intcount).Top + 2
                        End If
                    End If
                Next
            End If
            ' Same stacking as the single-answer branch, with check boxes in place of radio
            ' buttons beside the shared lblmcsaans labels.
            If strQuestType = "M" Then
                For intcount = 0 To intansopt - 1
                    If intcount = 0 Then
                        lblmcsaans(intcount).Top = lblmcsaques.Top + lblmcsaques.Height + 10
                        If intfontsize = 12 Or intfontsize = 14 Then
                            chkmcma(intcount).Top = lblmcsaans(intcount).Top + 5
                        Else
                            chkmcma(intcount).Top = lblmcsaans(intcount).Top + 2
                        End If

                    Else
                        lblmcsaans(intcount).Top = lblmcsaans(intcount - 1).Top + lblmcsaans(intcount - 1).Height + 5
                        If intfontsize = 12 Or intfontsize = 14 Then
                            chkmcma(intcount).Top = lblmcsaans(intcount).Top + 5
                        Else
                            chkmcma(intcount).Top = lblmcsaans(intcount).Top + 2
                        End If
                    End If
                Next
            End If
            If gblnrevbutclk Then
                ' The explanation label is placed 20 px under the last answer label, so intansopt
                ' must be at least 1 here.
                lblexplnrev.Top = lblmcsaans(intansopt - 1).Top + lblmcsaans(intansopt - 1).Height + 20
            End If
        ElseIf strQuestType = "TL" Then
            ' For a testlet, the description, the question text and the picture are chained one
            ' directly under the other with no gap.
            lbltestletques.Top = lbltestletquesdes.Top + lbltestletquesdes.Height
            pictestletques.Top = lbltestletques.Top + lbltestletques.Height
        ElseIf strQuestType = "DT2" Then
            ' Drag-type-2 questions have up to 10 rows. Each visible row is placed from the Top of
            ' the row at the previous index. The stack only stays tight when the visible rows fill
            ' the lowest indices.
            For intcount = 0 To 9
                If lbldragtype2qus(intcount).Visible Then
                    If intcount = 0 Then
                        lbldragtype2qus(intcount).Top = lblmcsaques.Top + lblmcsaques.Height + 20
                    Else
                        lbldragtype2qus(intcount).Top = lbldragtype2qus(intcount - 1).Top + lbldragtype2qus(intcount - 1).Height + 10
                    End If
                End If
            Next intcount
            For intcount = 0 To 9
                ' The answer column starts level with the first question row, so both columns line
                ' up at the top.
                If lbldragtype2ans(intcount).Visible Then
                    If intcount = 0 Then
                        lbldragtype2ans(intcount).Top = lbldragtype2qus(0).Top
                    Else
                        lbldragtype2ans(intcount).Top = lbldragtype2ans(intcount - 1).Top + lbldragtype2ans(intcount - 1).Height + 10
                    End If
                End If
            Next intcount
            ' In review mode, the visible question rows are counted first. The correct-answer
            ' heading goes 10 px under row intquscount-1, which is the last visible row if the
            ' visible rows fill the lowest indices.
            If gblnrevbutclk Then
                intreviewctr = 0
                intquscount = 0
                For intcount = 0 To 9
                    If lbldragtype2qus(intcount).Visible Then
                        intquscount = intquscount + 1
                    End If
                Next intcount
                ' With 3 visible question rows, the heading is anchored to row 2: its Top plus its
                ' Height plus 10.
                lblcoransrev.Top = lbldragtype2qus(intquscount - 1).Top + lbldragtype2qus(intquscount - 1).Height + 10
                For intcount = 0 To 9
                    If lbldragtype2qusrev(intcount).Visible Then
                        If intcount = 0 Then
                            lbldragtype2qusrev(intcount).Top = lblcoransrev.Top + lblcoransrev.Height + 10
                        Else
                            lbldragtype2qusrev(intcount).Top = lbldragtype2qusrev(intcount - 1).Top + lbldragtype2qusrev(intcount - 1).Height + 10
                        End If
                        ' intreviewctr counts the visible review rows, so the explanation label
                        ' can later be anchored to the last of them.
                        intreviewctr = intreviewctr + 1
                    End If
                    If lbldragtype2ansrev(intcount).Visible Then
                        If intcount = 0 Then
                            lbldragtype2ansrev(intcount).Top = lbldragtype2qusrev(0).Top

                        Else
                            lbldragtype2ansrev(intcount).Top = lbldragtype2ansrev(intcount - 1).Top + lbldragtype2ansrev(intcount - 1).Height + 10
                        End If
                    End If
                Next intcount
                ' The explanation label goes 10 px below the last visible review question row.
                lblexplnrev.Top = lbldragtype2qusrev(intreviewctr - 1).Top + lbldragtype2qusrev(intreviewctr - 1).Height + 10
            ElseIf gblnResOpen Then
                intreviewctr = 0
                intquscount = 0
                If Not checkansfor_dragdroptype2ques() Then
                    For intcount = 0 To 9
                        If lbldragtype2qus(intcount).Visible Then
                            intquscount = intquscount + 1
                        End If
                    Next intcount
                    lblcoransrev.Top = lbldragtype2qus(intquscount - 1).Top + lbldragtype2qus(intquscount - 1).Height + 10
                    For intcount = 0 To 9
                        If lbldragtype2qusrev(intcount).Visible Then
                            If intcount = 0 Then
                                lbldragtype2qusrev(intcount).Top = lblcoransrev.Top + lblcoransrev.Height + 10
                            Else
                                lbldragtype2qusrev(intcount).Top = lbldragtype2qusrev(intcount - 1).Top + lbldragtype2qusrev(intcount - 1).Height + 10
                            End If
                            intreviewctr = intreviewctr + 1
                        End If
                        If lbldragtype2ansrev(intcount).Visible Then
                            If intcount = 0 Then
                                lbldragtype2ansrev(intcount).Top = lbldragtype2qusrev(0).Top
                            Else
                                lbldragtype2ansrev(intcount).Top = lbldragtype2ansrev(intcount - 1).Top + lbldragtype2ansrev(intcount - 1).Height + 10
                            End If
                        End If
                    Next intcount
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Turns the exam length gintExamTime, given in minutes, into the starting hours, minutes and
    ''' seconds, and shows them in lbltime. One minute is borrowed into 59 seconds straight away.
    ''' Example: 90 gives 1 h 30 m, which becomes 01:29:59. Example: 60 gives 1 h 0 m; the minutes
    ''' drop to -1, an hour is borrowed, and the display reads 00:59:59.
    ''' </summary>
    Private Sub load_time()
        Dim strhrs As String
        Dim strmins As String
        Dim strsecs As String
        ' Integer division and Mod split the minutes: 135 gives 2 hours and 15 minutes.
        mintExamHrs = gintExamTime \ 60
        mintExamMins = gintExamTime Mod 60
        mintExamSec = 59
        mintExamMins = mintExamMins - 1
        ' The hour borrow happens only when results are not open. A zero exam length takes the
        ' hours below zero, which ends the exam before it starts.
        If mintExamMins < 0 And gblnResOpen = False Then
            mintExamHrs = mintExamHrs - 1
            If mintExamHrs < 0 Then
                MsgBox("TIME UP", MsgBoxStyle.Information, "Exam Time")
                ' After time is up, the login screen matching single-user or multi-user mode is
                ' opened before this form closes.
                If gblnmuser Then
                    Dim objfrmmultiuserlogin As New frmmultiuserlogin
                    objfrmmultiuserlogin.Show()
                Else

                    Dim objfrmsingleuser As New frmsingleuser
                    objfrmsingleuser.Show()
                End If
                Me.Close()
            Else
                mintExamMins = 59
            End If
        Else
            mintExamSec = 59
        End If
        ' The Integer counters are assigned to Strings by implicit conversion. The comparisons
        ' below convert them back to numbers, so 7 becomes "07" while 12 stays "12".
        strhrs = mintExamHrs
        strmins = mintExamMins
        strsecs = mintExamSec

        If strhrs < 10 Then
            strhrs = "0" & strhrs
        End If
        If strmins < 10 Then
            strmins = "0" & strmins
        End If
        If strsecs < 10 Then
            strsecs = "0" & strsecs
        End If
        lbltime.Text = strhrs & ":" & strmins & ":" & strsecs


    End Sub
    ''' <summary>
    ''' Counts down one second per tick, borrowing from minutes and then from hours. Example:
    ''' 01:00:00 takes the seconds to -1 and the minutes to -1, then becomes 00:59:59. When 00:00:00
    ''' ticks, the hours go negative, so the timer stops and the exam is closed through
    ''' proctoclose_openedform.
    ''' </summary>
    Private Sub tmrexamtime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrexamtime.Tick
        Dim strhrs As String
        Dim strmins As String
        Dim strsecs As String

        mintExamSec = mintExamSec - 1
        If mintExamSec < 0 Then
            mintExamMins = mintExamMins - 1
            If mintExamMins < 0 Then
                mintExamHrs = mintExamHrs - 1
                If mintExamHrs < 0 Then
                    ' The timer is disabled before the message box, so no further ticks arrive
                    ' while the modal message waits.
                    tmrexamtime.Enabled = False
                    MsgBox("Sorry! You have exceeded the given time. The exam will end now", MsgBoxStyle.Information, "Exam Time...")

                    proctoclose_openedform()
                Else
                    mintExamMins = 59
                    mintExamSec = 59
                End If
            Else
                mintExamSec = 59
            End If

        End If

        strhrs = mintExamHrs
        strmins = mintExamMins
        strsecs = mintExamSec
        If strhrs < 10 Then
            strhrs = "0" & strhrs
        End If
        If strmins < 10 Then
            strmins = "0" & strmins
        End If
        If strsecs < 10 Then
            strsecs = "0" & strsecs
        End If
        lbltime.Text = strhrs & ":" & strmins & ":" & strsecs
        ' The same clock text is copied to whichever secondary window is flagged as open. Only the
        ' first true flag in this order is used. The simulator flag updates both the simulator
        ' form and the simlet form.
        If mblnExhClk Then
            frmexhibit.lbltime.Text = lbltime.Text
        ElseIf mblnRevClk Then

            frmreview.lbltime.Text = lbltime.Text
        ElseIf mblnFlashClk Then
            frmsimletflashcard.lbltime.Text = lbltime.Text
        ElseIf mblnnotesclk Then
            frmnotes.lbltime.Text = lbltime.Text
        ElseIf mblnsimclk Then
            frmsimulator.lbltime.Text = lbltime.Text
            frmsimlet.lbltime.Text = lbltime.Text

        End If

    End Sub

    ''' <summary>
    ''' Ends the exam when time runs out. The secondary window flagged as open is closed by calling
    ''' its close or cancel handler directly with a Nothing sender. Then a grade form is shown with
    ''' this form's window state, and this form is disposed. Each flag is cleared before its handler
    ''' runs. The grade form is shown before Dispose, so a window stays open throughout.
    ''' </summary>
    Private Sub proctoclose_openedform()
        If mblnExhClk Then
            mblnExhClk = False
            frmexhibit.butclose_Click(Nothing, New System.EventArgs())
            Dim frmgradetest As New frmgrade
            frmgradetest.WindowState = mywindowstate
            frmgradetest.Show()
            Me.Dispose()
        ElseIf mblnFlashClk Then
            mblnFlashClk = False
            frmsimletflashcard.butclose_Click(Nothing, New System.EventArgs())
            Dim frmgradetest As New frmgrade
            frmgradetest.WindowState = mywindowstate
            frmgradetest.Show()
            Me.Dispose()
        ElseIf mblnnotesclk Then
            mblnnotesclk = False
            frmnotes.butcancel_Click(Nothing, New System.EventArgs())
            Dim frmgradetest As New frmgrade
            frmgradetest.WindowState = mywindowstate
            frmgradetest.Show()
            Me.Dispose()
        ElseIf mblnRevClk Then
            mblnRevClk = False
            frmreview.butclose_Click(Nothing, New System.EventArgs())
            Dim frmgradetest As New frmgrade
            frmgradetest.WindowState = mywindowstate
            frmgradetest.Show()
            Me.Dispose()
        ElseIf mblnsimclk Then
            mblnsimclk = False
            ' For the simulator flag, strQuestType decides which of the two simulator forms is
            ' closed. Any other type closes neither and goes straight to grading.
            If strQuestType = "SIM" Then
                frmsimulator.butcancel_Click(Nothing, New System.EventArgs())
            ElseIf strQuestType = "SML" Then
                frmsimlet.butclose_Click(Nothing, New System.EventArgs())
            End If

            Dim frmgradetest As New frmgrade
            frmgradetest.WindowState = mywindowstate
            frmgradetest.Show()
            Me.Dispose()
        Else
            ' With no secondary window open, navigation is disabled before this form is disposed.
            butprev.Enabled = False
            butnext.Enabled = False
            Dim frmgradetest As New frmgrade
            frmgradetest.WindowState = mywindowstate
            frmgradetest.Show()
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Shows the question at the given index, for example after a click in the review grid. The
    ''' previous question's controls are removed first. The index is mapped to its QId through
    ''' QuestIds, and that question is displayed. Then the id label, the bookmark state and the
    ''' user's notes are refreshed.
    ''' </summary>
    Public Sub procfor_datagrdreviewclk(ByVal intcurquesind As Short)
        remove_controls(strQuestType)
        Dim qidcmd As New OleDb.OleDbCommand("SELECT QId FROM QuestIds where [Index] = ?", con)
        qidcmd.Parameters.AddWithValue("@Index", intcurquesind)
        Dim sqlqrdr As OleDb.OleDbDataReader = qidcmd.ExecuteReader()
        ' Expects a QuestIds row for intcurquesind. The first row is read without checking the
        ' result of Read.
        sqlqrdr.Read()
        procto_dispquesandansoption(sqlqrdr.Item(0))
        sqlqrdr.Close()
        ' The label shows gintqid as it stands after procto_dispquesandansoption has run.
        lblqid.Text = gintqid 'Display correspondg qid
        disp_bookmarkedques()
        fetch_usernotes()
    End Sub

    ''' <summary>
    ''' Starts bookmark-only review. It stores the bookmarked question count in inttotrevqus, then
    ''' moves to the bookmarked question with the lowest Index. Position 1 is recorded in
    ''' mintrevquessno. With no bookmarks, it reports that, clears gblnrevbookmarkques and falls
    ''' back to the first question overall.
    ''' </summary>
    Public Sub review_bookmarkquesonly()
        inttotrevqus = 0
        mintrevquessno = 0
        Dim qidcmd As New OleDb.OleDbCommand("select count(*) from QuestIds where Bookmarked=Yes", con)
        Dim sqlqrdr As OleDb.OleDbDataReader = qidcmd.ExecuteReader()
        ' A count(*) query returns one row even when nothing matches, so this branch runs and a
        ' count of zero is stored.
        If sqlqrdr.HasRows Then 'Question list present
            sqlqrdr.Read()
            inttotrevqus = CInt(sqlqrdr.Item(0))
        End If

        ' Each reader is closed before the next command runs on the same connection.
        sqlqrdr.Close()
        qidcmd = New OleDb.OleDbCommand("select [Index],Qid from QuestIds where Bookmarked=Yes order by [Index] ", con)
        sqlqrdr = qidcmd.ExecuteReader()
        Dim shtcurrqid As Short
        If sqlqrdr.HasRows Then 'Question list present
            sqlqrdr.Read()
            mintCurQuesInd = sqlqrdr.Item(0)
            mintrevquessno = 1
            shtcurrqid = sqlqrdr.Item(1)
            ' The first question in this review is bookmarked by definition, so the check box is
            ' set without looking it up.
            chkbookmarkques.CheckState = CheckState.Checked
            sqlqrdr.Close()
        Else 'Question list not present
            MsgBox("Bookmarked questions are not available")
            gblnrevbookmarkques = False
            sqlqrdr.Close()
            qidcmd = New OleDb.OleDbCommand("select * from QuestIds order by [Index] ", con)
            sqlqrdr = qidcmd.ExecuteReader()
            If sqlqrdr.HasRows Then 'Question list present
                sqlqrdr.Read()
                mintCurQuesInd = sqlqrdr.Item(0)
                ' This fallback reads Index and QId as columns 0 and 1 of select *. If QuestIds is
                ' empty, shtcurrqid stays 0 and is still passed to the display call.
                shtcurrqid = sqlqrdr.Item(1)
                sqlqrdr.Close()
            End If
        End If

        ' Old controls are removed before the chosen question's controls are built.
        remove_controls(strQuestType)
        procto_dispquesandansoption(shtcurrqid)

    End Sub

    ''' <summary>
    ''' Starts unanswered-only review, matching rows with Attempted = No, in the same way as
    ''' bookmark review. Here the fallback reads the first question before the message box and then
    ''' clears gblnrevunans. The bookmark check box is left as it is.
    ''' </summary>
    Public Sub review_unansquesonly()
        inttotrevqus = 0
        mintrevquessno = 0
        Dim qidcmd As New OleDb.OleDbCommand("select count(*) from QuestIds where Attempted=No", con)
        Dim sqlqrdr As OleDb.OleDbDataReader = qidcmd.ExecuteReader()
        If sqlqrdr.HasRows Then 'Question list present
            sqlqrdr.Read()
            inttotrevqus = CInt(sqlqrdr.Item(0))
        End If

        sqlqrdr.Close()
        qidcmd = New OleDb.OleDbCommand("select [Index],Qid from QuestIds where Attempted = No order by [Index] ", con)
        sqlqrdr = qidcmd.ExecuteReader()
        Dim shtcurrqid As Short
        If sqlqrdr.HasRows Then 'Question list present
            sqlqrdr.Read()
            mintCurQuesInd = sqlqrdr.Item(0)
            mintrevquessno = 1
            shtcurrqid = sqlqrdr.Item(1)
            sqlqrdr.Close()

        Else 'Question list not present
            sqlqrdr.Close()
            qidcmd = New OleDb.OleDbCommand("select * from QuestIds order by [Index] ", con)
            sqlqrdr = qidcmd.ExecuteReader()
            If sqlqrdr.HasRows Then 'Question list present
                sqlqrdr.Read()
                mintCurQuesInd = sqlqrdr.Item(0)
                shtcurrqid = sqlqrdr.Item(1)
                sqlqrdr.Close()
            End If

            MsgBox("Unanswered questions are not available")
            gblnrevunans = False

        End If

        remove_controls(strQuestType)
        procto_dispquesandansoption(shtcurrqid)

    End Sub

    ''' <summary>
    ''' Removes the testlet sub-question label and its answer controls from the answer panel. Radio
    ''' buttons are removed when subqtype is "S", check boxes when it is "M". Any question type
    ''' other than "TL" is left untouched.
    ''' </summary>
    Private Sub cleartestsimansoption_controls()

        Dim intcount As Integer
        Select Case strQuestType
            Case "TL"
                panelansoption.Controls.Remove(lbltestsimsubques)
                If subqtype = "S" Then
                    For intcount = 0 To UBound(rdotestsim, 1)
                        panelansoption.Controls.Remove(rdotestsim(intcount))
                    Next intcount


                ElseIf subqtype = "M" Then
                    For intcount = 0 To UBound(chktestsim, 1)
                        panelansoption.Controls.Remove(chktestsim(intcount))
                    Next intcount

                End If
        End Select

    End Sub

    ''' <summary>
    ''' Starts review of incorrectly answered questions, matching rows with Incorrect = Yes, in the
    ''' same way as bookmark review. When none exist, the result depends on how review was entered.
    ''' If gblnrevincorrectques was set, it is cleared and the first question is shown. Otherwise,
    ''' if the review button flag is set, this form is disposed and the grade form is shown, with no
    ''' question displayed.
    ''' </summary>
    Public Sub review_incorrectquesonly()
        inttotrevqus = 0
        mintrevquessno = 0
        Dim qidcmd As New OleDb.OleDbCommand("select count(*) from QuestIds where Incorrect=Yes", con)
        Dim sqlqrdr As OleDb.OleDbDataReader = qidcmd.ExecuteReader()
        If sqlqrdr.HasRows Then 'Question list present
            sqlqrdr.Read()
            inttotrevqus = CInt(sqlqrdr.Item(0))
        End If

        sqlqrdr.Close()
        qidcmd = New OleDb.OleDbCommand("select [Index],Qid from QuestIds where Incorrect = Yes order by [Index] ", con)
        sqlqrdr = qidcmd.ExecuteReader()
        Dim shtcurrqid As Short
        If sqlqrdr.HasRows Then 'Question list present
            sqlqrdr.Read()
            mintCurQuesInd = sqlqrdr.Item(0)
            mintrevquessno = 1
            shtcurrqid = sqlqrdr.Item(1)
            sqlqrdr.Close()
        Else 'Question list not present
            MsgBox("Incorrect answered questions are not available")
            sqlqrdr.Close()
            qidcmd = New OleDb.OleDbCommand("select * from QuestIds order by [Index] ", con)
            sqlqrdr = qidcmd.ExecuteReader()
            If sqlqrdr.HasRows Then 'Question list present
                sqlqrdr.Read()
                mintCurQuesInd = sqlqrdr.Item(0)
                shtcurrqid = sqlqrdr.Item(1)
                sqlqrdr.Close()
            End If

            ' If neither flag is set, the first question is still displayed below.
            If gblnrevincorrectques Then
                gblnrevincorrectques = False
            Else
                If gblnrevbutclk Then
                    gblnrevbutclk = False
                    Me.Dispose(False)
                    Call frmgrade.Show()
                    ' Exit Sub skips the control removal and display steps for the form just
                    ' disposed.
                    Exit Sub
                End If
            End If
        End If

        remove_controls(strQuestType)
        procto_dispquesandansoption(shtcurrqid)
        ' After the incorrect-question review loads, the screen colour and display mode are
        ' reapplied.
        disp_screencoloranddisplaymode()
    End Sub

    ''' <summary>
    ''' Shows the font-size list above the other controls. The choice itself is handled in
    ''' lstsize_SelectedIndexChanged.
    ''' </summary>
    Private Sub mnuincfont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuincfont.Click
        lstsize.Visible = True
        lstsize.BringToFront()
    End Sub
    Private Sub lstsize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstsize.SelectedIndexChanged
        ' The prompt entry is an item in the list, so choosing it changes nothing.
        If lstsize.SelectedItem = "Select the Font size" Then
            Exit Sub
        End If
        ' The selected item is converted implicitly to an Integer point size. Current, previous
        ' and global sizes are all set to it.
        intfontsize = lstsize.SelectedItem
        intprevfontsize = intfontsize

        gintfontsize = intfontsize
        ' The question label gets the new font only for these types. Testlet text is restyled in
        ' setfontfortestlettypeques instead.
        If strQuestType = "S" Or strQuestType = "M" Or strQuestType = "SIM" Or strQuestType = "SML" Or strQuestType = "DT2" Or strQuestType = "DT3" Or strQuestType = "SIM1" Or strQuestType = "DT1" Then
            lblmcsaques.Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)
        End If

        ' Each question type then restyles and restacks its own controls. Types not listed here
        ' keep their old answer fonts.
        Select Case strQuestType
            Case "S"
                setfontsizeforsingtypeques()
            Case "M"
                setfontsizeformultipletypeques()
            Case "TL"
                setfontfortestlettypeques()
            Case "DT2", "DT3"
                setfontfor_dragtype2ques()
        End Select
        lstsize.Visible = False
    End Sub
    ''' <summary>
    ''' Applies intfontsize to every single-answer radio button and label, over the full array
    ''' bounds, and restacks them. The first label goes 10 px under the testlet picture when that is
    ''' visible, otherwise under the question label. Each radio sits 5 px down at every size, and
    ''' each label starts 20 px to the right of its radio. Example: a radio at Left 30 gives a label
    ''' at Left 50.
    ''' </summary>
    Private Sub setfontsizeforsingtypeques()
        Dim intcount As Integer
        For intcount = 0 To UBound(rdomcsa, 1)

            rdomcsa(intcount).Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)
            lblmcsaans(intcount).Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)
            If intcount = 0 Then
                If pictestletques.Visible Then
                    lblmcsaans(intcount).Top = pictestletques.Top + pictestletques.Height + 10
                    rdomcsa(intcount).Top = lblmcsaans(intcount).Top + 5
                    lblmcsaans(intcount).Left = rdomcsa(intcount).Left + 20
                Else
                    lblmcsaans(intcount).Top = lblmcsaques.Top + lblmcsaques.Height + 10
                    rdomcsa(intcount).Top = lblmcsaans(intcount).Top + 5
                    lblmcsaans(intcount).Left = rdomcsa(intcount).Left + 20

                End If

            Else
                lblmcsaans(intcount).Top = lblmcsaans(intcount - 1).Top + lblmcsaans(intcount - 1).Height + 5
                rdomcsa(intcount).Top = lblmcsaans(intcount).Top + 5
                lblmcsaans(intcount).Left = rdomcsa(intcount).Left + 20

            End If 'Intcount = 0 end
        Next intcount
    End Sub
    ''' <summary>
    ''' Same layout as the single-answer version, using the check box array beside the shared answer
    ''' labels.
    ''' </summary>
    Private Sub setfontsizeformultipletypeques()
        Dim intcount As Integer
        For intcount = 0 To UBound(chkmcma, 1)

            chkmcma(intcount).Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)
            lblmcsaans(intcount).Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)
            If intcount = 0 Then
                If pictestletques.Visible Then
                    lblmcsaans(intcount).Top = pictestletques.Top + pictestletques.Height + 10
                    chkmcma(intcount).Top = lblmcsaans(intcount).Top + 5
                    lblmcsaans(intcount).Left = chkmcma(intcount).Left + 20

                Else
                    lblmcsaans(intcount).Top = lblmcsaques.Top + lblmcsaques.Height + 10
                    chkmcma(intcount).Top = lblmcsaans(intcount).Top + 5
                    lblmcsaans(intcount).Left = chkmcma(intcount).Left + 20
                End If

            Else
                lblmcsaans(intcount).Top = lblmcsaans(intcount - 1).Top + lblmcsaans(intcount - 1).Height + 5
                chkmcma(intcount).Top = lblmcsaans(intcount).Top + 5
                lblmcsaans(intcount).Left = chkmcma(intcount).Left + 20
            End If
        Next intcount
    End Sub
    ''' <summary>
    ''' Restyles the testlet's description, question and sub-question labels and its answer
    ''' controls, then rechains description, question text and picture.
    ''' </summary>
    Private Sub setfontfortestlettypeques()
        Dim intcount As Integer
        lbltestletques.Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)
        lbltestletquesdes.Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)
        lbltestsimsubques.Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)
        lbltestletques.Top = lbltestletquesdes.Top + lbltestletquesdes.Height
        pictestletques.Top = lbltestletques.Top + lbltestletques.Height

        ' This loop covers indices 0 to UBound-1 of buttestsimques.
        For intcount = 0 To UBound(buttestsimques, 1) - 1
            buttestsimques(intcount).Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)
        Next intcount
        ' Only the control array matching subqtype is restyled: radios for "S", check boxes for
        ' "M".
        If subqtype = "S" Then
            For intcount = 0 To UBound(rdotestsim, 1)
                rdotestsim(intcount).Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)
            Next intcount
        ElseIf subqtype = "M" Then
            For intcount = 0 To UBound(chktestsim, 1)
                chktestsim(intcount).Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)
            Next intcount
        End If
    End Sub

    ''' <summary>
    ''' Resets the text size to 12 everywhere, the same way a list choice does, and hides the size
    ''' list.
    ''' </summary>
    Private Sub mnusetdeffont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusetdeffont.Click
        lstsize.Visible = False
        intfontsize = 12
        intprevfontsize = intfontsize

        gintfontsize = intfontsize
        If strQuestType = "S" Or strQuestType = "M" Or strQuestType = "SIM" Or strQuestType = "SML" Or strQuestType = "DT2" Or strQuestType = "DT3" Or strQuestType = "SIM1" Or strQuestType = "DT1" Then
            lblmcsaques.Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)
        End If

        Select Case strQuestType
            Case "S"
                setfontsizeforsingtypeques()
            Case "M"
                setfontsizeformultipletypeques()
            Case "TL"
                setfontfortestlettypeques()
            Case "DT2", "DT3"
                setfontfor_dragtype2ques()
        End Select
    End Sub

End Class
