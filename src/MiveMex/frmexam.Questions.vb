' Loads one exam question from the OleDb connection `con` and rebuilds the question and answer
' panels for it, choosing a layout by the question's type code. `procto_dispquesandansoption` is
' the entry point: it reads the question row, dispatches to a type-specific populate routine,
' fills the id and position labels, and then, in result or review mode, locks the controls and
' shows the stored answer and its status. Every helper reads the current question id from the
' shared field `gintqid` rather than from a parameter, so that field must be set before any of
' them runs. Testlet and simlet sub-questions are loaded through separate routines that reuse the
' label `lbltestsimsubques` and the panel `panelansoption`.
Imports System.Data.OleDb
Partial Public Class frmexam
    Inherits System.Windows.Forms.Form

    Private Sub procto_dispquesandansoption(ByVal shqid As Short)
        Dim strqtype As String = ""
        Dim strexpnfr As String = ""

        ' Clears the answer-option count before the populate routines run; the review-mode disable
        ' loops later iterate from 0 to intansopt - 1.
        intansopt = 0
        visibilityof_controls()

        ' Every helper below reads gintqid, so it has to be set before the dispatch and the answer
        ' checks.
        gintqid = shqid

        Dim cmd As New OleDbCommand("SELECT Categories.CatName, Questions.QName, Questions.DiffLevel, Questions.QType,Questions.ExhibitPath,Questions.Expln FROM Categories INNER JOIN Questions ON Categories.[Index] = Questions.CatInd where Questions.QId = ?", con)
        cmd.Parameters.AddWithValue("?", shqid)
        Dim dtrquest As OleDbDataReader
        ' This reader stays open through the whole type dispatch and is closed only after the
        ' labels are filled.
        dtrquest = cmd.ExecuteReader

        dtrquest.Read()

        ' Column 3 is QType.
        strQuestType = dtrquest(3)

        strqtype = strQuestType
        strexhibitpath = dtrquest("ExhibitPath")
        strexpnfr = dtrquest("Expln")
        ' The explanation text is passed on before the dispatch, so it is available whatever the
        ' question type.
        fetch_explnforques(strexpnfr)


        ' Type codes other than those listed fall through with no populate call, leaving only the
        ' id labels updated.
        Select Case strqtype
            Case "S"
                poplatesingletypeans()
            Case "M"
                populatemultipletypeans()
            Case "TL"
                populatetestlettypequestions()
            Case "SIM", "SIM1"
                populatesimulatorques()
                ' SIM, SML and DT1 share one button: its caption names the tool, and the reset
                ' button and flashcard button are hidden while show-answer is disabled.
                butsimulator.visible = True
                butsimulator.text = "Simulator"
                butflashcard.visible = False
                butreset.visible = False
                butshowans.enabled = False
            Case "SML"
                populatesimletques()
                butsimulator.visible = True
                butsimulator.text = "Simlet"
                butflashcard.visible = False
                butshowans.enabled = False
                butreset.visible = False


            Case "DT1"
                populatesimulatorques()
                butsimulator.visible = True
                ' The doubled ampersand makes the button display a literal "&" instead of treating
                ' it as a mnemonic prefix.
                butsimulator.text = "Drag && Drop"
                butflashcard.visible = False
                butreset.visible = False
                butshowans.enabled = False
            Case "DT2"
                populatedragndropquesans()
            Case "DT3"
                populate_dragtype3ques()


        End Select
        lblqid.Text = gintqid
        ' When any review flag is set, the counter shows the position within the review subset;
        ' otherwise it shows the exam position, for example mintCurQuesInd 3 with gintExTotQues 20
        ' gives "3 of 20".
        If gblnrevbookmarkques Or gblnrevincorrectques Or gblnrevunans Or gblnrevbutclk Then
            lblqidslno.Text = mintrevquessno & " of " & inttotrevqus
        Else
            lblqidslno.Text = mintCurQuesInd & " of " & gintExTotQues
        End If


        dtrquest.Close()

        ' Result mode takes priority over review mode; the two branches set up the buttons in
        ' different ways before showing the stored answer.
        If gblnResOpen = True Then
            procto_dispstatus()
            Select Case strqtype
                Case "S"
                    show_singletypeans()
                Case "M"
                    show_multipletypeans()
                Case "DT2"
                    ' For drag-and-drop questions, the correct arrangement is drawn only when the
                    ' saved answer does not match it.
                    If checkansfor_dragdroptype2ques() = False Then
                        show_dragtype2ansinresmode()
                    Else

                    End If
                Case "DT3"
                    If checkansfor_dragdroptype3ques() = False Then
                        show_dragtype3ansinresmode()
                    Else

                    End If



            End Select
            ' Both modes finish by colouring the status label from the QuestIds row.
            showansstatus_inrevresmode()
        ElseIf gblnrevbutclk = True Then
            procto_dispbutstatus_inrevmode()
            Select Case strqtype
                Case "S"
                    show_singletypeans()
                Case "M"
                    show_multipletypeans()
                Case "DT2"
                    show_dragtype2ansinrevmode()
                Case "DT3"
                    show_dragtype3ansinrevmode()
            End Select

            showansstatus_inrevresmode()

        End If

    End Sub


    ''' <summary>
    ''' Colours the status label from the Attempted and Incorrect flags stored for gintqid. If no
    ''' row exists, both flags stay False; that matches no branch, so the label keeps its previous
    ''' text and colour.
    ''' </summary>
    Private Sub showansstatus_inrevresmode()
        Dim cmdans As New OleDbCommand("select Attempted,Incorrect from QuestIds where Qid=?", con)
        cmdans.Parameters.AddWithValue("?", gintqid)
        Dim dtrans As OleDbDataReader = cmdans.ExecuteReader
        Dim blnattempted, blnincorrect As Boolean

        If dtrans.HasRows = True Then
            dtrans.Read()
            blnattempted = dtrans(0)
            blnincorrect = dtrans(1)
        End If
        dtrans.Close()
        ' Attempted with Incorrect gives red, attempted without Incorrect gives green, and not
        ' attempted with Incorrect is shown as un-answered.
        If blnattempted = True And blnincorrect = True Then
            lblansstatus.Text = Space(5) & "Incorrectly answered" & Space(5)
            lblansstatus.BackColor = Color.FromArgb(255, 106, 106)

        ElseIf blnattempted = True And blnincorrect = False Then
            lblansstatus.Text = Space(5) & "Correctly answered" & Space(5)
            lblansstatus.BackColor = Color.PaleGreen

        ElseIf blnattempted = False And blnincorrect = True Then

            lblansstatus.Text = Space(5) & "Un-answered" & Space(5)
            lblansstatus.BackColor = Color.LightGray
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when every correct DragNDrop row for the question has AnsSel equal to
    ''' AnsSrno, meaning each correct item was dropped in its own slot. With no correct rows the
    ''' loop never runs and the result is True.
    ''' </summary>
    Friend Function checkansfor_dragdroptype2ques() As Boolean
        Dim blnchk As Boolean
        Dim blnansmatch As Boolean = True
        Dim cmdans As New OleDbCommand("select AnsSrno,AnsSel from DragNDrop where Qid=? and AnsCor=yes", con)
        cmdans.Parameters.AddWithValue("?", gintqid)
        Dim dtrdragtype2ques As OleDbDataReader = cmdans.ExecuteReader

        While dtrdragtype2ques.Read
            ' The first mismatch ends the scan, since one wrong slot makes the whole answer wrong.
            If dtrdragtype2ques("AnsSrno") <> dtrdragtype2ques("AnsSel") Then
                blnansmatch = False
                Exit While
            End If
        End While
        If blnansmatch = True Then
            blnchk = True
        Else
            blnchk = False
        End If
        dtrdragtype2ques.Close()
        Return blnchk
    End Function

    ''' <summary>
    ''' Compares each expected Answer with the learner's AnsSel in AnsInd order, skipping rows whose
    ''' Answer is 'NA'. Nulls become empty strings, so an empty slot matches an empty expected
    ''' answer. No rows also yields True.
    ''' </summary>
    Friend Function checkansfor_dragdroptype3ques() As Boolean

        Dim cmd As New OleDbCommand("SELECT Answer,AnsSel FROM DragNDrop1 where QId = ? and Answer<>'NA' order by AnsInd", con)
        cmd.Parameters.AddWithValue("?", gintqid)
        Dim dtrDragType As OleDbDataReader
        Dim strans, strselans As String
        'declare - var to chk ans
        Dim blnchk As Boolean = True
        dtrDragType = cmd.ExecuteReader

        While dtrDragType.Read() = True

            strans = IIf(IsDBNull(dtrDragType("Answer")) = True, "", dtrDragType("Answer"))
            strselans = IIf(IsDBNull(dtrDragType("AnsSel")) = True, "", dtrDragType("AnsSel"))

            If strans <> strselans Then
                blnchk = False
                Exit While
            End If
        End While
        dtrDragType.Close()

        Return blnchk
    End Function

    ''' <summary>
    ''' Puts the form into read-only review: it sets the explanation and notes buttons, disables
    ''' answer editing, and stops the exam clock.
    ''' </summary>
    Private Sub procto_dispbutstatus_inrevmode()
        Dim strexpn As String
        Dim cmdans As OleDbCommand
        Dim dtrans As OleDbDataReader
        Dim strnote As String = ""
        ' The leading ampersand makes Alt+C the keyboard shortcut for the button.
        butexit.Text = "&Close"

        If Me.butflashcard.Visible = False Then
            Me.butflashcard.Visible = True
        End If

        strexpn = fetchexplnfromquestbl()
        If Me.butflashcard.Visible = False Then
            Me.butflashcard.Visible = True
        End If
        ' The explanation button is enabled only when the text is non-empty, is not "NA", and the
        ' question is not one of the simulator, simlet or drag-type-1 kinds. In every case the
        ' caption is "Explanation".
        If strexpn <> "" And strexpn <> "NA" Then
            If strQuestType <> "SIM" And strQuestType <> "SML" And strQuestType <> "DT1" And strQuestType <> "SIM1" Then
                Me.butflashcard.Enabled = True
                Me.butflashcard.Text = "Explanation"
            Else
                Me.butflashcard.Enabled = False
                Me.butflashcard.Text = "Explanation"
            End If
        Else
            Me.butflashcard.Enabled = False
            Me.butflashcard.Text = "Explanation"
        End If
        Me.butreview.Enabled = False
        butshowans.Enabled = False
        Me.butreset.Enabled = False
        chkbookmarkques.Visible = False
        panelincorstatus.Visible = True
        lblansstatus.Visible = True

        ' Disables the option controls created for the current type, using intansopt as the count
        ' for single and multiple choice.
        If strQuestType = "S" Then
            For i = 0 To intansopt - 1
                rdomcsa(i).Enabled = False
            Next
        ElseIf strQuestType = "M" Then
            For i = 0 To intansopt - 1
                chkmcma(i).Enabled = False
            Next
        ElseIf strQuestType = "TL" Then
            disabletest_simletctls()
        ElseIf strQuestType = "SML" Then
            disabletest_simletctls()
        ElseIf strQuestType = "DT2" Or strQuestType = "DT3" Then
            ' The drag-and-drop label arrays are walked over ten slots, and only the visible ones
            ' are disabled.
            For j = 0 To 9
                If lbldragtype2qus(j).Visible = True Then
                    lbldragtype2qus(j).Enabled = False
                End If
            Next
            For j = 0 To 9
                If lbldragtype2ans(j).Visible = True Then
                    lbldragtype2ans(j).Enabled = False
                End If
            Next
        End If
        ' Stopping the timer keeps exam time from running down while a question is being reviewed.
        tmrexamtime.Enabled = False
        lbltime.Visible = False
        butpausetime.Visible = False


        'notes button
        cmdans = New OleDbCommand("select notesfor_ques from User_Notes where Qid=?", con)
        cmdans.Parameters.AddWithValue("?", gintqid)
        dtrans = cmdans.ExecuteReader
        If dtrans.HasRows = True Then
            dtrans.Read()
            strnote = dtrans(0)
        End If
        ' A stored note that is non-empty and not "NA" enables the notes button and marks it with
        ' an image loaded from the application folder.
        If strnote <> "NA" And strnote <> "" Then
            Me.butnotes.Enabled = True

            Me.butnotes.Image = Bitmap.FromFile(My.Application.Info.DirectoryPath & "/correct.gif")
            Me.butnotes.ImageAlign = ContentAlignment.MiddleRight

        Else
            Me.butnotes.Enabled = False

            butnotes.Image = Nothing
        End If

        dtrans.Close()
        Dim cmdques As New OleDbCommand("select count(*) from QuestIds", con)
        Dim dtrques As OleDbDataReader = cmdques.ExecuteReader
        dtrques.Read()

        dtrques.Close()

    End Sub

    ''' <summary>
    ''' Builds a scenario testlet: an intro label, the scenario text, and its picture stacked in
    ''' panelques, then numbered buttons for the sub-questions, with sub-question 1 loaded.
    ''' </summary>
    Private Sub populatetestlettypequestions()
        Dim strscmq As String
        Dim pictescmq As System.Drawing.Image = Nothing
        Dim qid As Integer
        panelques.Visible = True

        strscmq = ""

        Dim cmd As New OleDbCommand("select * from Testlet_Scmqus where Qid = ?", con)
        cmd.Parameters.AddWithValue("?", gintqid)
        Dim dtrqans As OleDbDataReader = cmd.ExecuteReader

        If dtrqans.HasRows = True Then
            dtrqans.Read()

            ' Columns are read by position: the id, the scenario text, the sub-question count and
            ' the image file name relative to the application directory.
            qid = dtrqans(0)
            strscmq = dtrqans(1)
            nooftestqus = dtrqans(2)
            pictescmq = Image.FromFile(My.Application.Info.DirectoryPath & "/" & dtrqans(3))
        End If
        dtrqans.Close()
        pictestletques.Visible = True
        ' The previous image is disposed before it is replaced; Image.FromFile keeps its file open
        ' until disposal. With no testlet row the new image is Nothing, which clears the picture.
        If pictestletques.Image IsNot Nothing Then pictestletques.Image.Dispose()
        pictestletques.Image = pictescmq
        pictestletques.SizeMode = PictureBoxSizeMode.AutoSize
        lbltestletquesdes = New System.Windows.Forms.Label()
        lbltestletquesdes.Location = New System.Drawing.Point(17, 19)
        lbltestletquesdes.Size = New System.Drawing.Size(39, 13)

        lbltestletquesdes.AutoSize = True
        lbltestletquesdes.Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Italic)
        lbltestletquesdes.Text = "This kind of task involves a scenario based testlet. It consists of the description of the scenario and questions based on the scenario. It contains " & nooftestqus & " questions that relate to the scenario below" & vbCrLf & vbCrLf
        panelques.Controls.Add(lbltestletquesdes)

        lbltestletquesdes.MaximumSize = New Size(panelques.Width - 50, 0)
        wraplabel(lbltestletquesdes)

        lbltestletques = New System.Windows.Forms.Label()
        lbltestletques.AutoSize = True
        lbltestletques.Size = New System.Drawing.Size(39, 13)
        ' Each label is placed directly below the one above it, and the picture goes below the
        ' scenario label, so the labels must be wrapped before the next Top is read.
        lbltestletques.Top = lbltestletquesdes.Top + lbltestletquesdes.Height
        lbltestletques.Left = lbltestletquesdes.Left
        lbltestletques.Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)

        lbltestletques.Text = strscmq
        panelques.Controls.Add(lbltestletques)

        lbltestletques.MaximumSize = New Size(panelques.Width - 50, 0)
        wraplabel(lbltestletques)

        pictestletques.Top = lbltestletques.Top + lbltestletques.Height
        pictestletques.Left = lbltestletques.Left

        ' Splits the layout's two rows equally between the scenario area and the answer area.
        TableLayoutPanel2.RowStyles(0).SizeType = SizeType.Percent
        TableLayoutPanel2.RowStyles(1).SizeType = SizeType.Percent
        TableLayoutPanel2.RowStyles(0).Height = 50
        TableLayoutPanel2.RowStyles(1).Height = 50

        panelansoption.Visible = True
        panelansoption.Width = 760
        panelansoption.Height = 120
        panelques.Width = 765
        panelques.Height = 130
        panelansoption.Location = New Point(10, 310)

        createbuttonfortestsimques()
        populatetestletsubquesandans(1)
        ' Shows one button per sub-question, captioned from 1; for example, nooftestqus 3 gives
        ' buttons "1", "2" and "3", with the first highlighted green to match the loaded
        ' sub-question.
        For j = 0 To nooftestqus - 1
            buttestsimques(j).Visible = True
            buttestsimques(j).Text = j + 1
            buttestsimques(j).Enabled = True
        Next
        buttestsimques(0).BackColor = Color.PaleGreen

    End Sub

    ''' <summary>
    ''' Returns the explanation text for gintqid unless it is "NA". Callers test the result against
    ''' both "" and "NA".
    ''' </summary>
    Private Function fetchexplnfromquestbl() As String
        Dim cmdexpln As New OleDbCommand("SELECT Expln FROM Questions where QId = ?", con)
        cmdexpln.Parameters.AddWithValue("?", gintqid)
        Dim dtrexpln As OleDbDataReader

        Dim strExplanation As String
        dtrexpln = cmdexpln.ExecuteReader

        dtrexpln.Read()
        If dtrexpln(0) <> "NA" Then
            strExplanation = dtrexpln(0)
        End If
        dtrexpln.Close()
        Return strExplanation


    End Function

    ''' <summary>
    ''' Shows only the question text of a simulator-style question in panelques; the interactive
    ''' part is reached through the simulator button set up by the caller.
    ''' </summary>
    Private Sub populatesimulatorques()

        Dim strsimques As String
        Dim intdisplen As Short
        panelques.Visible = True
        Dim cmdsimulator As New OleDbCommand("SELECT Categories.CatName, Questions.QName FROM Categories INNER JOIN Questions ON Categories.[Index] = Questions.CatInd where Questions.QId = ?", con)
        cmdsimulator.Parameters.AddWithValue("?", gintqid)
        Dim dtrsim As OleDbDataReader = cmdsimulator.ExecuteReader

        dtrsim.Read()
        strsimques = dtrsim(1)

        intdisplen = Len(strsimques)

        lblmcsaques = New System.Windows.Forms.Label()
        lblmcsaques.Location = New System.Drawing.Point(17, 19)
        lblmcsaques.Size = New System.Drawing.Size(intdisplen, intdisplen)
        lblmcsaques.MaximumSize = New Size(panelques.Width - 50, 0)
        wraplabel(lblmcsaques)

        ' AutoSize together with MaximumSize lets the label grow downward, wrapping at 50 px less
        ' than the panel width.
        lblmcsaques.AutoSize = True
        lblmcsaques.Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)

        lblmcsaques.Text = ""
        ' The label text is still empty while the default table layout is applied; the question
        ' text is set afterward from the still-open reader.
        proctoset_tablepanellayoutdef()

        lblmcsaques.Text = dtrsim(1)

        panelques.Controls.Add(lblmcsaques)


        dtrsim.Close()
    End Sub


    ''' <summary>
    ''' For simlets only a fixed instruction is shown, because the question itself opens from the
    ''' Simlet button.
    ''' </summary>
    Private Sub populatesimletques()
        Dim strsimlet As String = "Please click on the Simlet button to view the question and proceed with answering the question."
        Dim intsimletlen As Short
        intsimletlen = Len(strsimlet)
        lblmcsaques = New System.Windows.Forms.Label()
        lblmcsaques.Location = New System.Drawing.Point(17, 19)
        lblmcsaques.Size = New System.Drawing.Size(intsimletlen, intsimletlen)
        lblmcsaques.AutoSize = True
        lblmcsaques.MaximumSize = New Size(panelques.Width - 50, 0)

        lblmcsaques.Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)

        lblmcsaques.Text = ""
        ' Gives the question row 99% of the height, which leaves the answer row almost nothing.
        TableLayoutPanel2.RowStyles(0).SizeType = SizeType.Percent
        TableLayoutPanel2.RowStyles(0).Height = 99
        TableLayoutPanel2.RowStyles(1).SizeType = SizeType.Percent
        TableLayoutPanel2.RowStyles(1).Height = 1
        lblmcsaques.Text = strsimlet

        panelques.Controls.Add(lblmcsaques)
        panelques.Visible = True


    End Sub
    ''' <summary>
    ''' Loads one testlet sub-question into panelansoption and records its number in scsubqid for
    ''' the answer-option routine and later navigation.
    ''' </summary>
    Private Sub populatetestletsubquesandans(ByVal sqid As Integer)


        scsubqid = sqid

        Dim cmdsqans As New OleDbCommand("select  * from Testlet_ScsubQus where Qid=? and SubQid=?", con)
        cmdsqans.Parameters.AddWithValue("?", gintqid)
        cmdsqans.Parameters.AddWithValue("?", sqid)
        Dim dtrsqans As OleDbDataReader = cmdsqans.ExecuteReader

        ' If the sub-question row is missing, scsubqname and subqtype keep the values from the
        ' previously loaded sub-question.
        If dtrsqans.HasRows = True Then

            dtrsqans.Read()
            scsubqname = dtrsqans(1)
            subqtype = dtrsqans(2)


        End If
        dtrsqans.Close()

        lbltestsimsubques = New System.Windows.Forms.Label()
        lbltestsimsubques.AutoSize = True
        lbltestsimsubques.Size = New System.Drawing.Size(39, 13)
        ' The sub-question label sits 25 px below lblselquesnum in the answer panel.
        lbltestsimsubques.Top = lblselquesnum.Top + lblselquesnum.Height + 25
        lbltestsimsubques.Left = lblselquesnum.Left
        lbltestsimsubques.Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)

        lbltestsimsubques.Text = scsubqname
        panelansoption.Controls.Add(lbltestsimsubques)


        lbltestsimsubques.MaximumSize = New Size(panelansoption.Width - 50, 0)

        ' The answer options are built only after the sub-question type has been read into
        ' subqtype.
        populatetestletsubquesansoption()

    End Sub


    ''' <summary>
    ''' Follows the same pattern as the testlet sub-question loader, but for simlet sub-questions:
    ''' it stores simsubqid and reads the name and type by column name.
    ''' </summary>
    Private Sub populatesimletsubques(ByVal sqid As Integer)

        simsubqid = sqid

        Dim cmdsqans As New OleDbCommand("select * from Simlet_SubQus where Qid=? and SubQid=?", con)
        cmdsqans.Parameters.AddWithValue("?", gintqid)
        cmdsqans.Parameters.AddWithValue("?", sqid)
        Dim dtrsqans As OleDbDataReader = cmdsqans.ExecuteReader

        If dtrsqans.HasRows = True Then

            dtrsqans.Read()
            simsubqname = dtrsqans("SubQname")
            simsubqtyp = dtrsqans("SQtype")

        End If
        dtrsqans.Close()

        lbltestsimsubques = New System.Windows.Forms.Label()
        lbltestsimsubques.AutoSize = True
        lbltestsimsubques.Size = New System.Drawing.Size(39, 13)
        lbltestsimsubques.Top = lblselquesnum.Top + lblselquesnum.Height + 25
        lbltestsimsubques.Left = lblselquesnum.Left
        lbltestsimsubques.Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)

        lbltestsimsubques.Text = simsubqname
        panelansoption.Controls.Add(lbltestsimsubques)
        ' Answer options for the simlet sub-question are built once its label has been added.
        populatesimletsubquesansoption()

    End Sub

End Class
