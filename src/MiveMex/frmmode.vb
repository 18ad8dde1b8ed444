Imports System.Data.OleDb

Public Class frmmode
    Dim noofexams As Integer
    Dim rdoexam() As RadioButton
    Dim rdofinalexam As RadioButton
    Dim rdobookmarkexam As RadioButton
    Dim rdoincorquesexam As RadioButton
    Dim butclearbookmark As Button
    Dim butclearincorrect As Button
    Dim intTotalQuest As Short

    'this form handles 2 modes
    'learn mode- no timer shows the total questions answered and the percentage attempted, weakness
    '           giving an option to reattempt the answered wrongly question again
    'exam mode- option to select which exam to take. have 2 full length exams and 1 final exam
    '           all the exams are timed and answers handled on a hit and try basis...only one
    '           answer per question can be given in exam mode.
    Private Sub frmmode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        getconn()

        ' Must run before the handlers below. It creates the dynamic exam buttons and menu items
        ' they index.
        fetch_admindet()

        gblnExamMode = False

        panelselexam.Enabled = False

        panelselcategory.Enabled = False

        ' initliase color of datagridview to control color
        datagrdcustomize.BackgroundColor = Color.FromKnownColor(KnownColor.Control)

        ' Control-coloured grid shading marks the category tab as inactive until exam mode enables
        ' it.
        datagrdcustomize.DefaultCellStyle.BackColor = Color.FromKnownColor(KnownColor.Control)

        rdolearnmode.Checked = True

        fetchexamname()

        ' Rebuilds the category grid and refills Cust_Ques on every load.
        fetch_categorydet()

    End Sub

    Private Sub fetchexamname()
        ' There is no WHERE clause, so only the first row returned sets the caption. With no rows
        ' the caption is left unchanged.
        Dim cmd As New OleDbCommand("SELECT ExamName,ExamNum FROM AdminConfig ", con)
        Dim dr As OleDbDataReader

        dr = cmd.ExecuteReader()

        If dr.HasRows Then
            dr.Read()

            grpmode.Text = "Sim-Ex™ Practice Exams for " & dr.Item(0)

        End If

        dr.Close()
    End Sub

    Private Sub getconn()

    End Sub


    Private Sub butback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub


    ' fetch a default configuration of the exam ie, only the data from the first entry like
    ' exam name, max no of q, pass percentage etc., is default.
    ' fetch the number of exams etc.,   upadte a flag according to type of exam like
    ' learn mode or exam mode
    Private Sub fetch_admindet()

        ' Assumes a row with Index 1 exists. dr.Read is not checked before the items are read.
        Dim cmd As New OleDbCommand("SELECT Etype,LearnMode,ExamMode,SimulatorMode,Exams FROM AdminConfig where [Index] = 1 ", con)
        Dim dr As OleDbDataReader

        Dim i As Integer

        dr = cmd.ExecuteReader()

        dr.Read()

        ' If exam is set only for learn mode
        If dr.Item(1) = 0 Then

            rdolearnmode.Enabled = False

            mnulearnmode.Enabled = False

            rdoexammode.Checked = True

        End If

        ' else only for exam mode
        If dr.Item(2) = 0 Then

            rdoexammode.Enabled = False

            mnuexammode.Enabled = False

            rdolearnmode.Checked = True

        End If


        ' if exam is set for both exam mode and lean mode show the employee has complete access to all features exists here

        ' checking for the no of questions

        noofexams = dr.Item(4)
        dr.Close()

        ' Builds the exam buttons and menu items from the count just read. Every later enable or
        ' disable step indexes into them.
        createradiobut_forexams()

        '' If the radio button is disabled ...remove those exam questions
        If rdoexammode.Enabled = False Then
            ' remove all unwanted exams according to this configuration
            For i = 0 To noofexams - 1
                rdoexam(i).Enabled = False
            Next
            rdofinalexam.Enabled = False
        End If


        ' if the logged in user is a multi user then enbale/disable according to the multi user table status

        If gblnmuser Then

            check_multiusercond()

        Else
            ' Employee has complete access so disable all exams in learn mode

            enadisa_examsinlearnmode()

        End If

    End Sub

    ' this proc is implemented for multiuser status
    Private Sub check_multiusercond()

        If gblndislmode Then
            rdolearnmode.Enabled = False
            mnulearnmode.Enabled = False
        End If

        ' radio button is disabled so enable only final exam button and remove all
        ' other exam buttons for user using this computer

        Dim i As Integer


        If gblnenafexam Then
            For i = 0 To noofexams - 1
                rdoexam(i).Enabled = False
            Next

            rdofinalexam.Enabled = True
            rdofinalexam.Checked = True

            ' for the exam menu if final menu alone is allowed disable other exams in the
            ' menu

            For i = 0 To noofexams
                ' Only the Final Exam entry stays usable. This relies on the menu order built in
                ' createradiobut_forexams.
                If i = noofexams Then
                    mnuexammode.DropDownItems.Item(i).Enabled = True
                Else
                    mnuexammode.DropDownItems.Item(i).Enabled = False
                End If

            Next

        Else
            If rdolearnmode.Checked Then
                For i = 0 To noofexams - 1
                    rdoexam(i).Enabled = False
                Next

                rdofinalexam.Enabled = False

                panelselexam.Enabled = False

                ' noofexams must be at least 1, because rdoexam(0) is checked here.
                rdoexam(0).Checked = True

            ElseIf rdoexammode.Checked Then
                For i = 0 To noofexams - 1
                    rdoexam(i).Enabled = True
                Next

                rdofinalexam.Enabled = True

                panelselexam.Enabled = True

                rdoexam(0).Checked = True

            End If

        End If


        If gblndisexconf Then
            rdoexamconf.Enabled = False
        End If

        If gblndisares Then
            rdoprevreport.Enabled = False
            mnumanagesavedres.Enabled = False

        End If

        Exit Sub

    End Sub

    ' this proc is implemented for learn mode which will remove all the questions and will 
    ' set all other buttons and make it unclickable

    Private Sub enadisa_examsinlearnmode()

        ' If user is a mulit user then only enable/disable settings according to the
        ' the setting on that user multi user table instance
        If gblnmuser Then

            check_multiusercond()

        Else
            Dim i As Integer

            For i = 0 To noofexams - 1
                rdoexam(i).Enabled = False
            Next

            rdofinalexam.Enabled = False

            rdobookmarkexam.Enabled = False

            rdoincorquesexam.Enabled = False

            ' Exam 1 is pre-checked while disabled, so switching to exam mode starts with a
            ' selection.
            rdoexam(0).Checked = True

            butclearbookmark.Enabled = False

            butclearincorrect.Enabled = False

            panelselexam.Enabled = False

            panelselcategory.Enabled = False

            datagrdcustomize.BackgroundColor = Color.FromKnownColor(KnownColor.Control)

            datagrdcustomize.DefaultCellStyle.BackColor = Color.FromKnownColor(KnownColor.Control)

        End If

    End Sub


    ' create a number of buttons and display them according to the no of exams available
    Private Sub createradiobut_forexams()

        Dim i As Integer

        Dim ctrlleft As Single
        Dim ctrltop As Single

        ctrlleft = lblselexam.Left
        ctrltop = lblselexam.Top + lblselexam.Height + 10

        ' Only indexes 0 to noofexams - 1 receive buttons. The final exam has its own field.
        ReDim rdoexam(noofexams)

        ' only to the no of exams radio button are created but the final 
        For i = 0 To noofexams - 1
            rdoexam(i) = New RadioButton

            If i = 0 Then
                rdoexam(i).Left = ctrlleft
                rdoexam(i).Top = ctrltop

            Else

                ' code modified to place the exams in a table like format
                If i Mod 3 = 0 Then
                    ctrltop = rdoexam(i - 3).Top + rdoexam(i - 3).Height + 10
                    rdoexam(i).Left = ctrlleft
                    rdoexam(i).Top = ctrltop
                Else
                    rdoexam(i).Left = rdoexam(i - 1).Left + rdoexam(i - 1).Width + 75
                    rdoexam(i).Top = ctrltop
                End If

            End If

            rdoexam(i).AutoSize = True

            rdoexam(i).BackColor = Color.GhostWhite

            rdoexam(i).ForeColor = Color.FromKnownColor(KnownColor.ControlText)

            rdoexam(i).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)

            ' mnuexam_click matches menu text of the form "Exam" + number back to this array, so
            ' the two texts must keep the same pattern.
            rdoexam(i).Text = "Exam" + CStr(i + 1)

            rdoexam(i).Name = "rdoexam" + CStr(i)

            panelselexam.Controls.Add(rdoexam(i))

        Next

        ' Creation order matters. Each control is positioned from the one created before it, and
        ' the Clear buttons sit beside their radio buttons.
        createrdobut_forfinalexam()
        createrdobut_forbookmarkexam()
        createrdobut_forincorrectques()

        create_buttonforbookmarkedquestions()

        create_buttonforincorrectquestions()


        ' Add listeners to the Exam and Final exam button click
        For i = 0 To noofexams

            If i = noofexams Then

                mnuexammode.DropDownItems.Add("Final Exam")
                mnuexammode.Name = "finalexam"

            Else
                mnuexammode.DropDownItems.Add("Exam" + CStr(i + 1))
                mnuexammode.Name = "exam" + CStr(i + 1)

            End If

            AddHandler mnuexammode.DropDownItems(i).Click, AddressOf mnuexam_click

        Next

        ' Add Listners for bookmarked, incorrect button

        ' Bookmark button addhandler
        mnuexammode.DropDownItems.Add("Bookmarked Questions only")

        mnuexammode.Name = "bookmarkexam"

        AddHandler mnuexammode.DropDownItems(noofexams + 1).Click, AddressOf mnuexam_click

        ' Incorrect button click addhandler

        mnuexammode.DropDownItems.Add("Incorrect questions only")

        mnuexammode.Name = "incorrectexam"

        AddHandler mnuexammode.DropDownItems(noofexams + 2).Click, AddressOf mnuexam_click

    End Sub


    Private Sub mnuexam_click(ByVal sender As Object, ByVal e As EventArgs)

        ' Setting Checked in code raises no Click event, so enablerdobut_inexammode does not run
        ' here. The exam buttons keep whatever Enabled state they had.
        rdoexammode.Checked = True

        Dim mnuexamselected As ToolStripDropDownItem = sender

        Dim i As Integer

        For i = 0 To mnuexammode.DropDownItems.Count - 1
            ' Only the menu item's text is compared. It must equal the strings added in
            ' createradiobut_forexams exactly, including case.
            If mnuexamselected.Text = "Exam" + CStr(i + 1) Then
                rdoexam(i).Checked = True
                Exit For
            ElseIf mnuexamselected.Text = "Final Exam" Then
                rdofinalexam.Checked = True
                Exit For
            ElseIf mnuexamselected.Text = "Bookmarked Questions only" Then
                rdobookmarkexam.Checked = True
                Exit For
            ElseIf mnuexamselected.Text = "Incorrect questions only" Then
                rdoincorquesexam.Checked = True
                Exit For
            End If
        Next

        ' Selecting from the menu starts the exam at once, subject to the same guard flags as the
        ' Next button.
        butnext_Click(butnext, New System.EventArgs())

    End Sub

    Private Sub mnufinaexam_click(ByVal sender As Object, ByVal e As EventArgs)
        rdoexammode.Checked = True
        rdofinalexam.Checked = True
    End Sub


    Private Sub mnubookmarkexam_click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub rdoexammode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoexammode.Click

        If rdoexammode.Checked = True Then

            enablerdobut_inexammode()

        End If

    End Sub


    Private Sub createrdobut_forfinalexam()
        rdofinalexam = New RadioButton
        rdofinalexam.Size = New Size(26, 17)
        ' noofexams must be at least 1. The final exam is placed under the last numbered button,
        ' and rdoexam(noofexams - 1) must exist.
        rdofinalexam.Top = rdoexam(noofexams - 1).Top + rdoexam(noofexams - 1).Height + 10
        rdofinalexam.Left = rdoexam(0).Left
        rdofinalexam.AutoSize = True
        rdofinalexam.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        rdofinalexam.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        rdofinalexam.Name = "rdofinalexam"
        rdofinalexam.Text = "Final Exam"

        panelselexam.Controls.Add(rdofinalexam)
    End Sub

    Private Sub createrdobut_forbookmarkexam()

        rdobookmarkexam = New RadioButton()

        rdobookmarkexam.Size = New Size(26, 17)
        rdobookmarkexam.Top = rdofinalexam.Top + rdofinalexam.Height + 10
        rdobookmarkexam.Left = rdofinalexam.Left
        rdobookmarkexam.AutoSize = True
        rdobookmarkexam.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        rdobookmarkexam.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        rdobookmarkexam.Name = "rdobookmarkexam"
        rdobookmarkexam.Text = "Bookmarked Questions only"

        panelselexam.Controls.Add(rdobookmarkexam)

    End Sub


    Private Sub createrdobut_forincorrectques()

        rdoincorquesexam = New RadioButton()

        rdoincorquesexam.Size = New Size(26, 17)
        rdoincorquesexam.Top = rdobookmarkexam.Top + rdobookmarkexam.Height + 10
        rdoincorquesexam.Left = rdofinalexam.Left
        rdoincorquesexam.AutoSize = True
        rdoincorquesexam.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        rdoincorquesexam.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        rdoincorquesexam.Name = "rdoincorrectexam"
        rdoincorquesexam.Text = "Incorrect Questions only"

        panelselexam.Controls.Add(rdoincorquesexam)


    End Sub

    Private Sub create_buttonforbookmarkedquestions()

        butclearbookmark = New Button()

        butclearbookmark.Name = "butclearbookmark"
        butclearbookmark.Visible = True

        butclearbookmark.Enabled = False

        butclearbookmark.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)

        butclearbookmark.Size = New Size(40, 27)
        butclearbookmark.BackColor = Color.FromKnownColor(KnownColor.Control)
        butclearbookmark.AutoSize = True


        butclearbookmark.Left = rdobookmarkexam.Left + rdobookmarkexam.Width + 10
        butclearbookmark.Top = rdobookmarkexam.Top


        butclearbookmark.Text = "Clear"

        ToolTip1.SetToolTip(butclearbookmark, "Clears all Bookmarked questions")

        panelselexam.Controls.Add(butclearbookmark)

        ' Wired to MouseDown, so the handler runs on a press of any mouse button and not when the
        ' button is activated from the keyboard.
        AddHandler butclearbookmark.MouseDown, AddressOf butclearbookmark_click

    End Sub


    Private Sub create_buttonforincorrectquestions()

        butclearincorrect = New Button()

        butclearincorrect.Name = "butclearincorques"
        butclearincorrect.Visible = True
        butclearincorrect.Enabled = False

        butclearincorrect.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)

        butclearincorrect.Size = New Size(40, 27)
        butclearincorrect.BackColor = Color.FromKnownColor(KnownColor.Control)
        butclearincorrect.AutoSize = True

        butclearincorrect.Left = rdoincorquesexam.Left + rdoincorquesexam.Width + 35
        butclearincorrect.Top = rdoincorquesexam.Top

        butclearincorrect.Text = "Clear"

        ToolTip1.SetToolTip(butclearincorrect, "Clears all Incorrect questions")

        panelselexam.Controls.Add(butclearincorrect)

        AddHandler butclearincorrect.MouseDown, AddressOf butclearincorrect_click

    End Sub

    Private Sub butclearbookmark_click(ByVal sender As Object, ByVal e As EventArgs)
        If MsgBox("Do you want to clear all Bookmarked Questions?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Removes every bookmarked row, not only those of one exam. The button stays disabled
        ' until exam mode is chosen again and a count is taken.
        Dim cmd1 As New OleDbCommand("delete * from BookMarkExam", con)
        cmd1.ExecuteNonQuery()

        butclearbookmark.Enabled = False

    End Sub

    Private Sub butclearincorrect_click(ByVal sender As Object, ByVal e As EventArgs)

        If MsgBox("Do you want to clear all Incorrect Questions?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Removes every row of incorrectquesexam. The button stays disabled until exam mode is
        ' chosen again.
        Dim cmd1 As New OleDbCommand("delete * from incorrectquesexam", con)
        cmd1.ExecuteNonQuery()
        butclearincorrect.Enabled = False

    End Sub

    Private Sub enablerdobut_inexammode()

        ' The counts are read even for multi-users, where check_multiusercond ignores them.
        Dim totbookques As Integer

        ' Check for bookmarked questions
        totbookques = fetch_bookmarkedques()

        Dim totincques As Integer

        ' Check for incorrect questions
        totincques = fetch_incorrectques()

        If gblnmuser Then

            check_multiusercond()
        Else
            Dim i As Integer

            For i = 0 To noofexams - 1
                rdoexam(i).Enabled = True
            Next

            ' All exam buttons share panelselexam as their radio group, so checking exam 1 clears
            ' any other checked exam.
            If rdoexam(0).Checked = False Then
                rdoexam(0).Checked = True

            End If

            rdofinalexam.Enabled = True

            rdobookmarkexam.Enabled = True

            rdoincorquesexam.Enabled = True

            panelselexam.Enabled = True

            panelselcategory.Enabled = True

            datagrdcustomize.BackgroundColor = Color.GhostWhite

            datagrdcustomize.DefaultCellStyle.BackColor = Color.White

            ' Enable Clear buttons for bookmarked, incorrect questions
            If totbookques = 0 Then
                butclearbookmark.Enabled = False
            Else
                butclearbookmark.Enabled = True
            End If

            If totincques = 0 Then
                butclearincorrect.Enabled = False
            Else
                butclearincorrect.Enabled = True
            End If

        End If


    End Sub

    Private Sub procto_insertquesto_custtable(ByVal intcatid As Integer)
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader

        Dim i As Integer = 0

        Dim j As Integer

        Dim intqid As Integer

        ' Fetch all the questions related to the category id sent
        cmd = New OleDbCommand("select * from Questions where CatInd=?", con)
        cmd.Parameters.AddWithValue("@CatInd", intcatid)

        dr = cmd.ExecuteReader()

        While dr.Read

            ' Item 0 is taken as the question id, the first column of Questions.
            intqid = dr.Item(0)

            ' Slno is one-based within each category. A category with 3 questions gets 1, 2 and 3
            ' in reader order, which is what the "Starting from" column refers to.
            j = i + 1

            cmd = New OleDbCommand("insert into Cust_Ques(Qid,catind,Slno) values(?,?,?)", con)
            cmd.Parameters.AddWithValue("@Qid", intqid)
            cmd.Parameters.AddWithValue("@catind", intcatid)
            cmd.Parameters.AddWithValue("@Slno", j)
            cmd.ExecuteNonQuery()

            i = i + 1
        End While

        dr.Close()

    End Sub

    Private Sub rdolearnmode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdolearnmode.Click

        If rdolearnmode.Checked = True Then

            enadisa_examsinlearnmode()

        End If

    End Sub


    Private Sub butnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butnext.Click

        If gblncandres = True Then
            Exit Sub
        End If

        ' If user has not selected to see "other resource" and the result file is open
        If gblnResOpen = True Then
            Exit Sub
        End If

        ' If user has not selected to see previous results and closed the result form using [X]

        If gblncandres1 = True Then
            ' gblncandres1 is set when previous reports are opened from this form, and nothing in
            ' this form clears it. Next does nothing until other code resets it.
            Exit Sub
        End If

        ' Proceed to Open next form or Continue current form
        procto_loadnextform()

    End Sub

    ' To open the Parent Exam/Learn Questions
    Private Sub procto_loadnextform()

        ' Learn Mode or Exam Mode name of selected exam and all that

        Dim cmd As New OleDbCommand("SELECT ExamName,NofQues,MaxTime,BeginScore,IntScore,ExpScore,ExamNum FROM AdminConfig ", con)
        Dim dr As OleDbDataReader

        dr = cmd.ExecuteReader()

        If dr.HasRows Then
            dr.Read()

            gstrExamName = dr.Item(0)
            gstrExamName = "Sim-Ex™ Practice Exams for " & gstrExamName
            gintExTotQues = dr.Item(1)
            gintDerMaxScore = gintExTotQues

            gintExamTime = dr.Item(2)
            gstrexamcode = dr.Item(6)
        End If
        dr.Close()


        Dim strCurrentDate As String


        If rdolearnmode.Checked Then

            Dim frm As New frmsettings

            frm.Show()

            ' Dispose is used instead of Close, so FormClosing is not raised. The user count is
            ' not saved and the application does not exit when moving to the next form.
            Me.Dispose()

        ElseIf rdoexammode.Checked Then

            gblnExamMode = True

            proctosetexamcond()

        ElseIf rdoexamconf.Checked Then

            Dim frm As New frmexamconf

            ' ShowDialog blocks, so Hide runs only after the configuration dialog closes.
            frm.ShowDialog()
            frm.Dispose()

            Me.Hide()

        ElseIf rdoprevreport.Checked Then

            gblncandres1 = True

            Dim frm As New frmcandresults

            frm.Show()

        Else

            MsgBox("Please select a option", MsgBoxStyle.Information, "Option")

            dr.Close()

            Exit Sub

        End If

        ' The date and time are recorded for every chosen option, including configuration and
        ' reports. Only the "no option" branch skips them.
        strCurrentDate = Date.Now.ToString("d MMM yyyy")

        gstrExamDate = strCurrentDate

        ' "hh" is a 12-hour clock with no AM/PM marker, so 13:05:09 is stored as "01:05:09".
        gstrExamTime = Date.Now.ToString("hh:mm:ss")


    End Sub

    Private Sub proctosetexamcond()

        Dim cmd As OleDbCommand
        ' Both working tables are emptied before an exam is built from either tab.
        cmd = New OleDbCommand("delete from QuestIds", con)
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand("delete from AnsIds", con)
        cmd.ExecuteNonQuery()


        ' If user selects Select by Exam tab
        If Me.TabControl1.SelectedTab Is Me.selexam Then
            procto_display_examoptions()

        ElseIf Me.TabControl1.SelectedTab Is Me.selcat Then
            procto_display_categoryoptions()

        End If


    End Sub

    Private Sub procto_display_examoptions()
        Dim i As Integer
        Dim intExamSel As Integer

        Dim intrecno As Short

        Dim intnoques As Integer

        For i = 0 To noofexams - 1
            If rdoexam(i).Checked = True Then

                intExamSel = i + 1

                Exit For

            End If
        Next

        ' If final exam or others are selected
        If i = noofexams And rdofinalexam.Checked = True Then

            gblnFullExam = True     ' All questions are selected from questions table

            intrecno = 1

            Call Fetchquesfor_finalexam("Questions", gintExTotQues, True, False, intrecno)


            'Set caption
            frmexam.Text = "Final Exam"

            frmexam.Show()

            Me.Dispose(False)


        ElseIf i = noofexams And rdobookmarkexam.Checked = True Then

            intnoques = fetch_bookmarkedques()

            ' With nothing bookmarked, the form stays open with the exam buttons enabled and exam
            ' mode reset.
            If intnoques = 0 Then

                MsgBox("Bookmarked questions are not available", MsgBoxStyle.OkOnly)

                ' add the code to release the exam button
                For i = 0 To noofexams - 1
                    rdoexam(i).Enabled = True
                Next

                rdofinalexam.Enabled = True
                rdobookmarkexam.Enabled = True
                rdoincorquesexam.Enabled = True
                gblnExamMode = False

                Exit Sub

            End If

            gintExTotQues = intnoques
            gintDerMaxScore = gintExTotQues

            ' Fetch the data from the bookmarked exam table and display
            Call modcon.fetch_custquest("BookMarkExam", CShort(intnoques), False, False)

            'Set caption
            frmexam.Text = "Bookmarked Questions Exam"

            frmexam.Show()

            Me.Dispose(False)

        ElseIf i = noofexams And rdoincorquesexam.Checked = True Then

            intnoques = fetch_incorrectques()

            If intnoques = 0 Then

                MsgBox("Incorrect questions are not available", MsgBoxStyle.OkOnly)

                ' add the code to release the exam button
                For i = 0 To noofexams - 1
                    rdoexam(i).Enabled = True
                Next

                rdofinalexam.Enabled = True
                rdobookmarkexam.Enabled = True
                rdoincorquesexam.Enabled = True
                gblnExamMode = False

                Exit Sub

            End If

            gintExTotQues = intnoques
            gintDerMaxScore = gintExTotQues

            ' Fetch the data from the incorrect questions exam table and display
            Call modcon.fetch_custquest("incorrectquesexam", CShort(intnoques), False, False)

            'Set caption
            frmexam.Text = "Incorrectly Answered Questions Exam"

            frmexam.Show()

            Me.Dispose(False)

        Else

            ' Numbered exams take consecutive blocks of the question table. With 50 questions per
            ' exam, Exam2 starts at (2 - 1) * 50 + 1 = 51 and covers 51 to 100.
            intrecno = (intExamSel - 1) * gintExTotQues + 1

            ' Fetch questions from the questions table according to the exam selected
            Call modcon.FetchQuest("Questions", gintExTotQues, True, False, intrecno)


            ' In row
            For i = 0 To noofexams - 1
                If rdoexam(i).Checked = True Then
                    'Set caption
                    frmexam.Text = "Exam" + CStr(i + 1)

                    frmexam.Show()

                    Me.Dispose(False)
                End If
            Next

        End If
    End Sub

    Private Sub procto_display_categoryoptions()

        Dim i As Integer

        Dim intno As Short
        Dim intstartno As Short

        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader

        Dim blnselected As Boolean

        Dim intcatid As Integer

        Dim qid As Integer

        Dim k As Integer = 0

        Dim intslno As Integer

        Dim blnrand As Boolean
        Dim blnrandans As Boolean

        Me.Cursor = Cursors.WaitCursor


        If validate_data() = False Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If


        Me.Cursor = Cursors.WaitCursor

        ' Delete the records in temp custom table
        cmd = New OleDbCommand("delete from Cust_examques", con)
        cmd.ExecuteNonQuery()


        ' Loop thru the datagrid and insert the questions that should be displayed

        For i = 0 To datagrdcustomize.Rows.Count - 1

            blnselected = Convert.ToBoolean(datagrdcustomize.Rows(i).Cells(5).Value)

            ' k counts per category and resets for each row. intslno is never reset, so Slno in
            ' Cust_examques runs 1, 2, 3… across all categories. For example, 3 questions from the
            ' first category get 1 to 3 and the next category continues at 4.
            k = 0

            If blnselected Then
                ' select all the questions from the category id

                intno = datagrdcustomize.Rows(i).Cells(2).Value


                intcatid = CInt(datagrdcustomize.Rows(i).Cells(0).Tag)

                cmd = New OleDbCommand("select QID from Cust_Ques where CatInd=? order by Slno ", con)
                cmd.Parameters.AddWithValue("@CatInd", intcatid)

                dr = cmd.ExecuteReader()

                While dr.Read

                    qid = dr.Item(0)

                    intslno = intslno + 1

                    cmd = New OleDbCommand("INSERT INTO Cust_examques (Slno,Qid,CatId) VALUES (?,?,?)", con)
                    cmd.Parameters.AddWithValue("@Slno", intslno)
                    cmd.Parameters.AddWithValue("@Qid", qid)
                    cmd.Parameters.AddWithValue("@CatId", intcatid)
                    cmd.ExecuteNonQuery()

                    k = k + 1
                    If k >= intno Then
                        Exit While
                    End If
                End While

                dr.Close()

            Else
                ' select a few questions from the category id
                intno = datagrdcustomize.Rows(i).Cells(3).Value

                intstartno = datagrdcustomize.Rows(i).Cells(4).Value


                intcatid = CInt(datagrdcustomize.Rows(i).Cells(0).Tag)

                ' If start no and no of questions not equal to zero access the questions and process
                If intno <> 0 And intstartno <> 0 Then

                    ' OleDb binds parameters by position, not by name, so the three AddWithValue
                    ' calls must stay in the order of the ? marks. BETWEEN includes both ends, so
                    ' start 5 with count 3 matches Slno 5 to 8 (four rows); the loop stops after
                    ' 3, taken in Qid order.
                    cmd = New OleDbCommand("select QID from Cust_Ques where Slno between ? and ? and CatInd=? order by Qid ", con)
                    cmd.Parameters.AddWithValue("@SlnoFrom", intstartno)
                    cmd.Parameters.AddWithValue("@SlnoTo", intstartno + intno)
                    cmd.Parameters.AddWithValue("@CatInd", intcatid)

                    dr = cmd.ExecuteReader()

                    While dr.Read

                        qid = dr.Item(0)

                        intslno = intslno + 1

                        cmd = New OleDbCommand("INSERT INTO Cust_examques (Slno,Qid,CatId) VALUES (?,?,?)", con)
                        cmd.Parameters.AddWithValue("@Slno", intslno)
                        cmd.Parameters.AddWithValue("@Qid", qid)
                        cmd.Parameters.AddWithValue("@CatId", intcatid)
                        cmd.ExecuteNonQuery()

                        k = k + 1
                        If k >= intno Then
                            Exit While
                        End If
                    End While

                    dr.Close()

                End If

            End If

        Next

        ' Call to randomize questions and answers and fetch question

        If chkrandans.Checked = True Then
            blnrandans = True
        Else
            blnrandans = False
        End If

        If chkrandques.Checked = True Then
            blnrand = True
        Else
            blnrand = False
        End If

        ' Fetch the total no of questions
        intTotalQuest = functoret_totalcatques()

        ' The total passed here is the row count actually written to Cust_examques. It replaces
        ' the sum computed by validate_data.
        Call Fetchquesfor_categoryexam("Cust_examques", intTotalQuest, blnrand, blnrandans, 1)


        gintExTotQues = intTotalQuest

        gintDerMaxScore = gintExTotQues

        ' validate_data has already limited this to more than 0 and at most 999 minutes, so it
        ' fits in a Short.
        gintExamTime = CShort(txtexamduration.Text)


        Me.Cursor = Cursors.Default

        'Set caption
        frmexam.Text = "Category wise Exam"

        frmexam.Show()

        Me.Dispose(False)

    End Sub

    ''' <summary>
    ''' Counts the rows written to Cust_examques. The Integer result is narrowed to Short.
    ''' </summary>
    Private Function functoret_totalcatques() As Short
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader

        Dim intno As Integer = 0

        cmd = New OleDbCommand("select count(Qid) from Cust_examques", con)
        dr = cmd.ExecuteReader()

        If dr.HasRows Then
            dr.Read()
            intno = dr.Item(0)

        End If

        dr.Close()

        functoret_totalcatques = CShort(intno)

    End Function

    ' This proc will find the total no of questions selected and will validate the no of questions selected
    Private Function validate_data() As Boolean
        Dim i As Integer
        Dim blnselected As Boolean

        Dim intNewques As Short
        Dim intStartno As Short

        Dim intcattotques As Short

        intTotalQuest = 0


        validate_data = True

        For i = 0 To datagrdcustomize.Rows.Count - 1

            ' A row with Select All checked takes the whole category, so its count and start cells
            ' are not checked.
            blnselected = Convert.ToBoolean(datagrdcustomize.Rows(i).Cells(5).Value)

            If blnselected Then

                intNewques = datagrdcustomize.Rows(i).Cells(2).Value

            Else
                intcattotques = datagrdcustomize.Rows(i).Cells(2).Value

                intNewques = datagrdcustomize.Rows(i).Cells(3).Value

                intStartno = datagrdcustomize.Rows(i).Cells(4).Value

                ' Counts above the category total are rejected before the start is examined.
                If intNewques > intcattotques Then
                    MsgBox("Number of question selected cannot be greater than total number of question in row " & i + 1 _
                        & vbCrLf & "of column 4", MsgBoxStyle.OkOnly)

                    validate_data = False
                    Exit Function
                End If
                ' Check if new question no is zero and start question is zero and resturn
                If intNewques > 0 And intStartno = 0 Then
                    MsgBox("Starting from question cannot be 0 in row " & i + 1 & " of column 5", MsgBoxStyle.OkOnly)

                    validate_data = False
                    Exit Function

                End If
                ' Check for sufficient no of questions are available
                If intNewques > 0 Then
                    ' The last requested question is start + count - 1. With 20 questions, start
                    ' 15 and count 6 ends at 20 and passes, while count 7 ends at 21 and is
                    ' rejected.
                    If (intNewques + intStartno) - 1 > intcattotques Then
                        MsgBox("Sufficient questions are not available check row " & i + 1 & " of column 4 and 5" _
                            , MsgBoxStyle.OkOnly)

                        validate_data = False
                        Exit Function
                    End If
                End If

            End If

            ' Add the total no of question selected from each category
            intTotalQuest = intTotalQuest + intNewques


        Next


        If txtexamduration.Text = "" Then
            MsgBox("Please Enter the Duration of the exam", MsgBoxStyle.Information, "Exam Questions")
            validate_data = False
            txtexamduration.Focus()
            Me.Cursor = Cursors.Default
            Exit Function
        ElseIf CDbl(txtexamduration.Text) <= 0 Then
            MsgBox("Please Specify the Time Properly", MsgBoxStyle.Information, "Exam TIme")
            validate_data = False
            txtexamduration.Focus()
            Me.Cursor = Cursors.Default
            Exit Function
        ElseIf CDbl(txtexamduration.Text) > 999 Then
            MsgBox("Please Specify the Time Less than 1000 Minutes", MsgBoxStyle.Information, "Exam TIme")
            validate_data = False
            txtexamduration.Focus()
            Me.Cursor = Cursors.Default
            Exit Function

            ' Validate the total no of questions selected and return zero if no question is selected
        ElseIf intTotalQuest = 0 Then
            MsgBox("Total Question cannot be zero, select question from at least one category", MsgBoxStyle.OkOnly)

            validate_data = False
            Me.Cursor = Cursors.Default
            Exit Function
        Else

        End If

    End Function

    Private Function fetch_bookmarkedques() As Integer
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim intbookmarkques As Integer

        ' Check if there are any bookmarked questions available for this course
        cmd = New OleDbCommand("SELECT Count (*) FROM BookMarkExam", con)

        dr = cmd.ExecuteReader()
        dr.Read()
        intbookmarkques = dr.Item(0)

        dr.Close()

        fetch_bookmarkedques = intbookmarkques

    End Function

    Private Function fetch_incorrectques() As Integer
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim intincorrectques As Integer

        ' Check if there are any incorrect questions available for this course
        cmd = New OleDbCommand("SELECT Count (*) FROM incorrectquesexam", con)

        dr = cmd.ExecuteReader()
        dr.Read()
        intincorrectques = dr.Item(0)

        dr.Close()

        fetch_incorrectques = intincorrectques

    End Function

    ''' <summary>
    ''' Takes the dynamic controls off the panel, and the exam items off the Exam Mode menu, so
    ''' createradiobut_forexams can rebuild them for a new exam count.
    ''' </summary>
    Private Sub remove_but()
        Dim i As Integer

        mnuexammode.DropDownItems.Clear()

        For i = 0 To noofexams - 1
            panelselexam.Controls.Remove(rdoexam(i))
        Next

        panelselexam.Controls.Remove(rdofinalexam)

        panelselexam.Controls.Remove(rdobookmarkexam)
        panelselexam.Controls.Remove(rdoincorquesexam)
        panelselexam.Controls.Remove(butclearbookmark)
        panelselexam.Controls.Remove(butclearincorrect)
    End Sub

    Public Sub setdefcond_Examconf()

        getconn()

        ' remove_but loops over the old noofexams, so it must run before the new exam count is
        ' read below.
        remove_but()

        Dim cmd As New OleDbCommand("select LearnMode,ExamMode,Exams FROM AdminConfig where [Index] = 1 ", con)

        Dim dr As OleDbDataReader

        dr = cmd.ExecuteReader()

        dr.Read()

        noofexams = dr.Item(2)

        'reenable the learn mode
        If dr.Item(0) = True Then
            rdolearnmode.Enabled = True

        Else

            rdolearnmode.Enabled = False

        End If

        'reenable the exam mode
        If dr.Item(1) = True Then
            rdoexammode.Enabled = True

        Else

            rdoexammode.Enabled = False

        End If

        ' Enable the no of exams

        ' enable the exams
        createradiobut_forexams()

        dr.Close()


    End Sub

    Private Sub mnumanagesavedres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnumanagesavedres.Click

        rdoprevreport.Checked = True

        butnext_Click(butnext, New System.EventArgs())

    End Sub

    Private Sub mnulearnmode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnulearnmode.Click

        rdolearnmode.Checked = True

        Dim cmd As New OleDbCommand("SELECT ExamName,NofQues,MaxTime,BeginScore,IntScore,ExpScore,ExamNum FROM AdminConfig ", con)
        Dim dr As OleDbDataReader

        dr = cmd.ExecuteReader()

        If dr.HasRows Then
            dr.Read()

            gstrExamName = dr.Item(0)
            gstrExamName = "Sim-Ex™ Practice Exams for " & gstrExamName
            gintExTotQues = dr.Item(1)
            gintDerMaxScore = gintExTotQues

            gintExamTime = dr.Item(2)
            gstrexamcode = dr.Item(6)

        End If
        dr.Close()


        If rdolearnmode.Checked = True Then

            Dim frm As New frmsettings

            frm.Show()

            Me.Dispose(False)

        End If

    End Sub

    Private Sub frmmode_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim blncancel As Boolean = e.Cancel
        Select Case e.CloseReason
            Case CloseReason.UserClosing
                Me.Cursor = Cursors.WaitCursor

                modcon.procto_saveusercount()

                Me.Cursor = Cursors.Default

                ' Application.Exit raises FormClosing again with CloseReason.ApplicationExitCall,
                ' which this Select ignores, so the save is not repeated.
                Application.Exit()

                ' Puts back the Cancel value the event arrived with, so the close is not blocked.
                e.Cancel = blncancel

        End Select
    End Sub
    Private Sub butinfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New frminfo
        frm.Show()
    End Sub

    Private Sub butexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butexit.Click
        Me.Close()
    End Sub

    Private Sub procto_saveuserdata()
        Dim strdessourcepath As String
        Dim strdestinationpath As String


        ' Delete files in D:\user data folder
        procto_deletefiles()

        strdessourcepath = CStr(application_path())
        strdestinationpath = "d:\userdata"

        CopyDirectory(strdessourcepath, strdestinationpath)


    End Sub


    Private Function userinfo_path()
        userinfo_path = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\QuadeRen.com\ITESetup\SY0-201(Security+)\userinfo"
    End Function

    Private Function application_path()
        application_path = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\QuadeRen.com\ITESetup\SY0-201(Security+)\Security+"
    End Function

    Public Sub CopyDirectory(ByVal SourcePath As String, ByVal DestPath As String, Optional ByVal Overwrite As Boolean = True)

        ' the Source exists we can use a DirectoryInfo
        Dim SourceDir As New System.IO.DirectoryInfo(SourcePath)

        ' Now Destination DirectoryInfo
        Dim DestDir As New System.IO.DirectoryInfo(DestPath)

        ' the source directory must exist otherwise throw an exception
        If SourceDir.Exists Then

            ' Check if destination directory exists If Not throw an exception
            If Not DestDir.Parent.Exists Then
                ' The parent of the destination must already exist. Only the last folder level is
                ' created.
                Throw New System.IO.DirectoryNotFoundException _
                    ("Destination directory does not exist: " & DestDir.Parent.FullName)
            End If

            ' is the destination directory exists if not
            If Not DestDir.Exists Then
                ' create the destination directory
                DestDir.Create()
            End If
            Dim CurrentFile As System.IO.FileInfo  ' Declaring one instance for File (used in For Each)
            Dim CurrentDirectory As System.IO.DirectoryInfo    ' Declaring one instance for Directory (used in For Each)

            ' Copy all the files
            For Each CurrentFile In SourceDir.GetFiles()
                ' With Overwrite False, existing destination files are left untouched.
                If Overwrite Then
                    CurrentFile.CopyTo(System.IO.Path.Combine(DestDir.FullName, CurrentFile.Name), True)
                Else
                    If Not System.IO.File.Exists(System.IO.Path.Combine(DestDir.FullName, CurrentFile.Name)) Then
                        CurrentFile.CopyTo(System.IO.Path.Combine(DestDir.FullName, CurrentFile.Name), False)
                    End If
                End If
            Next

            ' Process subdirectories
            For Each CurrentDirectory In SourceDir.GetDirectories()
                CopyDirectory(CurrentDirectory.FullName, System.IO.Path.Combine(DestDir.FullName, CurrentDirectory.Name), Overwrite)
            Next

            ' Nothing to copy
        Else
            Throw New System.IO.DirectoryNotFoundException("Source directory does not exist: " & SourceDir.FullName)
        End If

    End Sub

    Private Sub procto_deletefiles()

        Dim di As New System.IO.DirectoryInfo("d:\userdata")

        Try
            If di.Exists Then

                ' Get the files and directories That are directly in the current directory.
                For Each fi In di.GetFiles

                    ' Delete the file.
                    fi.Delete()
                Next

                For Each d In di.GetDirectories
                    d.Delete(True)
                Next

            End If

        Catch ex As Exception
            ' Any failure stops the remaining deletions and shows this one message.
            MsgBox("File or directory doesnt exist")
        End Try
    End Sub

    Private Sub mnuext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuext.Click
        modcon.procto_saveusercount()
        ' Application.Exit closes this form with CloseReason.ApplicationExitCall, so
        ' frmmode_FormClosing does not save a second time.
        Application.Exit()

    End Sub

    Private Sub mnulogout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnulogout.Click
        Dim objsingleuser As New frmsingleuser

        objsingleuser.Show()

        ' Dispose rather than Close keeps FormClosing from saving the user count and exiting while
        ' the login form opens.
        Me.Dispose()
    End Sub

    Friend Sub validate_noofquesperexam(ByVal intnoofexams As Integer)

        Dim cmd As New OleDbCommand("select count(*) from questions", con)
        Dim dr As OleDbDataReader

        Dim noques As Short
        Dim quesperexam As Short
        Dim noexams As Short


        dr = cmd.ExecuteReader()

        dr.Read()

        noques = dr.Item(0)

        ' Check the noofexam against the number of questions
        quesperexam = noques / intnoofexams

        noexams = CShort(intnoofexams)

        If (quesperexam * noexams) > noques Then
            quesperexam = quesperexam - 1
        End If

        dr.Close()

        ' save the no of questions per exam and then exit

        cmd = New OleDbCommand("update AdminConfig set NofQues=?, Exams=?", con)
        cmd.Parameters.AddWithValue("@NofQues", quesperexam)
        cmd.Parameters.AddWithValue("@Exams", noexams)
        cmd.ExecuteNonQuery()

    End Sub

    Private Sub mnuconte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuconte.Click
        Dim Helppath As String
        ' The help file is looked up beside the executable, not through HelpProvider1.
        Helppath = My.Application.Info.DirectoryPath & "\Examsim.chm"
        Help.ShowHelp(Me.ParentForm, Helppath, HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnudiscl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudiscl.Click
        Dim Helppath As String
        Helppath = My.Application.Info.DirectoryPath & "\Examsim.chm"
        Help.ShowHelp(Me.ParentForm, Helppath, HelpNavigator.Topic, "software_license_agreement.htm")
    End Sub

    Private Sub mnureg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnureg.Click
        Dim frm As New frmhelpregister
        frm.ShowDialog()
    End Sub

    Private Sub mnuabt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuabt.Click
        Dim frm As New frmabout
        frm.ShowDialog()
    End Sub

    Private Sub datagrdcustomize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles datagrdcustomize.KeyPress
        '' Code added to restrict entering characters other than numbers 
        If (datagrdcustomize.CurrentCell.ColumnIndex = 3) Or (datagrdcustomize.CurrentCell.ColumnIndex = 4) Then
            ' Only digits and backspace (code 8) are let through in the count and start columns.
            ' Other control keys are blocked too.
            If Not (IsNumeric(e.KeyChar) Or (Asc(e.KeyChar) = 8)) Then

                e.Handled = True

            End If
        End If
    End Sub


    Private Sub datagrdcustomize_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles datagrdcustomize.EditingControlShowing
        ' Add an event handler to the control while entering edit mode; a reused editing control
        ' loses the one added before, so it is not added twice
        RemoveHandler e.Control.KeyPress, AddressOf datagrdcustomize_KeyPress
        AddHandler e.Control.KeyPress, AddressOf datagrdcustomize_KeyPress
    End Sub

    Private Sub fetch_categorydet()
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim dr1 As OleDbDataReader

        Dim intno As Integer = 0
        Dim intnoq As Integer = 0

        Dim intcatindex As Integer = 0

        ' Clear rows in the datagrid
        Me.datagrdcustomize.Rows.Clear()

        ' Delete all rows in Cust_ques table
        cmd = New OleDbCommand("delete * from Cust_Ques", con)
        ' Cust_Ques is emptied first, so Slno numbering restarts for each category on every load.
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand("select [Index],CatName from Categories order by [Index]", con)
        dr = cmd.ExecuteReader()

        Do While dr.Read

            intcatindex = dr.Item(0)

            cmd = New OleDbCommand("select count(Qid) from Questions where CatInd=?", con)
            cmd.Parameters.AddWithValue("@CatInd", intcatindex)

            dr1 = cmd.ExecuteReader()

            dr1.Read()

            intnoq = dr1.Item(0)

            ' If no of question -0 then ignore
            If intnoq = 0 Then

            Else
                Me.datagrdcustomize.Rows.Add()
                Me.datagrdcustomize.Rows.Item(intno).Cells(0).Value = intno + 1
                ' The Tag holds the category index read back when the exam is built. The S.No
                ' value is only a display number.
                Me.datagrdcustomize.Rows.Item(intno).Cells(0).Tag = intcatindex
                Me.datagrdcustomize.Rows.Item(intno).Cells(1).Value = dr.Item(1)
                Me.datagrdcustomize.Rows.Item(intno).Cells(2).Value = dr1.Item(0)
                ' Defaults are start 1 and count 0, so an untouched, unchecked row contributes no
                ' questions.
                Me.datagrdcustomize.Rows.Item(intno).Cells(4).Value = 1
                Me.datagrdcustomize.Rows.Item(intno).Cells(3).Value = 0


                intno = intno + 1

            End If


            dr1.Close()

            ' insert the category data into a temporary table
            procto_insertquesto_custtable(intcatindex)

        Loop

        dr.Close()

    End Sub

    Private Sub txtexamduration_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtexamduration.KeyPress
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
            ' A message box is shown for every rejected key.
            MsgBox("Please enter valid number")

        Else
        End If
    End Sub

    Private Sub datagrdcustomize_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles datagrdcustomize.CellContentClick
        ' Check for the column header name
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso Me.datagrdcustomize.Columns(e.ColumnIndex).Name = "checkboxColumn" Then
            ' Get the check box value of the row and lock/unlock column 3 and 4 of the same row
            Dim blnselected As Boolean
            ' EditedFormattedValue is read because the clicked checkbox value is not yet committed
            ' to Value.
            blnselected = CBool(Me.datagrdcustomize.Rows(e.RowIndex).Cells(e.ColumnIndex).EditedFormattedValue)

            ' A checked row uses the whole category, so its count and start cells are locked.
            If blnselected Then
                Me.datagrdcustomize.Rows(e.RowIndex).Cells(3).ReadOnly = True
                Me.datagrdcustomize.Rows(e.RowIndex).Cells(4).ReadOnly = True

                ' Row is free to edit
            Else
                Me.datagrdcustomize.Rows(e.RowIndex).Cells(3).ReadOnly = False
                Me.datagrdcustomize.Rows(e.RowIndex).Cells(4).ReadOnly = False
            End If


        End If
    End Sub

End Class
