' Builds and drives the answer area of the exam form for testlet and simlet sub-questions, single
' and multiple choice questions, and drag-and-drop layouts, reading options and stored selections
' through the shared OleDb connection con. A row of sub-question buttons switches between testlet
' sub-questions. A press saves the current answers, clears the option controls, rebuilds them for
' the chosen sub-question and reapplies the panel colour theme. Option controls are kept in arrays
' on modcon and stacked under modcon.lbltestsimsubques, so other methods reach them by index. When
' the review flag gblnrevbutclk or the result flag gblnResOpen is set, answers are not saved,
' controls are disabled, selected options are coloured against the correct answers, and an
' explanation label is placed below the last visible answer control.
Imports System.Data.OleDb
Imports System.Math
Partial Public Class frmexam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the option controls for testlet sub-question scsubqid of question gintqid: radio
    ''' buttons when subqtype is "S", check boxes when it is "M". Stored selections are restored as
    ''' checked, and in review or result mode each selected option is coloured by correctness.
    ''' </summary>
    Private Sub populatetestletsubquesansoption()
        Dim rstcmd As OleDbCommand
        Dim rstrd As OleDbDataReader
        ' The first column of Testlet_ScAns serves as the answer id (kept in Tag and used as the
        ' AnsId parameter) and the second as the option text, so this select depends on that
        ' column order.
        rstcmd = New OleDbCommand("select * from Testlet_ScAns where Qid=? and SubQid = ? order by AnsId ", con)
        ' OleDb binds "?" placeholders by position, not by name, so parameters must be added in
        ' the same order as the placeholders appear in the SQL.
        rstcmd.Parameters.AddWithValue("@Qid", gintqid)
        rstcmd.Parameters.AddWithValue("@SubQid", scsubqid)
        rstrd = rstcmd.ExecuteReader
        'Declare Control Array
        ReDim modcon.rdotestsim(0)
        ReDim modcon.chktestsim(0)
        Dim rdocmd As OleDbCommand
        Dim rdord As OleDbDataReader
        Dim rdinstatcmd As OleDbCommand
        Dim rdinstatrd As OleDbDataReader
        Dim i As Integer = 0
        ' i counts rows and indexes both arrays. Only the array matching the sub-question type
        ' grows; the other stays at its reset size.
        Do While rstrd.Read
            If subqtype = "S" Then
                'Increase the Control Array size/bounds
                ReDim Preserve modcon.rdotestsim(i)
                modcon.rdotestsim(i) = New RadioButton
                modcon.rdotestsim(i).AutoSize = True
                modcon.rdotestsim(i).BackColor = Color.Snow
                modcon.rdotestsim(i).Size = New Size(100, 20)
                modcon.rdotestsim(i).Font = New Font("Microsoft Sans Serif", intfontsize, FontStyle.Regular)
                modcon.rdotestsim(i).Left = modcon.lbltestsimsubques.Left
                modcon.rdotestsim(i).Text = rstrd(1)
                modcon.rdotestsim(i).Tag = rstrd(0)
                panelansoption.Controls.Add(modcon.rdotestsim(i))
                If i = 0 Then
                    ' The first option sits directly under the sub-question label, and each later
                    ' one sits under the previous option. For example, a label at Top 10 with
                    ' Height 20 puts option 0 at 30; if option 0 auto-sizes to height 20, option 1
                    ' goes to 50.
                    modcon.rdotestsim(i).Top = modcon.lbltestsimsubques.Top + modcon.lbltestsimsubques.Height
                Else
                    modcon.rdotestsim(i).Top = modcon.rdotestsim(i - 1).Top + modcon.rdotestsim(i - 1).Height
                End If
                ' A row matches only when the option has a nonzero AnsSel, so HasRows below means
                ' the option was selected earlier.
                rdocmd = New OleDbCommand("select AnsSel from Testlet_ScAns where Qid=? and SubQid=? and AnsId=? and AnsSel<>0", con)
                rdocmd.Parameters.AddWithValue("@Qid", gintqid)
                rdocmd.Parameters.AddWithValue("@SubQid", scsubqid)
                rdocmd.Parameters.AddWithValue("@AnsId", rstrd(0))
                rdord = rdocmd.ExecuteReader
                If rdord.HasRows = True Then
                    rdord.Read()
                    modcon.rdotestsim(i).Checked = True
                    If gblnrevbutclk = True Or gblnResOpen = True Then
                        ' Ordered by AnsId and read once, so only the first correct answer id is
                        ' used for comparison in the single-select case.
                        rdinstatcmd = New OleDbCommand("select AnsId from Testlet_ScAns where Qid=? and SubQid=? and CorrectAns=Yes order by AnsId", con)
                        rdinstatcmd.Parameters.AddWithValue("@Qid", gintqid)
                        rdinstatcmd.Parameters.AddWithValue("@SubQid", scsubqid)
                        rdinstatrd = rdinstatcmd.ExecuteReader
                        rdinstatrd.Read()
                        ' Compares that correct id with the stored AnsSel value. A mismatch gives
                        ' a light red background, and a match gives pale green.
                        If rdinstatrd(0) <> rdord(0) Then
                            modcon.rdotestsim(i).BackColor = Color.FromArgb(255, 106, 106)
                        Else
                            modcon.rdotestsim(i).BackColor = Color.PaleGreen
                        End If
                        ' Each inner reader is closed before the next row's command runs on the
                        ' same connection.
                        rdinstatrd.Close()
                    End If
                End If
                rdord.Close()
            ElseIf subqtype = "M" Then
                ReDim Preserve modcon.chktestsim(i)
                modcon.chktestsim(i) = New CheckBox
                modcon.chktestsim(i).AutoSize = True
                modcon.chktestsim(i).BackColor = Color.Snow
                modcon.chktestsim(i).Size = New Size(87, 20)
                modcon.chktestsim(i).Font = New Font("Microsoft Sans Serif", intfontsize, FontStyle.Regular)
                modcon.chktestsim(i).Left = modcon.lbltestsimsubques.Left
                modcon.chktestsim(i).Text = rstrd(1)
                modcon.chktestsim(i).Tag = rstrd(0)
                panelansoption.Controls.Add(modcon.chktestsim(i))
                If i = 0 Then
                    modcon.chktestsim(i).Top = modcon.lbltestsimsubques.Top + modcon.lbltestsimsubques.Height
                Else
                    modcon.chktestsim(i).Top = modcon.chktestsim(i - 1).Top + modcon.chktestsim(i - 1).Height
                End If
                rdocmd = New OleDbCommand("select AnsSel from Testlet_ScAns where Qid=? and SubQid=? and AnsId=? and AnsSel<>0", con)
                rdocmd.Parameters.AddWithValue("@Qid", gintqid)
                rdocmd.Parameters.AddWithValue("@SubQid", scsubqid)
                rdocmd.Parameters.AddWithValue("@AnsId", rstrd(0))
                rdord = rdocmd.ExecuteReader
                If rdord.HasRows = True Then
                    rdord.Read()
                    modcon.chktestsim(i).CheckState = CheckState.Checked
                    ' Each checked box is green when its AnsSel is one of the correct AnsIds.
                    If gblnrevbutclk = True Or gblnResOpen = True Then
                        ' The stored AnsSel value is bound as the AnsId filter, so Read returning
                        ' False means that selection is not among the correct answers.
                        rdinstatcmd = New OleDbCommand("select AnsId from Testlet_ScAns where Qid=? and SubQid=? and CorrectAns=Yes and AnsId=?", con)
                        rdinstatcmd.Parameters.AddWithValue("@Qid", gintqid)
                        rdinstatcmd.Parameters.AddWithValue("@SubQid", scsubqid)
                        rdinstatcmd.Parameters.AddWithValue("@AnsId", rdord(0))
                        rdinstatrd = rdinstatcmd.ExecuteReader
                        If rdinstatrd.Read() = False Then
                            modcon.chktestsim(i).BackColor = Color.FromArgb(255, 106, 106)
                        Else
                            modcon.chktestsim(i).BackColor = Color.PaleGreen
                        End If
                        rdinstatrd.Close()
                    End If
                End If
                rdord.Close()
            End If
            i = i + 1
        Loop
        rstrd.Close()
        ' Runs only after every option control has been created for this sub-question.
        If gblnrevbutclk = True Or gblnResOpen = True Then
            show_testlettypequesans()
        End If
    End Sub
    ''' <summary>
    ''' Same construction as the testlet version, but reads Simlet_Ans for sub-question simsubqid
    ''' and picks the control kind from simsubqtyp. It restores stored selections without any
    ''' correctness colouring.
    ''' </summary>
    Private Sub populatesimletsubquesansoption()
        Dim rstcmd As OleDbCommand
        Dim rstrd As OleDbDataReader
        ' As with the testlet table, the first column is taken as the answer id and the second as
        ' the option text.
        rstcmd = New OleDbCommand("select * from Simlet_Ans where Qid=? and SubQid = ? order by AnsId ", con)
        rstcmd.Parameters.AddWithValue("@Qid", gintqid)
        rstcmd.Parameters.AddWithValue("@SubQid", simsubqid)
        rstrd = rstcmd.ExecuteReader
        'Declare Control Array
        ReDim modcon.rdotestsim(0)
        ReDim modcon.chktestsim(0)
        Dim rdocmd As OleDbCommand
        Dim rdord As OleDbDataReader
        Dim i As Integer = 0
        Do While rstrd.Read
            If simsubqtyp = "S" Then
                'Increase the Control Array size/bounds
                ReDim Preserve modcon.rdotestsim(i)
                modcon.rdotestsim(i) = New RadioButton
                modcon.rdotestsim(i).AutoSize = True
                modcon.rdotestsim(i).BackColor = Color.Snow
                modcon.rdotestsim(i).Size = New Size(100, 20)
                modcon.rdotestsim(i).Font = New Font("Microsoft Sans Serif", intfontsize, FontStyle.Regular)
                modcon.rdotestsim(i).Left = modcon.lbltestsimsubques.Left
                modcon.rdotestsim(i).Text = rstrd(1)
                modcon.rdotestsim(i).Tag = rstrd(0)
                panelansoption.Controls.Add(modcon.rdotestsim(i))
                If i = 0 Then
                    modcon.rdotestsim(i).Top = modcon.lbltestsimsubques.Top + modcon.lbltestsimsubques.Height
                Else
                    modcon.rdotestsim(i).Top = modcon.rdotestsim(i - 1).Top + modcon.rdotestsim(i - 1).Height
                End If
                rdocmd = New OleDbCommand("select AnsSel from Simlet_Ans where Qid=? and SubQid=? and AnsId=? and AnsSel<>0", con)
                rdocmd.Parameters.AddWithValue("@Qid", gintqid)
                rdocmd.Parameters.AddWithValue("@SubQid", simsubqid)
                rdocmd.Parameters.AddWithValue("@AnsId", rstrd(0))
                rdord = rdocmd.ExecuteReader
                If rdord.HasRows = True Then
                    modcon.rdotestsim(i).Checked = True
                End If
                rdord.Close()
            ElseIf simsubqtyp = "M" Then
                ReDim Preserve modcon.chktestsim(i)
                modcon.chktestsim(i) = New CheckBox
                modcon.chktestsim(i).AutoSize = True
                modcon.chktestsim(i).BackColor = Color.Snow
                modcon.chktestsim(i).Size = New Size(87, 20)
                modcon.chktestsim(i).Font = New Font("Microsoft Sans Serif", intfontsize, FontStyle.Regular)
                modcon.chktestsim(i).Left = modcon.lbltestsimsubques.Left
                modcon.chktestsim(i).Text = rstrd(1)
                modcon.chktestsim(i).Tag = rstrd(0)
                panelansoption.Controls.Add(modcon.chktestsim(i))
                If i = 0 Then
                    modcon.chktestsim(i).Top = modcon.lbltestsimsubques.Top + modcon.lbltestsimsubques.Height
                Else
                    modcon.chktestsim(i).Top = modcon.chktestsim(i - 1).Top + modcon.chktestsim(i - 1).Height
                End If
                rdocmd = New OleDbCommand("select AnsSel from Simlet_Ans where Qid=? and SubQid=? and AnsId=? and AnsSel<>0", con)
                rdocmd.Parameters.AddWithValue("@Qid", gintqid)
                rdocmd.Parameters.AddWithValue("@SubQid", simsubqid)
                rdocmd.Parameters.AddWithValue("@AnsId", rstrd(0))
                rdord = rdocmd.ExecuteReader
                ' A nonzero AnsSel row for this AnsId marks the check box as previously chosen.
                If rdord.HasRows = True Then modcon.chktestsim(i).CheckState = CheckState.Checked
                rdord.Close()
            End If
            i = i + 1
        Loop
        rstrd.Close()
    End Sub
    ''' <summary>
    ''' Creates the sub-question selector buttons, numbered 1 to 5 by name, in one row of the answer
    ''' panel. They start hidden and disabled.
    ''' </summary>
    Private Sub createbuttonfortestsimques()
        Dim c As Integer

        ' Only indices 0 to 4 are filled by the loop below.
        ReDim modcon.buttestsimques(5)
        Dim buttop As Integer = 16
        Dim butlft As Integer = 205
        c = 0
        ' Buttons are 46 pixels apart, starting at x 205 and y 16. Button 0 sits at 205, button 1
        ' at 251, and button 4 at 389.
        Do Until c > 4
            modcon.buttestsimques(c) = New Button
            modcon.buttestsimques(c).Name = "buttestsimques" & c + 1
            modcon.buttestsimques(c).Visible = False
            modcon.buttestsimques(c).Enabled = False
            modcon.buttestsimques(c).Font = New Font("Microsoft Sans Serif", intfontsize, FontStyle.Regular)
            modcon.buttestsimques(c).Size = New Size(40, 27)
            modcon.buttestsimques(c).BackColor = Color.FromKnownColor(KnownColor.Control)
            modcon.buttestsimques(c).AutoSize = True

            panelansoption.Controls.Add(modcon.buttestsimques(c))
            ' The handler is attached to MouseDown rather than Click, so it fires on any mouse
            ' button press, before the button is released.
            AddHandler modcon.buttestsimques(c).MouseDown, AddressOf butestsimques_click
            modcon.buttestsimques(c).Location = New Point(butlft, buttop)
            butlft = butlft + 46
            c = c + 1
        Loop
    End Sub
    ''' <summary>
    ''' Switches the testlet to the sub-question whose id is the pressed button's text. The steps
    ''' are: save the answers for the sub-question being left, clear its controls, highlight the
    ''' chosen button, rebuild, and restyle.
    ''' </summary>
    Private Sub butestsimques_click(sender As Object, e As EventArgs)
        If butshowans.BackColor = Color.White Then
            butshowans.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        Dim selCtrl As Button = CType(sender, Button)

        ' Only the "TL" question type is handled. A press during any other type changes nothing
        ' beyond the show-answer button colour.
        Select Case strQuestType 'Find the Q Type
            Case "TL"
                ' Answers are saved only when neither the review nor the result flag is set. The
                ' save and clear run while scsubqid still holds the sub-question being left.
                If gblnrevbutclk = False And gblnResOpen = False Then
                    save_Testlettypequesans()
                End If
                cleartestsimansoption_controls()

                ' The button's text is the sub-question id, so button captions must match the
                ' SubQid values in the testlet tables.
                scsubqid = selCtrl.Text
                Dim i As Integer
                ' Iterates over the first nooftestqus buttons, which must not exceed the five
                ' created above.
                For i = 0 To nooftestqus - 1
                    If scsubqid = modcon.buttestsimques(i).Text Then
                        modcon.buttestsimques(i).BackColor = Color.PaleGreen
                        modcon.buttestsimques(i).Font = New Font("Microsoft Sans Serif", intfontsize, FontStyle.Regular)
                    Else
                        modcon.buttestsimques(i).BackColor = Color.FromKnownColor(KnownColor.Control)
                        modcon.buttestsimques(i).Font = New Font("Microsoft Sans Serif", intfontsize, FontStyle.Regular)
                    End If
                Next
                populatetestletsubquesandans(scsubqid)
                ' Disabling runs after the rebuild because the rebuild replaces the controls it
                ' must disable.
                If gblnResOpen = True Or gblnrevbutclk = True Then
                    disabletest_simletctls()
                End If
                ' The freshly created controls are restyled to match the current panel theme,
                ' chosen by the question panel's background colour.
                If panelques.BackColor = Color.Black Then
                    changefrom_whitetoblack()
                ElseIf panelques.BackColor = Color.Snow Then
                    changefrom_blacktowhite()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Puts the form back into its neutral layout before a question is shown. It hides the
    ''' auxiliary panels and buttons, resets the question panel size, clears the drag arrays and the
    ''' running maximum sizes, and clears the explanation state.
    ''' </summary>
    Private Sub visibilityof_controls()
        butflashcard.Visible = False
        butsimulator.Visible = False
        pictestletques.Visible = False
        panelansoption.Visible = False

        panelques.Width = 764
        panelques.Height = 248
        panelques.Visible = False
        ReDim dragarrayname(0)
        ReDim dragarray(0)
        tmpmaxquslen = 0
        tmpmaxanslen = 0
        mxansht = 0
        mxanswt = 0
        mxquswt = 0
        mxqusht = 0
        butreset.Visible = True
        ' The show-answer button is available only outside exam mode.
        If gblnExamMode = True Then
            butshowans.Enabled = False
        Else    'In Non-Exam Mode
            butshowans.Enabled = True
        End If

        panelincorstatus.Visible = False
        lblansstatus.Visible = False
        expconf = ""
        strhtmlpath = ""
    End Sub
    ''' <summary>
    ''' Switches the current question into its status display: navigation and editing buttons are
    ''' locked, answer controls are disabled by question type, the timer stops, and notes and
    ''' position information are shown.
    ''' </summary>
    Private Sub procto_dispstatus()
        Dim strexpn As String
        Dim rstcmd As OleDbCommand
        Dim rstrd As OleDbDataReader
        Dim j As Integer
        Dim tmpcmt As String = ""
        butexit.Text = "&Close"
        butreview.Enabled = False
        butshowans.Enabled = False
        butreset.Enabled = False
        strexpn = fetchexplnfromquestbl()
        If butflashcard.Visible = False Then butflashcard.Visible = True
        ' The Explanation button is enabled only when the explanation text is present, is not
        ' "NA", and the question type is not SIM, SML, DT1 or SIM1. In every case the caption
        ' stays "Explanation".
        If strexpn <> "" And strexpn <> "NA" Then
            If strQuestType <> "SIM" And strQuestType <> "SML" And strQuestType <> "DT1" And strQuestType <> "SIM1" Then
                butflashcard.Enabled = True
                butflashcard.Text = "Explanation"
            Else
                butflashcard.Enabled = False
                butflashcard.Text = "Explanation"
            End If
        Else
            butflashcard.Enabled = False
            butflashcard.Text = "Explanation"
        End If

        chkbookmarkques.Visible = False
        panelincorstatus.Visible = True
        lblansstatus.Visible = True

        Select Case strQuestType
            ' The single and multiple choice option arrays are disabled over their first intansopt
            ' entries.
            Case "S" 's,m,testlet,drag
                For j = 0 To intansopt - 1
                    rdomcsa(j).Enabled = False
                Next
            Case "M"
                For j = 0 To intansopt - 1
                    chkmcma(j).Enabled = False
                Next
            Case "TL"
                disabletest_simletctls()
            ' The drag-and-drop label arrays are walked over ten fixed slots, and only the visible
            ' ones are disabled.
            Case "DT2", "DT3"
                For j = 0 To 9
                    If lbldragtype2qus(j).Visible = True Then lbldragtype2qus(j).Enabled = False
                    If lbldragtype2ans(j).Visible = True Then lbldragtype2ans(j).Enabled = False
                Next
            Case "SML"

        End Select
        tmrexamtime.Enabled = False
        lbltime.Visible = False
        butpausetime.Visible = False
        ' Only the note text "NA" disables the notes button. When no User_Notes row exists, tmpcmt
        ' keeps its empty default and the button is enabled with the image.
        rstcmd = New OleDbCommand("select notesfor_ques from User_Notes where Qid=?", con)
        rstcmd.Parameters.AddWithValue("@Qid", gintqid)
        rstrd = rstcmd.ExecuteReader
        If rstrd.HasRows = True Then
            rstrd.Read()
            tmpcmt = rstrd(0)
        End If
        If tmpcmt <> "NA" Then
            butnotes.Enabled = True
            butnotes.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/correct.gif")
            butnotes.ImageAlign = ContentAlignment.MiddleRight
        Else
            butnotes.Enabled = False
            butnotes.Image = Nothing
        End If
        rstrd.Close()
        ' The position label reads as "current of total" using the QuestIds row count. For
        ' example, mintCurQuesInd 3 and 50 rows give "3 of 50".
        rstcmd = New OleDbCommand("select count(*) from QuestIds", con)
        rstrd = rstcmd.ExecuteReader
        rstrd.Read()
        lblqid.Text = gintqid
        lblqidslno.Text = mintCurQuesInd & " of " & rstrd(0)
        rstrd.Close()
    End Sub
    ''' <summary>
    ''' Disables every testlet option control of the kind that matches subqtype, up to the upper
    ''' bound of that array. SML questions are left unchanged.
    ''' </summary>
    Private Sub disabletest_simletctls()
        Dim k As Integer
        Select Case strQuestType
            Case "TL"
                If subqtype = "S" Then 'If Sub question type is Single select
                    For k = 0 To UBound(rdotestsim)
                        rdotestsim(k).Enabled = False
                    Next
                ElseIf subqtype = "M" Then  'If Sub question type is Multiple select
                    For k = 0 To UBound(chktestsim)
                        chktestsim(k).Enabled = False
                    Next
                End If
            Case "SML"
        End Select

    End Sub
    ''' <summary>
    ''' Fills the question and its options first, then creates one radio button per answer id of
    ''' gintqid, in the AnsIds Index order.
    ''' </summary>
    Private Sub poplatesingletypeans()
        Dim rstcmd As OleDbCommand
        Dim rstrd As OleDbDataReader
        populateSandMques() 'populate single and multiple question with options associated by running this subprocedure
        rstcmd = New OleDbCommand("SELECT AnsId FROM AnsIds WHERE Qid = ? Order by [Index] ", con)
        rstcmd.Parameters.AddWithValue("@Qid", gintqid)
        rstrd = rstcmd.ExecuteReader 'this query executes anyway if a possible answer to a single selection or multiple selection question
        Do While rstrd.Read 'runs till end of possible answers to single or multiple type of questions
            create_radiobutton(rstrd(0), gintqid) 'create radiobutton controls for answers based on the AnsID & Question id(gintqid)
        Loop
        rstrd.Close() 'close the rstrd object
        If gblnrevbutclk = True Or gblnResOpen = True Then
        End If
    End Sub
    ''' <summary>
    ''' Same sequence as the single-select version, but creates check boxes so several answers can
    ''' be chosen.
    ''' </summary>
    Private Sub populatemultipletypeans()
        Dim rstcmd As OleDbCommand
        Dim rstrd As OleDbDataReader
        populateSandMques() 'populate single and multiple question with options associated by running this subprocedure
        rstcmd = New OleDbCommand("SELECT AnsId FROM AnsIds WHERE Qid = ? Order by [Index] ", con)
        rstcmd.Parameters.AddWithValue("@Qid", gintqid)
        rstrd = rstcmd.ExecuteReader 'this query executes anyway if a possible answer to a single selection or multiple selection question
        Do While rstrd.Read 'runs till end of possible answers to single or multiple type of questions
            create_checkboxctls(rstrd(0), gintqid) 'create checkbox controls for answers based on the AnsID & Question id(gintqid)
        Loop
        rstrd.Close() 'close the rstrd object
        If gblnrevbutclk = True Or gblnResOpen = True Then
        End If
    End Sub
    ''' <summary>
    ''' Creates the explanation label and positions it below the last answer control for the given
    ''' question type. It is added to the question panel only for types S, M, DT2 and DT3.
    ''' </summary>
    Private Sub create_labelforexplninrevmode(tmpqtyp As String)
        Dim lenofexpln As Integer
        Dim tmpstr As String
        Dim tmpind As Integer = 0
        tmpstr = fetchexplnfromquestbl()
        lenofexpln = Len(tmpstr)
        lblexplnrev = New Label
        If tmpqtyp = "S" Then
            ' For single and multiple choice, the label goes 20 pixels below the last of the
            ' intansopt answer labels and aligns with the last option control.
            lblexplnrev.Top = lblmcsaans(intansopt - 1).Top + lblmcsaans(intansopt - 1).Height + 20
            lblexplnrev.Left = rdomcsa(intansopt - 1).Left
        ElseIf tmpqtyp = "M" Then
            lblexplnrev.Top = lblmcsaans(intansopt - 1).Top + lblmcsaans(intansopt - 1).Height + 20
            lblexplnrev.Left = chkmcma(intansopt - 1).Left
        ElseIf tmpqtyp = "DT2" Or tmpqtyp = "DT3" Then
            If gblnrevbutclk = True Then 'In Review Mode
                Dim j As Integer
                ' Counts the visible review labels and treats the count as the index just past the
                ' last visible one. This assumes visible labels occupy the leading slots.
                For j = 0 To UBound(lbldragtype2qusrev) - 1
                    If lbldragtype2qusrev(j).Visible = True Then
                        tmpind = tmpind + 1
                    End If
                Next
                lblexplnrev.Top = lbldragtype2qusrev(tmpind - 1).Top + lbldragtype2qusrev(tmpind - 1).Height + 10
                lblexplnrev.Left = lbldragtype2qusrev(tmpind - 1).Left
            ElseIf gblnResOpen = True Then 'In Non-Review Mode
                If strQuestType = "DT2" Then
                    arrangedragtype2ctlsinresmode()
                ElseIf strQuestType = "DT3" Then 'Added for drag type 3
                    arrangedragtype3ctlsinresmode()
                End If
            End If
        End If
        If tmpqtyp = "S" Or tmpqtyp = "M" Or tmpqtyp = "DT2" Or tmpqtyp = "DT3" Then
            lblexplnrev.Size = New Size(lenofexpln, lenofexpln)
            lblexplnrev.AutoSize = True
            lblexplnrev.Font = New Font("Microsoft Sans Serif", intfontsize, FontStyle.Regular)
            lblexplnrev.Text = ""
            panelques.Controls.Add(lblexplnrev)
            ' The label is added even with no explanation, but its text stays empty unless the
            ' explanation is present and not "NA".
            If tmpstr <> "NA" And tmpstr <> "" Then lblexplnrev.Text = "Explanation" & vbCrLf & vbCrLf & tmpstr
            ' A maximum height of 0 leaves the height unlimited, so auto-sizing wraps the text at
            ' 50 pixels narrower than the panel and grows downward.
            lblexplnrev.MaximumSize = New Size(panelques.Width - 50, 0)
        End If
    End Sub
    ''' <summary>
    ''' Positions the explanation label for a drag-and-drop type 2 question in result mode,
    ''' depending on whether the answer check reports any correct match.
    ''' </summary>
    Private Sub arrangedragtype2ctlsinresmode()
        Dim dragquses As Integer = 0
        Dim dragansers As Integer = 0
        ' When the check fails, the label goes 10 pixels under the last visible review label,
        ' located by counting visible entries from the start of the array.
        If checkansfor_dragdroptype2ques() = False Then 'none of the answers correct
            Dim i As Integer
            For i = 0 To UBound(lbldragtype2qusrev) - 1
                If lbldragtype2qusrev(i).Visible = True Then
                    dragquses = dragquses + 1
                End If
            Next
            lblexplnrev.Top = lbldragtype2qusrev(dragquses - 1).Top + lbldragtype2qusrev(dragquses - 1).Height + 10
            lblexplnrev.Left = lbldragtype2qusrev(dragquses - 1).Left
        Else 'atleast one of the answers is correct
            Dim i As Integer
            For i = 0 To UBound(lbldragtype2qus) - 1
                If lbldragtype2qus(i).Visible = True Then
                    dragquses = dragquses + 1
                End If
            Next
            ' When the check passes, visible question and answer labels are counted separately,
            ' and the label is placed under whichever column is longer. For example, 3 visible
            ' questions and 4 visible answers put it directly under answer label 3. The label
            ' stays aligned with the last question label.
            For i = 0 To UBound(lbldragtype2ans) - 1
                If lbldragtype2ans(i).Visible = True Then
                    dragansers = dragansers + 1
                End If
            Next
            lblexplnrev.Left = lbldragtype2qus(dragquses - 1).Left
            If dragansers > dragquses Then
                lblexplnrev.Top = lbldragtype2ans(dragansers - 1).Top + lbldragtype2ans(dragansers - 1).Height
            Else
                lblexplnrev.Top = lbldragtype2qus(dragquses - 1).Top + lbldragtype2qus(dragquses - 1).Height
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the type 2 placement, but takes its correctness result from the type 3 answer check
    ''' while reusing the same type-2 label arrays.
    ''' </summary>
    Private Sub arrangedragtype3ctlsinresmode()
        Dim dragquses As Integer = 0
        Dim dragansers As Integer = 0
        If checkansfor_dragdroptype3ques() = False Then 'none of the answers correct
            Dim i As Integer
            For i = 0 To UBound(lbldragtype2qusrev) - 1
                If lbldragtype2qusrev(i).Visible = True Then
                    dragquses = dragquses + 1
                End If
            Next
            lblexplnrev.Top = lbldragtype2qusrev(dragquses - 1).Top + lbldragtype2qusrev(dragquses - 1).Height + 10
            lblexplnrev.Left = lbldragtype2qusrev(dragquses - 1).Left
        Else 'atleast one of the answers is correct
            Dim i As Integer
            For i = 0 To UBound(lbldragtype2qus) - 1
                If lbldragtype2qus(i).Visible = True Then
                    dragquses = dragquses + 1
                End If
            Next
            For i = 0 To UBound(lbldragtype2ans) - 1
                If lbldragtype2ans(i).Visible = True Then
                    dragansers = dragansers + 1
                End If
            Next
            lblexplnrev.Left = lbldragtype2qus(dragquses - 1).Left
            ' As in type 2, there is no extra gap here, unlike the 10-pixel gap in the branch with
            ' no correct answers.
            If dragansers > dragquses Then
                lblexplnrev.Top = lbldragtype2ans(dragansers - 1).Top + lbldragtype2ans(dragansers - 1).Height
            Else
                lblexplnrev.Top = lbldragtype2qus(dragquses - 1).Top + lbldragtype2qus(dragquses - 1).Height
            End If
        End If
    End Sub
End Class
