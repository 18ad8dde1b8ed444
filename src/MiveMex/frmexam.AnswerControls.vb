' Builds the answer area of the exam form for the question whose id is in gintqid, reading through
' the shared OleDb connection con. For single and multiple choice questions, populateSandMques
' puts the question text in lblmcsaques. Each call to create_radiobutton or create_checkboxctls
' then adds one answer control with its label, stacked below the previous pair through the shared
' counter intansopt, and restores earlier picks from AnsSelected. For drag-and-drop questions,
' populatedragndropquesans runs a fixed sequence: it shuffles and stores the question order in
' AnsRand, builds twelve question labels and twelve drop-target answer labels, then restores and
' colours earlier drops. Answer positions are measured from lblmcsaques, so the question label
' must exist before any answer control is created.
Option Strict Off
Option Explicit On
Partial Public Class frmexam
	Inherits System.Windows.Forms.Form
	
	'variable from options screen text size
	
    Private Sub populateSandMques()
        panelques.Visible = True
        ' In a scrolling panel, a new control's Location counts from the current scroll offset, so
        ' the panel is scrolled to the top before the question label is placed at (17, 19).
        panelques.VerticalScroll.Value = 0
       
        'Displays the question text as label

        Dim strquescat As String
        Dim intquescatlen As Short
        Dim cmdlblcatandques As OleDb.OleDbCommand
        Dim rslblcatandques As OleDb.OleDbDataReader

        ' The reader is read once without checking for a row, so a matching question row must
        ' exist. Only column 1, the question name, is shown.
        cmdlblcatandques = New OleDb.OleDbCommand("SELECT Categories.CatName, Questions.QName FROM Categories INNER JOIN Questions ON Categories.[Index] = Questions.CatInd where Questions.QId = " & gintqid, con)
        rslblcatandques = cmdlblcatandques.ExecuteReader
        rslblcatandques.Read()
        strquescat = rslblcatandques.Item(1)
        intquescatlen = Len(strquescat)
        lblmcsaques = New System.Windows.Forms.Label
        lblmcsaques.Location = New System.Drawing.Point(17, 19)
        ' AutoSize, set on the next line, lets the label size itself to its text, so this starting
        ' size is replaced.
        lblmcsaques.Size = New System.Drawing.Size(intquescatlen, intquescatlen)
        lblmcsaques.AutoSize = True
        lblmcsaques.Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)
        lblmcsaques.Text = ""
        lblmcsaques.Text = CStr(rslblcatandques.Item(1))

        'Displaying controls in Single/Multiple choice questions 

        panelques.Controls.Add(lblmcsaques)
        rslblcatandques.Close()

        ' A height of 0 in MaximumSize leaves the height unlimited, so the autosized label wraps
        ' at this width. For example, a 600 px panel gives lines up to 550 px wide.
        lblmcsaques.MaximumSize = New System.Drawing.Size(panelques.Width - 50, 0)
        wraplabel(lblmcsaques)

        'Copied CODE
        Call proctoset_tablepanellayoutdef()
        fetchexhibitforsandmques()
    End Sub

    Private Sub proctoset_tablepanellayoutdef()
        ' Row 0 gets 100 percent and row 1 gets 0 percent, so the first row of TableLayoutPanel2
        ' fills the table and the second collapses.
        TableLayoutPanel2.RowStyles(0).SizeType = SizeType.Percent
        TableLayoutPanel2.RowStyles(0).Height = 100
        TableLayoutPanel2.RowStyles(1).SizeType = SizeType.Percent
        TableLayoutPanel2.RowStyles(1).Height = 0
    End Sub
    'End of Copied Code

    Private Sub create_checkboxctls(ByVal shansind As Short, ByVal shqqid As Short)

        'Creates checkboxes and labels for answers in multiple choice questions
        Dim cmdescanscheck As OleDb.OleDbCommand
        Dim rsescanscheck As OleDb.OleDbDataReader
        Dim cmdenableorchk As OleDb.OleDbCommand
        Dim rsenableorchk As OleDb.OleDbDataReader

        ' Fetches the text and Index of one answer, chosen by the answer index and question id
        ' passed in. Each call handles exactly one answer.
        cmdescanscheck = New OleDb.OleDbCommand("SELECT Answer,[Index] FROM Answers WHERE [Index] = " & shansind & " and Qid=" & shqqid, con)
        rsescanscheck = cmdescanscheck.ExecuteReader
        rsescanscheck.Read()

        'multiple choice multiple answers
        ReDim Preserve chkmcma(intansopt)
        ' Both arrays grow by one slot per call and keep the earlier controls. intansopt is the
        ' slot for this answer, and it must be 0 for a question's first answer because that branch
        ' anchors to the question label.
        ReDim Preserve lblmcsaans(intansopt)
        chkmcma(intansopt) = New System.Windows.Forms.CheckBox
        lblmcsaans(intansopt) = New System.Windows.Forms.Label
        chkmcma(intansopt).Size = New System.Drawing.Size(15, 14)
        chkmcma(intansopt).AutoSize = True
        lblmcsaans(intansopt).AutoSize = True
        lblmcsaans(intansopt).Size = New System.Drawing.Size(39, 13)
        chkmcma(intansopt).Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)

        lblmcsaans(intansopt).Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)
        chkmcma(intansopt).BackColor = Color.Snow

        ' The first answer goes 10 px below the question label, or below the picture when it is
        ' showing. For example, with the label at Left 17, Top 19 and Height 40, the check box
        ' gets Left 27 and the answer label gets Top 69 and Left 47.
        If intansopt = 0 Then
            'ANS1
            If pictestletques.Visible = True Then
                chkmcma(intansopt).Left = lblmcsaques.Left + 10
                lblmcsaans(intansopt).Top = pictestletques.Top + pictestletques.Height + 10
            Else
                chkmcma(intansopt).Left = lblmcsaques.Left + 10
                lblmcsaans(intansopt).Top = lblmcsaques.Top + lblmcsaques.Height + 10
            End If
            ' The box is moved 5 px down at font sizes 12 and 14, and 2 px at other sizes, to line
            ' it up with the label text. In the example above that gives Top 74 or 71.
            If intfontsize = 12 Or intfontsize = 14 Then
                chkmcma(intansopt).Top = lblmcsaans(intansopt).Top + 5
            Else
                chkmcma(intansopt).Top = lblmcsaans(intansopt).Top + 2
            End If
            lblmcsaans(intansopt).Left = chkmcma(intansopt).Left + 20
        Else
            chkmcma(intansopt).Left = chkmcma(intansopt - 1).Left
            ' Later answers sit 5 px below the bottom of the previous answer label. That label's
            ' height already reflects its wrapping, because its MaximumSize was set in the
            ' previous call.
            lblmcsaans(intansopt).Top = lblmcsaans(intansopt - 1).Top + lblmcsaans(intansopt - 1).Height + 5
            If intfontsize = 12 Or intfontsize = 14 Then
                chkmcma(intansopt).Top = lblmcsaans(intansopt).Top + 5
            Else
                chkmcma(intansopt).Top = lblmcsaans(intansopt).Top + 2
            End If
            lblmcsaans(intansopt).Left = chkmcma(intansopt).Left + 20
        End If
        lblmcsaans(intansopt).Text = rsescanscheck.Item(0)
        lblmcsaans(intansopt).MaximumSize = New System.Drawing.Size(panelques.Width - 80, 0)
        ' Tag keeps the answer's Index from the Answers table so the box can later be matched to
        ' its row.
        chkmcma(intansopt).Tag = rsescanscheck.Item(1)

        chkmcma(intansopt).Name = "chkmcma" & intansopt

        'Displaying controls in Single/Multiple choice questions 
        panelques.Controls.Add(chkmcma(intansopt))
        panelques.Controls.Add(lblmcsaans(intansopt))

        ' Counts the stored selections of this answer for the current question. Any non-zero count
        ' restores the tick.
        cmdenableorchk = New OleDb.OleDbCommand("select count(*) from AnsSelected WHERE QId = " & gintqid & " and Answer = " &
                                                rsescanscheck.Item(1), con)
        rsenableorchk = cmdenableorchk.ExecuteReader
        rsenableorchk.Read()
        ' Only answers that were picked get coloured. In result mode the label turns light red
        ' when checksingtypeansin_resmode returns False and pale green otherwise. The review check
        ' runs afterwards, so it turns the label light red whatever result mode chose.
        If rsenableorchk.Item(0) <> 0 Then
            chkmcma(intansopt).CheckState = CheckState.Checked
            If gblnResOpen = True Then
                If Not checksingtypeansin_resmode(rsescanscheck.Item(1)) Then
                    lblmcsaans(intansopt).BackColor = Color.FromArgb(255, 106, 106)

                Else
                    lblmcsaans(intansopt).BackColor = Color.PaleGreen
                End If

            End If
            If gblnrevbutclk = True Then
                lblmcsaans(intansopt).BackColor = Color.FromArgb(255, 106, 106)
            End If
        End If
        ' The increment comes after every use of intansopt in this call, so the next call receives
        ' the slot and the predecessor index that the layout above relies on.
        intansopt = intansopt + 1
        rsenableorchk.Close()
        rsescanscheck.Close()

    End Sub

    Private Sub create_radiobutton(ByVal shansind As Short, ByVal shqqid As Short)

        'Creates radio buttons and label for answers in single choice questions

        Dim cmdescanscheck As OleDb.OleDbCommand
        Dim rsescanscheck As OleDb.OleDbDataReader
        Dim cmdenableorchk As OleDb.OleDbCommand
        Dim rsenableorchk As OleDb.OleDbDataReader

        ' This is the same single-answer lookup as in the check box version, here for a question
        ' where only one answer can be picked.
        cmdescanscheck = New OleDb.OleDbCommand("SELECT Answer,[Index] FROM Answers WHERE [Index] = " & shansind & " and Qid=" & shqqid, con)
        rsescanscheck = cmdescanscheck.ExecuteReader
        rsescanscheck.Read()

        'multiple choice single answer
        ReDim Preserve rdomcsa(intansopt)
        ' These arrays also grow one slot per call, and the label array lblmcsaans is the one
        ' shared with the check box version.
        ReDim Preserve lblmcsaans(intansopt)
        rdomcsa(intansopt) = New System.Windows.Forms.RadioButton
        lblmcsaans(intansopt) = New System.Windows.Forms.Label
        rdomcsa(intansopt).AutoSize = True
        rdomcsa(intansopt).BackColor = Color.Snow
        lblmcsaans(intansopt).AutoSize = True
        lblmcsaans(intansopt).Size = New System.Drawing.Size(39, 13)
        rdomcsa(intansopt).Size = New System.Drawing.Size(14, 13)
        rdomcsa(intansopt).Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)
        lblmcsaans(intansopt).Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)
        ' Positioning follows the same rules as for check boxes: 10 px below the question label or
        ' picture for the first answer, 5 px below the previous label for the others, and the
        ' label 20 px right of the button.
        If intansopt = 0 Then
            'ANS1
            If pictestletques.Visible = True Then
                rdomcsa(intansopt).Left = lblmcsaques.Left + 10
                lblmcsaans(intansopt).Top = pictestletques.Top + pictestletques.Height + 10
            Else
                rdomcsa(intansopt).Left = lblmcsaques.Left + 10
                lblmcsaans(intansopt).Top = lblmcsaques.Top + lblmcsaques.Height + 10
            End If
            If intfontsize = 12 Or intfontsize = 14 Then
                rdomcsa(intansopt).Top = lblmcsaans(intansopt).Top + 5
            Else
                rdomcsa(intansopt).Top = lblmcsaans(intansopt).Top + 2
            End If
            lblmcsaans(intansopt).Left = rdomcsa(intansopt).Left + 20
        Else
            rdomcsa(intansopt).Left = rdomcsa(intansopt - 1).Left
            lblmcsaans(intansopt).Top = lblmcsaans(intansopt - 1).Top + lblmcsaans(intansopt - 1).Height + 5
            If intfontsize = 12 Or intfontsize = 14 Then
                rdomcsa(intansopt).Top = lblmcsaans(intansopt).Top + 5
            Else
                rdomcsa(intansopt).Top = lblmcsaans(intansopt).Top + 2
            End If
            lblmcsaans(intansopt).Left = rdomcsa(intansopt).Left + 20
        End If

        ' The radio button carries no text of its own. The answer text goes in a separate label so
        ' it can wrap within MaximumSize.
        rdomcsa(intansopt).Text = ""
        lblmcsaans(intansopt).Text = rsescanscheck.Item(0)
        lblmcsaans(intansopt).MaximumSize = New System.Drawing.Size(panelques.Width - 80, 0)
        ' Tag keeps the Answers Index of this option.
        rdomcsa(intansopt).Tag = rsescanscheck.Item(1)

        rdomcsa(intansopt).Name = "rdomcsa" & intansopt

        'Displaying controls in Single/Multiple choice questions 
        panelques.Controls.Add(rdomcsa(intansopt))
        panelques.Controls.Add(lblmcsaans(intansopt))

        cmdenableorchk = New OleDb.OleDbCommand("select count(*) from AnsSelected WHERE QId = " & gintqid & " and Answer = " & rsescanscheck.Item(1), con)
        rsenableorchk = cmdenableorchk.ExecuteReader
        rsenableorchk.Read()
        ' An earlier pick is restored by checking the button. The colour rules match those for
        ' check boxes, with the review flag applied last.
        If rsenableorchk.Item(0) <> 0 Then
            rdomcsa(intansopt).Checked = True
            If gblnResOpen = True Then
                If Not checksingtypeansin_resmode(rsescanscheck.Item(1)) Then
                    lblmcsaans(intansopt).BackColor = Color.FromArgb(255, 106, 106)
                Else
                    lblmcsaans(intansopt).BackColor = Color.PaleGreen
                End If
            End If
            If gblnrevbutclk = True Then
                lblmcsaans(intansopt).BackColor = Color.FromArgb(255, 106, 106)
            End If
        End If
        intansopt = intansopt + 1
        rsenableorchk.Close()
        rsescanscheck.Close()
    End Sub

    Private Sub populatedragndropquesans()
        ' Unlike populateSandMques, this routine does not reset the scroll position, and it places
        ' the question label at Left 15.
        panelques.Visible = True

        'Displays the question text as label

        Dim strquescat As String
        Dim intquescatlen As Short
        Dim cmdlblcatandques As OleDb.OleDbCommand
        Dim rslblcatandques As OleDb.OleDbDataReader

        ' The question name is read the same way as for choice questions, and a row must exist.
        cmdlblcatandques = New OleDb.OleDbCommand("SELECT Categories.CatName, Questions.QName FROM Categories INNER JOIN Questions ON Categories.[Index] = Questions.CatInd where Questions.QId = " & gintqid, con)
        rslblcatandques = cmdlblcatandques.ExecuteReader

        rslblcatandques.Read()
        strquescat = rslblcatandques.Item(1)
        intquescatlen = Len(strquescat)
        lblmcsaques = New System.Windows.Forms.Label
        lblmcsaques.Location = New System.Drawing.Point(15, 19)
        lblmcsaques.Size = New System.Drawing.Size(intquescatlen, intquescatlen)
        lblmcsaques.AutoSize = True
        lblmcsaques.Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)
        lblmcsaques.Text = ""
        lblmcsaques.Text = CStr(rslblcatandques.Item(1))

        panelques.Controls.Add(lblmcsaques)

        rslblcatandques.Close()

        ' The question label wraps at the panel width minus 50 px.
        lblmcsaques.MaximumSize = New System.Drawing.Size(panelques.Width - 50, 0)
        wraplabel(lblmcsaques)

        'randomly have the question options created for type 2 drag drop questions
        randomizedragtype2_questionoptions()
        ' The order matters. The shuffle also builds the question labels, the answer labels must
        ' exist before earlier drops overwrite their text, and sizing and tooltips run once all
        ' text is in place.
        create_ctlfordragtype2ansoption()
        dispdragtype2ansselected()

        assignwidthandheight_todragtype2ctls()
        proctoset_tablepanellayoutdef()
        settooltipfordragtypeanswers()
    End Sub
    Private Sub randomizedragtype2_questionoptions()
        'this sub randomizes the order of the ques options
        '' so that ther is always a correct ans option for the ques options disp.
        Dim i As Short
        Dim j As Short
        Dim k As Short

        Dim arrquespositions(12) As Short
        Dim intbegrow As Short
        Dim endrow As Short
        Dim cmdarrqespositions As OleDb.OleDbCommand
        Dim rsarrquespositions As OleDb.OleDbDataReader


        ' The smallest and largest AnsSrno among the visible question rows set the range from
        ' which shuffled positions are drawn.
        cmdarrqespositions = New OleDb.OleDbCommand("select min(AnsSrno),max(AnsSrno) from DragNDrop where QID=" & gintqid & " and Quesctlvisible=yes", con)
        rsarrquespositions = cmdarrqespositions.ExecuteReader()
        rsarrquespositions.Read()
        intbegrow = rsarrquespositions.Item(0)
        endrow = rsarrquespositions.Item(1)
        rsarrquespositions.Close()
        cmdarrqespositions = New OleDb.OleDbCommand("select * from DragNDrop where QID=" & gintqid & " and Quesctlvisible=yes", con)
        rsarrquespositions = cmdarrqespositions.ExecuteReader
        If rsarrquespositions.HasRows Then
            rsarrquespositions.Read()
            ' The shuffle runs only when the first visible row's AnsRand is null or 0. Once
            ' stored, the order is reused each time the question is shown again.
            If IIf(IsDBNull(rsarrquespositions.Item("AnsRand")), 0, rsarrquespositions.Item("AnsRand")) = 0 Then
                ' Assumes the serial numbers run without gaps. For example, with AnsSrno 1 to 4
                ' the loop runs four times and each draw j = Int(4 * Rnd() + 1) falls between 1
                ' and 4.
                For i = 0 To endrow - 1

' Randomize reseeds from the system timer before every draw, including redraws.
redorandur1:                Randomize()
                    ' okay lets generte a random numer here
                    j = Int((((endrow - intbegrow) + 1) * Rnd()) + intbegrow)
                    ' A draw that matches a position already taken is thrown away and drawn again.
                    ' The array starts at zeros, so a draw of 1 or more never matches an unused
                    ' slot.
                    For k = 0 To endrow - 1
                        If j = arrquespositions(k) Then
                            GoTo redorandur1 ''re randomize it
                        End If
                    Next

                    ''not generated any hence generate it
                    arrquespositions(i) = j
                    ''place it in the position
                    Try


                        ' Draw i is stored as the AnsRand of the row with AnsSrno i + 1. For
                        ' example, draws 3, 1, 4, 2 give rows 1 to 4 the AnsRand values 3, 1, 4,
                        ' 2.
                        cmdarrqespositions = New OleDb.OleDbCommand("Update DragNDrop set AnsRand =" & arrquespositions(i) & " where QID=" & gintqid & " and AnsSrno=" & i + 1 & " and Quesctlvisible=yes", con)


                        cmdarrqespositions.ExecuteNonQuery()
                    Catch ex As Exception
                        ' A failed update only shows a message, and the loop moves on to the next
                        ' position.
                        MsgBox("Error in opening the recorset objct")

                    End Try


                Next i
            End If
        End If
        rsarrquespositions.Close()
        ' The question labels are built only after the order has been stored, because they read
        ' AnsRand.
        create_labelctlfor_dragtype2ques()
    End Sub

    Private Sub create_labelctlfor_dragtype2ques()
        'labels created for dragndrop questions
        Dim cmdntobjrandans As OleDb.OleDbCommand
        Dim rsntobjrandans As OleDb.OleDbDataReader
        Dim cmdqueschkStatus As OleDb.OleDbCommand
        Dim rsqueschkStatus As OleDb.OleDbDataReader
        Dim shQsno As Short

        ' The twelve question labels must exist before they are filled below.
        create_labeltodispques()
        Dim rowcount As Short

        rowcount = 0

        cmdqueschkStatus = New OleDb.OleDbCommand("select * from DragNDrop where Qid=" & gintqid & " and Quesctlvisible=yes", con)
        rsqueschkStatus = cmdqueschkStatus.ExecuteReader
        Do While rsqueschkStatus.Read

            ' Each visible row's AnsRand names the AnsSrno whose question text goes into the next
            ' free label. For example, a row with AnsRand 3 shows the question of row 3, and this
            ' value must not be null.
            shQsno = rsqueschkStatus.Item("AnsRand")
            cmdntobjrandans = New OleDb.OleDbCommand("select AnsSrno,Question from DragNDrop where AnsSrno=" & shQsno & " and QID=" & gintqid & " and Quesctlvisible=yes", con)
            rsntobjrandans = cmdntobjrandans.ExecuteReader
            rsntobjrandans.Read()
            Dim str As String
            str = rsntobjrandans.Item(1)
            ' A question text that is already shown is skipped. rowcount moves only when a label
            ' is filled, so the shown labels stay packed from slot 0.
            If checkforcaption(str) = False Then
                lbldragtype2qus(rowcount).Visible = True
                lbldragtype2qus(rowcount).Text = CStr(rsntobjrandans.Item("Question"))
                ' Tag keeps the serial number of the question so a drop can be matched with its
                ' answer slot.
                lbldragtype2qus(rowcount).Tag = rsntobjrandans.Item("AnsSrno")

                rowcount = rowcount + 1
            Else
                lbldragtype2qus(rowcount).Visible = False
            End If
            rsntobjrandans.Close()
        Loop
        rsqueschkStatus.Close()

    End Sub
    Private Function checkforcaption(ByRef strcaption As String) As Boolean
        ' The duplicate check runs only for type "DT2". For any other type the function returns
        ' False, so every question is shown.
        If strQuestType = "DT2" Then
            Dim i As Short
            Dim buttext As String
            buttext = lbldragtype2qus(0).Text
            checkforcaption = False
            ' UBound is 12, but only slots 0 to 11 hold labels, so the loop stops at 11. The
            ' comparison trims the label text but not strcaption.
            For i = 0 To UBound(lbldragtype2qus) - 1
                If Trim(lbldragtype2qus(i).Text) = strcaption Then
                    checkforcaption = True
                    Exit For
                End If
            Next i
        End If
    End Function

    Private Sub create_labeltodispques()
        'This Sub procedure disp the ques ctl
        'sizing is needed to disp controls

        lbldragtype2qus = New Label(12) {}
        Dim i As Integer
        For i = 0 To 11
            lbldragtype2qus(i) = New Label
            ' The names are numbered from 1 (lbldragtype2qus1 to lbldragtype2qus12), one higher
            ' than the array index.
            lbldragtype2qus(i).Name = "lbldragtype2qus" & i + 1
            lbldragtype2qus(i).Visible = False
            lbldragtype2qus(i).BorderStyle = BorderStyle.FixedSingle
            lbldragtype2qus(i).AutoSize = True
            lbldragtype2qus(i).Font = New Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)
            lbldragtype2qus(i).BackColor = Color.LightGray
            panelques.Controls.Add(lbldragtype2qus(i))

            ' MouseDown and GiveFeedback make each question label a drag source. GiveFeedback is
            ' raised on the source while a drag is running.
            AddHandler lbldragtype2qus(i).MouseDown, AddressOf lbldragtype2qus_mousedown
            AddHandler lbldragtype2qus(i).GiveFeedback, AddressOf lbldragtype2qus_givefeedback


        Next
    End Sub
    Private Sub create_ctlfordragtype2ansoption()

        'labels created for dragndrop answers

        lbldragtype2ans = New Label(12) {}
        Dim i As Short
        For i = 0 To 11
            lbldragtype2ans(i) = New Label
            lbldragtype2ans(i).Name = "lbldragtype2ans" & i + 1
            lbldragtype2ans(i).Visible = False
            lbldragtype2ans(i).BorderStyle = BorderStyle.FixedSingle
            lbldragtype2ans(i).AutoSize = True
            lbldragtype2ans(i).Font = New Font("Microsoft Sans Serif", intfontsize, System.Drawing.FontStyle.Regular)
            lbldragtype2ans(i).BackColor = Color.LightGray
            ' AllowDrop is required for the drag events wired below to fire, so this makes each
            ' answer label a drop target.
            lbldragtype2ans(i).AllowDrop = True
            panelques.Controls.Add(lbldragtype2ans(i))
            AddHandler lbldragtype2ans(i).DragDrop, AddressOf lbldragtype2ans_dragdrop
            AddHandler lbldragtype2ans(i).DragEnter, AddressOf lbldragtype2ans_dragenter
            AddHandler lbldragtype2ans(i).DragOver, AddressOf lbldragtype2ans_dragover
            AddHandler lbldragtype2ans(i).DragLeave, AddressOf lbldragtype2ans_dragleave
            AddHandler lbldragtype2ans(i).MouseDown, AddressOf lbldragtype2ans_mousedown
            AddHandler lbldragtype2ans(i).MouseUp, AddressOf lbldragtype2ans_mouseup
        Next

        'drag code
        Dim strAns As String
        Dim cmdgetans As OleDb.OleDbCommand
        Dim rsgetans As OleDb.OleDbDataReader
        ' Visible answer rows fill the slots from 0 in AnsSrno order, so at most twelve can be
        ' shown.
        cmdgetans = New OleDb.OleDbCommand("select * from DragNDrop where Qid=" & gintqid & " and Ansctlvisible=yes order by AnsSrno", con)
        rsgetans = cmdgetans.ExecuteReader
        i = 0
        Do While rsgetans.Read
            strAns = rsgetans.Item("Answer")
            lbldragtype2ans(i).Visible = True
            lbldragtype2ans(i).Text = strAns
            ' dragarray and dragarrayname need at least one slot before the first row. Each row
            ' writes slot i and then grows both arrays by one, so the next index always exists.
            dragarray(i) = strAns
            dragarrayname(i) = lbldragtype2ans(i).Name
            ReDim Preserve dragarray(UBound(dragarray) + 1)
            ReDim Preserve dragarrayname(UBound(dragarrayname) + 1)
            i = i + 1
        Loop
        rsgetans.Close()
        'drag code end


    End Sub

    Private Sub dispdragtype2ansselected()
        'to display the ans selected by test taker before
        Dim cmdseldragtype2ans As OleDb.OleDbCommand
        Dim rsseldragtype2ans As OleDb.OleDbDataReader
        Dim cmdseldragtype2anstxt As OleDb.OleDbCommand
        Dim rsseldragtype2anstxt As OleDb.OleDbDataReader
        ' A non-zero AnsSel holds the AnsSrNo of the question that was dropped onto the answer
        ' slot with this row's AnsSrNo.
        cmdseldragtype2ans = New OleDb.OleDbCommand("select AnsSrNo,Question,AnsSel from DragNDrop where QID=" & gintqid & " and AnsSel<>0 order by AnsSrNo", con)
        rsseldragtype2ans = cmdseldragtype2ans.ExecuteReader
        Do While rsseldragtype2ans.Read()
            cmdseldragtype2anstxt = New OleDb.OleDbCommand("select Question from DragNDrop where QID=" & gintqid & " and AnsSrNo= " & rsseldragtype2ans(2), con)
            rsseldragtype2anstxt = cmdseldragtype2anstxt.ExecuteReader
            If rsseldragtype2anstxt.HasRows Then
                rsseldragtype2anstxt.Read()
                ' Slot AnsSrNo - 1 shows the dropped question's text, with the question's number
                ' in Tag. For example, a row with AnsSrNo 2 and AnsSel 4 puts the question of row
                ' 4 into label 1.
                lbldragtype2ans(rsseldragtype2ans(0) - 1).Text = CStr(rsseldragtype2anstxt.Item("Question"))
                lbldragtype2ans(rsseldragtype2ans(0) - 1).Tag = rsseldragtype2ans(2)
                lbldragtype2ans(rsseldragtype2ans(0) - 1).BackColor = Color.AliceBlue
            End If
            rsseldragtype2anstxt.Close()
        Loop
        rsseldragtype2ans.Close()

        'to disp ans for review check
        If gblnrevbutclk = True Or gblnResOpen = True Then
            ' Marking correct and wrong drops happens only in review or result mode.
            dispdragtype2ansselected_inrevmode()
        End If
    End Sub

    Private Sub dispdragtype2ansselected_inrevmode()
        'to disp the result if the test taker opens the result page itself after having taken the exam
        Dim cmdseldragtype2ans As OleDb.OleDbCommand
        Dim rsseldragtype2ans As OleDb.OleDbDataReader
        Dim cmdseldragtype2anstxt As OleDb.OleDbCommand
        Dim rsseldragtype2anstxt As OleDb.OleDbDataReader
        ' Every row is read here, including rows where nothing was dropped.
        cmdseldragtype2ans = New OleDb.OleDbCommand("select AnsSrNo,Question,AnsSel from DragNDrop where QID=" & gintqid & " order by AnsSrNo", con)
        rsseldragtype2ans = cmdseldragtype2ans.ExecuteReader
        Do While rsseldragtype2ans.Read()
            cmdseldragtype2anstxt = New OleDb.OleDbCommand("select Question from DragNDrop where QID=" & gintqid & " and AnsSrNo= " & rsseldragtype2ans(2), con)
            rsseldragtype2anstxt = cmdseldragtype2anstxt.ExecuteReader
            If rsseldragtype2anstxt.HasRows Then
                rsseldragtype2anstxt.Read()
                ' A drop is correct only when a question lands on the slot with its own serial
                ' number. For example, AnsSrNo 3 with AnsSel 3 turns light green, and AnsSel 1
                ' turns light red.
                If rsseldragtype2ans(0) = rsseldragtype2ans(2) Then
                    lbldragtype2ans(rsseldragtype2ans(0) - 1).BackColor = Color.LightGreen
                Else
                    lbldragtype2ans(rsseldragtype2ans(0) - 1).BackColor = Color.FromArgb(255, 106, 106)

                End If
            Else

                ' When no question row matches AnsSel, as happens with AnsSel 0 if the serial
                ' numbers start at 1, the slot counts as wrong and is marked light red.
                lbldragtype2ans(rsseldragtype2ans(0) - 1).BackColor = Color.FromArgb(255, 106, 106)
            End If
            rsseldragtype2anstxt.Close()
        Loop
        rsseldragtype2ans.Close()

    End Sub

End Class
