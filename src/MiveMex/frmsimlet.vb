' Shows one router-simulation question with its numbered sub-questions, stores the chosen options
' in Simlet_Ans and writes a 0 or 1 score per sub-question to Simlet_SubQus through con. Load
' reads the question row, fills the instruction label, builds five hidden navigation buttons,
' reveals as many as the question has, and loads sub-question 1. Loading a sub-question builds its
' label plus radio buttons (type S) or check boxes (type M) from the option rows ordered by AnsId.
' The fields simsubqid and simsubqtyp name the sub-question on screen, and saving, scoring,
' clearing, disabling and showing all read them, so a switch must save and clear before they are
' overwritten. With gblnResOpen or gblnrevbutclk set, the form becomes a read-only view that marks
' answers instead of saving them.
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Windows.Forms.LinkLabel
Imports System.Data.OleDb
Public Class frmsimlet
    ''' <summary>
    ''' Question text read from Simlet_Mqus; populatesimletinstr appends it below the fixed
    ''' instructions.
    ''' </summary>
    Dim simqname As String
    ''' <summary>
    ''' SubQid of the sub-question on screen. Every Simlet_Ans and Simlet_SubQus statement filters
    ''' on it, so it must still hold the old value while the old answers are saved.
    ''' </summary>
    Dim simsubqid As Integer
    ''' <summary>
    ''' "S" gives radio buttons in rdotestsim and "M" gives check boxes in chktestsim; any other
    ''' value builds, clears and saves no options.
    ''' </summary>
    Dim simsubqtyp As String
    Dim simsubqname As String
    ''' <summary>
    ''' Number of navigation buttons made visible and enabled, and the bound of the highlight loop
    ''' when switching sub-questions.
    ''' </summary>
    Dim noofsimqus As Integer
    ''' <summary>
    ''' Exp_Conf column of the question row, handed unchanged to the exhibit form as its path.
    ''' </summary>
    Dim expconf As String
    'variables for vertical scroll with arrow keys

    Dim inttestsimlbltops() As Int16
    ''' <summary>
    ''' Index 0 holds the sub-question label's top at build time, and populatesimletsubquesansoption
    ''' appends the top of each option it builds. The vertical scroll handler subtracts the scroll
    ''' value from these stored tops. inttestsimlbltops does the same for the instruction label,
    ''' using only index 0.
    ''' </summary>
    Dim inttestsimsubqustops() As Int16


    ''' <summary>
    ''' wParam values carried by the WM_SIZE message; WndProc compares the message against them.
    ''' </summary>
    Const SIZE_RESTORED As Integer = 0
    ' window states

    Const WM_SIZE As Integer = &H5
    Const SIZE_MINIMIZED As Integer = 1
    Const SIZE_MAXIMIZED As Integer = 2

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The base handler lays the form out at its new size first, so the panels below have their new widths.
        MyBase.WndProc(m)
        If (m.Msg = WM_SIZE) Then
            ' Minimizing matches a case with no body, so nothing is rearranged. Only maximize and
            ' restore re-fit the labels to the new panel widths.
            Select Case (m.WParam.ToInt64())
                Case SIZE_MINIMIZED
                Case SIZE_MAXIMIZED
                    setformcontrolsfor_windowstatechange()
                Case SIZE_RESTORED
                    setformcontrolsfor_windowstatechange()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Both panels scroll back to the top, and each label's wrap width follows its panel. A
    ''' MaximumSize height of 0 leaves the height unlimited, so an AutoSize label grows downward
    ''' instead of being clipped. For example, a 600-pixel-wide answer panel lets the sub-question
    ''' text wrap at 550.
    ''' </summary>
    Private Sub setformcontrolsfor_windowstatechange()
        'panelinstrlbl
        panelsimletinstr.VerticalScroll.Value = 0

        'panelansoption
        panelansoption.VerticalScroll.Value = 0

        lbltestsimsubques.MaximumSize = New System.Drawing.Size((panelansoption.Width) - 50, 0)
        lblsimletques.MaximumSize = New System.Drawing.Size((panelsimletinstr.Width) - 30, 0)
    End Sub
    Private Sub getconn()
    End Sub
    ''' <summary>
    ''' Order matters here. Both top arrays need their index 0 before the populate calls write to
    ''' it. The populate step must run before any disable call, because disabling walks the label
    ''' and option arrays that populating creates.
    ''' </summary>
    Private Sub frmsimlet_Load(sender As Object, e As EventArgs) Handles Me.Load
        getconn()
        ReDim inttestsimlbltops(0)
        ReDim inttestsimsubqustops(0)

        populatesimlettypeques()
        lblsimqid.Text = gintqid
        ' Result mode disables the answers, hides the timer, the show-answer toggle and reset, and
        ' relabels the explanation button. Exam mode only hides the show-answer and explanation
        ' buttons. Review mode disables and hides much as result mode does, but keeps the
        ' explanation button's text.
        If gblnResOpen Then
            disabletest_simletctls()
            lbltime.Visible = False
            butshowans.Visible = False
            butreset.Visible = False
            butexpln.Text = "Explanation"
        End If

        If gblnExamMode Then
            butshowans.Visible = False
            butexpln.Visible = False
        End If
        If gblnrevbutclk Then
            butshowans.Visible = False
            disabletest_simletctls()
            lbltime.Visible = False
            butreset.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Reads at most one row of Simlet_Mqus. If none matches, simqname, expconf and noofsimqus keep
    ''' their earlier values, which on first load are the field defaults (Nothing and 0).
    ''' </summary>
    Private Sub populatesimlettypeques()
        Dim selqus As OleDbCommand
        Dim selqusrdr As OleDbDataReader


        panelqid.Visible = True
        panelqid.BringToFront()
        selqus = New OleDbCommand("select * from Simlet_Mqus where Qid=" & gintqid, con)
        selqusrdr = selqus.ExecuteReader
        If selqusrdr.HasRows Then
            selqusrdr.Read()
            simqname = selqusrdr("QName")
            expconf = selqusrdr("Exp_Conf")
            noofsimqus = selqusrdr("noofqus")
        End If
        selqusrdr.Close()

        panelsimletinstr.Visible = True

        populatesimletinstr()


        panelansoption.Visible = True

        createbuttonfortestsimques()

        ' Sub-question 1 is always shown first, and button 0, which is labelled 1, is highlighted
        ' to match. The highlight is set even when noofsimqus is 0 and no button is revealed.
        populatesimletsubques(1)

        ' Each button's caption is its 1-based number. The click handler turns that caption back
        ' into the SubQid to load, so the captions must match the SubQid values stored in the
        ' tables.
        For pnavcntrbc As Integer = 0 To noofsimqus - 1
            buttestsimques(pnavcntrbc).Visible = True
            buttestsimques(pnavcntrbc).Text = pnavcntrbc + 1
            buttestsimques(pnavcntrbc).Enabled = True
        Next
        buttestsimques(0).BackColor = Color.PaleGreen

    End Sub
    Private Sub populatesimletinstr()
        lblsimletques.Text = "This task involves router simulations. The functionality of the this simulation may not match the functionality of the actual routers, but you will be able to complete all the tasks with available commands.All necessary commands are available from previleged mode.Issue necessory show commands to see configurationof the particular question." & vbNewLine & vbNewLine & simqname
        lblsimletques.MaximumSize = New System.Drawing.Size((panelsimletinstr.Width) - 30, 0)
        wraplabel(lblsimletques)
        ' Records the label's top after wrapping. The instruction scroll handler offsets the label
        ' from this fixed value instead of from its current position.
        inttestsimlbltops(0) = lblsimletques.Top

        'Check Vertical Scroll is required

        If lblsimletques.Top + lblsimletques.Height > panelsimletinstr.Height Then

        End If

        'check for horizontal scroll
        If lblsimletques.Width > panelsimletinstr.Width Then

        End If

    End Sub
    Private Sub createbuttonfortestsimques()


        ' Six slots are allocated but only indexes 0 to 4 are filled. The scroll handlers loop to
        ' UBound - 1, which covers exactly those five buttons.
        ReDim buttestsimques(5)

        ' The buttons sit in a row 16 pixels from the panel top, starting at x = 205 and stepping
        ' 46, so they land at 205, 251, 297, 343 and 389. They stay hidden and disabled until
        ' populatesimlettypeques reveals the first noofsimqus of them.
        Dim buttestsimquesleft As Integer = 205
        For test_simqus_button_index As Integer = 0 To 4
            buttestsimques(test_simqus_button_index) = New Button
            buttestsimques(test_simqus_button_index).Name = "buttestsimques" & test_simqus_button_index + 1
            buttestsimques(test_simqus_button_index).Visible = False
            buttestsimques(test_simqus_button_index).Enabled = False
            buttestsimques(test_simqus_button_index).Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            buttestsimques(test_simqus_button_index).Size = New System.Drawing.Size(40, 27)
            buttestsimques(test_simqus_button_index).BackColor = Color.FromKnownColor(KnownColor.Control)
            buttestsimques(test_simqus_button_index).AutoSize = True
            panelansoption.Controls.Add(buttestsimques(test_simqus_button_index))
            ' The handler is attached to MouseDown, so pressing any mouse button on a number
            ' switches sub-questions, without waiting for release.
            AddHandler buttestsimques(test_simqus_button_index).MouseDown, AddressOf butestsimques_click
            buttestsimques(test_simqus_button_index).Location = New Point(buttestsimquesleft, 16)
            buttestsimquesleft += 46
        Next test_simqus_button_index

    End Sub
    Private Sub butestsimques_click(sender As Object, e As EventArgs)
        ' Turns the show-answer toggle back off, so the next press on the new sub-question shows
        ' answers instead of hiding them.
        If butshowans.BackColor = Color.White Then
            butshowans.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If

        Dim tmpbutquestest_simlet As Button
        tmpbutquestest_simlet = CType(sender, Button)
        ' The save is skipped when the review flag or the result flag is set.
        If gblnrevbutclk = False And gblnResOpen = False Then
            save_Simlettypequesans()
        End If


        ' Clearing goes by the old simsubqtyp, because the new sub-question's type is read only
        ' later by populatesimletsubques.
        cleartestsimansoption_controls()

        ' Reassigning simsubqid only after the save keeps the old answers stored under the old
        ' SubQid. The caption text, such as "3", is converted to the integer 3.
        simsubqid = tmpbutquestest_simlet.Text

        ' Only the button whose caption equals the new SubQid stays PaleGreen; all the others
        ' return to the default control colour.
        For selbtnindex As Integer = 0 To noofsimqus - 1


            If simsubqid = buttestsimques(selbtnindex).Text Then
                buttestsimques(selbtnindex).BackColor = Color.PaleGreen

            Else
                buttestsimques(selbtnindex).BackColor = Color.FromKnownColor(KnownColor.Control)

            End If

        Next selbtnindex

        populatesimletsubques(simsubqid)
        If gblnResOpen = True Or gblnrevbutclk = True Then
            disabletest_simletctls()
        End If

        If gblnResOpen Then
            disabletest_simletctls()
        End If
    End Sub
    ''' <summary>
    ''' Removes the sub-question label and the options of the current type from the panel. Once they
    ''' are removed, the next build can place new controls at the same positions without overlap.
    ''' </summary>
    Private Sub cleartestsimansoption_controls()
        panelansoption.Controls.Remove(lbltestsimsubques)
        If simsubqtyp = "S" Then
            For cntrbc As Integer = 0 To UBound(rdotestsim)
                panelansoption.Controls.Remove(rdotestsim(cntrbc))
            Next
        End If
        If simsubqtyp = "M" Then
            For cntrbc As Integer = 0 To UBound(chktestsim)
                panelansoption.Controls.Remove(chktestsim(cntrbc))
            Next

        End If
    End Sub
    ''' <summary>
    ''' Disables the label and whichever option array matches simsubqtyp, then the instruction
    ''' labels and panelqid. Navigation buttons are not touched, so sub-questions can still be
    ''' browsed while read-only.
    ''' </summary>
    Private Sub disabletest_simletctls()
        lbltestsimsubques.Enabled = False
        If simsubqtyp = "S" Then
            For cntrbc As Integer = 0 To UBound(rdotestsim)
                rdotestsim(cntrbc).Enabled = False
            Next
        End If
        If simsubqtyp = "M" Then
            For cntrbc As Integer = 0 To UBound(chktestsim)
                chktestsim(cntrbc).Enabled = False
            Next

        End If
        lblsimlet.Enabled = False
        lblsimletques.Enabled = False
        panelqid.Enabled = False
    End Sub
    ''' <summary>
    ''' The stored AnsSel is the option's own AnsId, so a nonzero AnsSel means "selected". Every
    ''' option is first set back to 0, then the checked ones are written.
    ''' </summary>
    Private Sub save_Simlettypequesans()
        Dim Simletdeleteans As OleDbCommand
        Dim crntans As Integer


        ' Resetting every option to 0 first ensures that options unticked since the last save lose
        ' their stored selection. The loops then only have to write the ticked ones.
        Simletdeleteans = New OleDbCommand("update Simlet_Ans set AnsSel=0 where Qid=? and SubQid=?", con)
        Simletdeleteans.Parameters.AddWithValue("@Qid", gintqid)
        Simletdeleteans.Parameters.AddWithValue("@SubQid", simsubqid)
        Simletdeleteans.ExecuteNonQuery()
        If simsubqtyp = "S" Then
            For cntrbc As Integer = 0 To UBound(rdotestsim)

                If rdotestsim(cntrbc).Checked = True Then
                    ' Tag holds the option's AnsId, set when the control was built, and Val reads
                    ' it back as a number. For example, ticking the option tagged 3 stores AnsSel
                    ' = 3 on row AnsId 3, while the other rows stay 0.
                    crntans = Val(rdotestsim(cntrbc).Tag)

                    Simletdeleteans = New OleDbCommand("update Simlet_Ans set AnsSel =" & crntans & " where Qid=" & gintqid & " and SubQid = " & simsubqid & " and AnsId=" & crntans, con)
                    Simletdeleteans.ExecuteNonQuery()

                End If
            Next
        ElseIf simsubqtyp = "M" Then
            For cntrbc As Integer = 0 To UBound(chktestsim)
                If chktestsim(cntrbc).CheckState = CheckState.Checked Then
                    crntans = Val(chktestsim(cntrbc).Tag)
                    Simletdeleteans = New OleDbCommand("update Simlet_Ans set AnsSel =" & crntans & " where Qid=" & gintqid & " and SubQid = " & simsubqid & " and AnsId=" & crntans, con)
                    Simletdeleteans.ExecuteNonQuery()
                End If
            Next

        End If

        ' Scoring queries the rows just written, so it must run after the updates, not before.
        calculate_simletscore()

    End Sub
    Private Sub update_attemptedflag()
        Dim updatetestflag As OleDbCommand
        updatetestflag = New OleDbCommand("update QuestIds set Attempted = Yes where Qid=" & gintqid, con)
        updatetestflag.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Recomputes the score for simsubqid from the stored AnsSel values rather than the controls,
    ''' then writes it to Simlet_SubQus. Because a selected row stores its own AnsId, comparing
    ''' AnsSel with AnsId shows whether that option was chosen.
    ''' </summary>
    Private Sub calculate_simletscore()
        Dim simletscore As Integer
        Dim getsimansrs As OleDbCommand
        Dim insimansrdr As OleDbDataReader
        Dim insimsubqsansrdr As OleDbDataReader
        Dim getsimsubqsans As OleDbCommand
        ' Single choice compares only the first correct row read. If the correct AnsId is 3 and
        ' the user picked option 3, the row holds AnsSel 3 and scores 1. If they picked another
        ' option, that row holds 0 and scores 0. If there is no correct row, simletscore keeps its
        ' default of 0.
        If simsubqtyp = "S" Then
            getsimansrs = New OleDbCommand("select AnsId,AnsSel from Simlet_Ans where Qid=" & gintqid & " and SubQid=" & simsubqid & " and CorrectAns =Yes", con)
            insimansrdr = getsimansrs.ExecuteReader
            If insimansrdr.HasRows Then
                Dim crctansid As Integer
                Dim selansid As Integer
                insimansrdr.Read()
                crctansid = insimansrdr(0)
                selansid = insimansrdr(1)
                If crctansid = selansid Then
                    simletscore = 1
                Else
                    simletscore = 0
                End If
            End If
            getsimsubqsans = New OleDbCommand("update Simlet_SubQus set score=" & simletscore & " where Qid=" & gintqid & " and SubQid=" & simsubqid, con)
            getsimsubqsans.ExecuteNonQuery()
            insimansrdr.Close()
        ElseIf simsubqtyp = "M" Then
            getsimansrs = New OleDbCommand("select AnsId,AnsSel from Simlet_Ans where Qid=" & gintqid & " and SubQid=" & simsubqid & " and CorrectAns =Yes", con)
            insimansrdr = getsimansrs.ExecuteReader
            ' Multiple choice starts at 1 and drops to 0 as soon as any correct option has AnsSel
            ' 0 or any wrong option is selected.
            simletscore = 1
            ' Worked case: correct AnsIds are 2 and 4. Ticks on 2 and 4 pass this loop; ticking
            ' only 2 fails at row 4 with a count of 0. With no correct rows the loop never runs
            ' and the score stays 1 unless a wrong option is ticked.
            Do While insimansrdr.Read()
                getsimsubqsans = New OleDbCommand("select count(*) from Simlet_Ans where Qid=" & gintqid & " and SubQid=" & simsubqid & " and AnsId= " & insimansrdr(0) & " and AnsSel<>0", con)
                insimsubqsansrdr = getsimsubqsans.ExecuteReader
                insimsubqsansrdr.Read()


                If insimsubqsansrdr(0) = 0 Then
                    'not all correct answers selected
                    insimsubqsansrdr.Close()
                    simletscore = 0
                    Exit Do
                End If
                insimsubqsansrdr.Close()
            Loop
            ' The second check runs only if every correct option was ticked. With correct options
            ' 2 and 4 and ticks on 2, 4 and 5, row 5 counts as one wrong selection, so the score
            ' drops to 0.
            If simletscore = 1 Then
                getsimsubqsans = New OleDbCommand("select count(*) from Simlet_Ans where Qid=? and SubQid=? and CorrectAns=No and AnsSel<>0", con)
                getsimsubqsans.Parameters.AddWithValue("?", gintqid)
                getsimsubqsans.Parameters.AddWithValue("?", simsubqid)
                insimsubqsansrdr = getsimsubqsans.ExecuteReader
                insimsubqsansrdr.Read()
                If insimsubqsansrdr(0) <> 0 Then simletscore = 0
                insimsubqsansrdr.Close()
            End If


            getsimsubqsans = New OleDbCommand("update Simlet_SubQus set score=" & simletscore & " where Qid=" & gintqid & " and SubQid=" & simsubqid, con)
            getsimsubqsans.ExecuteNonQuery()
            insimansrdr.Close()
        End If

    End Sub
    Private Sub populatesimletsubques(ByVal sqid As Integer)
        ' simsubqid is set first because the option query in populatesimletsubquesansoption reads
        ' it. If no Simlet_SubQus row matches, the name and type keep the previous sub-question's
        ' values.
        simsubqid = sqid
        Dim simsubqsrdr As OleDbDataReader

        Dim getsimsubques As OleDbCommand

        getsimsubques = New OleDbCommand("select * from Simlet_SubQus where Qid=" & gintqid & " and SubQid=" & sqid, con)
        simsubqsrdr = getsimsubques.ExecuteReader

        If simsubqsrdr.HasRows Then
            simsubqsrdr.Read()
            simsubqname = simsubqsrdr("SubQname")
            simsubqtyp = simsubqsrdr("SQtype")

        End If

        simsubqsrdr.Close()

        lbltestsimsubques = New Label
        lbltestsimsubques.AutoSize = True
        lbltestsimsubques.Size = New System.Drawing.Size(39, 13)

        ' The label sits 25 pixels below lblselquesnum. The scroll handlers invert this, placing
        ' lblselquesnum 25 pixels above the label.
        lbltestsimsubques.Top = lblselquesnum.Top + lblselquesnum.Height + 25   'spacing after the lblselquesnum above 

        lbltestsimsubques.Left = lblselquesnum.Left

        lbltestsimsubques.Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        lbltestsimsubques.Text = simsubqname
        ' Same wrap rule as the window-state handler: 50 pixels narrower than the answer panel,
        ' with no height limit.
        lbltestsimsubques.MaximumSize = New System.Drawing.Size((panelansoption.Width) - 50, 0)
        inttestsimsubqustops(0) = lbltestsimsubques.Top
        panelansoption.Controls.Add(lbltestsimsubques)
        populatesimletsubquesansoption()
    End Sub
    ''' <summary>
    ''' Builds one control per Simlet_Ans row in AnsId order. Column 1 becomes the caption and
    ''' column 0 the Tag, which saving uses as the AnsId. The control index therefore matches the
    ''' row position, and show_simlettypequesans relies on that when it reads the rows again in the
    ''' same order.
    ''' </summary>
    Private Sub populatesimletsubquesansoption()
        Dim SimSubqansrs As OleDbCommand
        Dim SimSubqansrdr As OleDbDataReader
        Dim gettestquesans As OleDbCommand
        Dim getSubqanssigrdr As OleDbDataReader
        Dim getmltsubqanssigrdr As OleDbDataReader
        SimSubqansrs = New OleDbCommand("select * from Simlet_Ans where Qid=" & gintqid & " and SubQid = " & simsubqid & " order by AnsId ", con)
        SimSubqansrdr = SimSubqansrs.ExecuteReader
        ' Both arrays are reset to a single empty slot. Each row then grows its array by one with
        ' Preserve, so after n rows the array holding that type's controls has exactly n filled
        ' slots.
        ReDim rdotestsim(0)
        ReDim chktestsim(0)
        Dim top_rdo_test_cal_index As Integer = 0


        Do While SimSubqansrdr.Read
            If simsubqtyp = "S" Then


                ReDim Preserve rdotestsim(top_rdo_test_cal_index)
                rdotestsim(top_rdo_test_cal_index) = New RadioButton()
                rdotestsim(top_rdo_test_cal_index).AutoSize = True
                rdotestsim(top_rdo_test_cal_index).BackColor = Color.Snow
                rdotestsim(top_rdo_test_cal_index).Size = New Size(100, 20)
                rdotestsim(top_rdo_test_cal_index).Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                rdotestsim(top_rdo_test_cal_index).Left = lbltestsimsubques.Left
                rdotestsim(top_rdo_test_cal_index).Text = SimSubqansrdr(1)
                rdotestsim(top_rdo_test_cal_index).Tag = SimSubqansrdr(0)
                panelansoption.Controls.Add(rdotestsim(top_rdo_test_cal_index))

                ' Options are stacked downward. If the label's top is 100 and its height 20, the
                ' first option goes to 120, and with a height of 24 the second goes to 144.
                If top_rdo_test_cal_index = 0 Then ' if the first one then just give the label's top
                    rdotestsim(top_rdo_test_cal_index).Top = lbltestsimsubques.Top + lbltestsimsubques.Height
                Else
                    rdotestsim(top_rdo_test_cal_index).Top = rdotestsim(top_rdo_test_cal_index - 1).Top + rdotestsim(top_rdo_test_cal_index - 1).Height
                End If
                ReDim Preserve inttestsimsubqustops(UBound(inttestsimsubqustops) + 1)
                inttestsimsubqustops(UBound(inttestsimsubqustops)) = rdotestsim(top_rdo_test_cal_index).Top

                ' A row whose AnsSel is nonzero was selected in an earlier save, so the control is
                ' ticked again and the user sees their stored answer.
                gettestquesans = New OleDbCommand("select AnsSel from Simlet_Ans where Qid=" & gintqid & " and SubQid=" & simsubqid & " and AnsId=" & SimSubqansrdr(0) & " and AnsSel<>0", con)
                getSubqanssigrdr = gettestquesans.ExecuteReader
                If getSubqanssigrdr.HasRows Then

                    getSubqanssigrdr.Read()
                    rdotestsim(top_rdo_test_cal_index).Checked = True
                    ' In review or result mode the stored selection is compared with the lowest
                    ' correct AnsId. A mismatch colours the option with the FromArgb colour, and a
                    ' match colours it PaleGreen.
                    If gblnrevbutclk Or gblnResOpen Then
                        Dim simsubqtqans As OleDbCommand
                        Dim simsubqtqansrdr As OleDbDataReader

                        simsubqtqans = New OleDbCommand("select Ansid from Simlet_Ans where Qid=" & gintqid & " and SubQid=" & simsubqid & " and CorrectAns=yes order by Ansid", con)
                        simsubqtqansrdr = simsubqtqans.ExecuteReader
                        simsubqtqansrdr.Read()
                        If getSubqanssigrdr(0) <> simsubqtqansrdr(0) Then
                            rdotestsim(top_rdo_test_cal_index).BackColor = Color.FromArgb(255, 106, 106)
                        Else
                            rdotestsim(top_rdo_test_cal_index).BackColor = Color.PaleGreen
                        End If
                        simsubqtqansrdr.Close()
                    End If

                End If
                getSubqanssigrdr.Close()
            ElseIf simsubqtyp = "M" Then

                ReDim Preserve chktestsim(top_rdo_test_cal_index)

                chktestsim(top_rdo_test_cal_index) = New CheckBox
                chktestsim(top_rdo_test_cal_index).AutoSize = True
                chktestsim(top_rdo_test_cal_index).BackColor = Color.Snow
                chktestsim(top_rdo_test_cal_index).Size = New Size(87, 20)
                chktestsim(top_rdo_test_cal_index).Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                chktestsim(top_rdo_test_cal_index).Left = lbltestsimsubques.Left
                chktestsim(top_rdo_test_cal_index).Text = SimSubqansrdr(1)
                chktestsim(top_rdo_test_cal_index).Tag = SimSubqansrdr(0)

                panelansoption.Controls.Add(chktestsim(top_rdo_test_cal_index))

                If top_rdo_test_cal_index = 0 Then
                    chktestsim(top_rdo_test_cal_index).Top = lbltestsimsubques.Top + lbltestsimsubques.Height
                Else
                    chktestsim(top_rdo_test_cal_index).Top = chktestsim(top_rdo_test_cal_index - 1).Top + chktestsim(top_rdo_test_cal_index - 1).Height
                End If

                ReDim Preserve inttestsimsubqustops(UBound(inttestsimsubqustops) + 1)
                inttestsimsubqustops(UBound(inttestsimsubqustops)) = chktestsim(top_rdo_test_cal_index).Top

                gettestquesans = New OleDbCommand("select AnsSel from Simlet_Ans where Qid=" & gintqid & " and SubQid=" & simsubqid & " and AnsId=" & SimSubqansrdr(0) & " and AnsSel<>0", con)
                getmltsubqanssigrdr = gettestquesans.ExecuteReader
                If getmltsubqanssigrdr.HasRows Then
                    getmltsubqanssigrdr.Read()

                    chktestsim(top_rdo_test_cal_index).CheckState = CheckState.Checked
                    ' For multiple choice this colouring runs only in review mode, and each
                    ' selection is green when it is one of the correct AnsIds.
                    If gblnrevbutclk Then
                        Dim simsubqtqans As OleDbCommand
                        Dim simsubqtqansrdr As OleDbDataReader
                        simsubqtqans = New OleDbCommand("select Ansid from Simlet_Ans where Qid=" & gintqid & " and SubQid=" & simsubqid & " and CorrectAns=yes and Ansid=" & getmltsubqanssigrdr(0), con)
                        simsubqtqansrdr = simsubqtqans.ExecuteReader
                        If simsubqtqansrdr.Read() = False Then
                            chktestsim(top_rdo_test_cal_index).BackColor = Color.FromArgb(255, 106, 106)
                        Else
                            chktestsim(top_rdo_test_cal_index).BackColor = Color.PaleGreen
                        End If
                        simsubqtqansrdr.Close()
                    End If

                End If
                getmltsubqanssigrdr.Close()
            End If
            top_rdo_test_cal_index += 1
        Loop
        SimSubqansrdr.Close()
        If simsubqtyp = "S" Then
            If rdotestsim(top_rdo_test_cal_index - 1).Top + rdotestsim(top_rdo_test_cal_index - 1).Height > panelansoption.Height Then
            End If
        ElseIf simsubqtyp = "M" Then
            If chktestsim(top_rdo_test_cal_index - 1).Top + chktestsim(top_rdo_test_cal_index - 1).Height > panelansoption.Height Then
            End If
        End If
        ' In read-only modes the correct answers are then applied on top of the restored
        ' selections and their colours.
        If gblnrevbutclk = True Or gblnResOpen = True Then
            show_simlettypequesans()
        End If
    End Sub
    ''' <summary>
    ''' Moves the sub-question label from its stored top by minus the scroll value. For example, a
    ''' stored top of 60 with the scroll at 30 puts it at 30. The number row then follows 25 pixels
    ''' above, and each option's final top is chained below the label or the previous option.
    ''' </summary>
    Private Sub vscransoption_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        lbltestsimsubques.SetBounds(lbltestsimsubques.Left, inttestsimsubqustops(0) - e.NewValue, 0, 0, BoundsSpecified.Location)
        lblselquesnum.Top = lbltestsimsubques.Top - lblselquesnum.Height - 25
        For snbindex As Integer = 0 To (UBound(buttestsimques) - 1)
            buttestsimques(snbindex).Top = lblselquesnum.Top
        Next
        If simsubqtyp = "S" Then
            For rdoindex As Integer = 0 To UBound(rdotestsim)
                rdotestsim(rdoindex).SetBounds(rdotestsim(rdoindex).Left, inttestsimsubqustops(0 + rdoindex) - e.NewValue, 0, 0, BoundsSpecified.Location)
                If rdoindex = 0 Then
                    rdotestsim(rdoindex).Top = lbltestsimsubques.Top + lbltestsimsubques.Height
                Else
                    rdotestsim(rdoindex).Top = rdotestsim(rdoindex - 1).Top + rdotestsim(rdoindex - 1).Height
                End If
            Next rdoindex

        ElseIf simsubqtyp = "M" Then

            For chkindex As Integer = 0 To UBound(chktestsim)
                chktestsim(chkindex).SetBounds(chktestsim(chkindex).Left, inttestsimsubqustops(0 + chkindex) - e.NewValue, 0, 0, BoundsSpecified.Location)
                If chkindex = 0 Then
                    chktestsim(chkindex).Top = lbltestsimsubques.Top + lbltestsimsubques.Height

                Else
                    chktestsim(chkindex).Top = chktestsim(chkindex - 1).Top + chktestsim(chkindex - 1).Height
                End If
            Next chkindex
        End If

    End Sub
    ''' <summary>
    ''' Re-chains the number row and options from wherever the label now sits, without using the
    ''' stored tops.
    ''' </summary>
    Private Sub vscransoption_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        lblselquesnum.Top = lbltestsimsubques.Top - lblselquesnum.Height - 25
        For snbindex As Integer = 0 To (UBound(buttestsimques) - 1)
            buttestsimques(snbindex).Top = lblselquesnum.Top
        Next
        If simsubqtyp = "S" Then
            For rdoindex As Integer = 0 To UBound(rdotestsim)

                If rdoindex = 0 Then
                    rdotestsim(rdoindex).Top = lbltestsimsubques.Top + lbltestsimsubques.Height
                Else
                    rdotestsim(rdoindex).Top = rdotestsim(rdoindex - 1).Top + rdotestsim(rdoindex - 1).Height
                End If
            Next rdoindex
        ElseIf simsubqtyp = "M" Then
            For chkindex As Integer = 0 To UBound(chktestsim)

                If chkindex = 0 Then
                    chktestsim(chkindex).Top = lbltestsimsubques.Top + lbltestsimsubques.Height

                Else
                    chktestsim(chkindex).Top = chktestsim(chkindex - 1).Top + chktestsim(chkindex - 1).Height
                End If
            Next chkindex

        End If

    End Sub
    Private Sub hscrsimletinstr_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        ' Shifts the instruction label left by the scroll value. At value 40, for example, it
        ' starts 40 pixels left of the panel edge.
        lblsimletques.Left = 0 - e.NewValue
    End Sub
    Private Sub hscrsimletinstr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub butsimuexhibit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butsimuexhibit.Click

        ' Each click opens a new, modeless exhibit form, so several can be open at once.
        Dim frmexh As New frmexhibit
        frmexh.exhibitpath = expconf
        frmexh.Show()
    End Sub
    Private Sub vscrsimletinstr_Scroll_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs)

        ' Same offset scheme as the answer scroll, using the instruction label's stored top, with
        ' lblsimlet kept 20 pixels above it.
        lblsimletques.SetBounds(lblsimletques.Left, inttestsimlbltops(0) - e.NewValue, 0, 0, BoundsSpecified.Location)
        lblsimlet.Top = lblsimletques.Top - 20

    End Sub

    Private Sub vscrsimletinstr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lblsimlet.Top = lblsimletques.Top - 20
    End Sub

    ''' <summary>
    ''' The button's BackColor doubles as the toggle state: the default control colour means answers
    ''' are hidden, and White means they are shown. Any other colour makes a click do nothing.
    ''' </summary>
    Private Sub butshowans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butshowans.Click
        If butshowans.BackColor = (Color.FromKnownColor(KnownColor.Control)) Then
            butshowans.BackColor = Color.White
            '********call show ans code
            show_simlettypequesans()
        ElseIf butshowans.BackColor = Color.White Then
            butshowans.BackColor = Color.FromKnownColor(KnownColor.Control)
            '********call hide ans code
            deselectans()

        End If
    End Sub
    ''' <summary>
    ''' Undoes show_simlettypequesans. Single choice stops at the first ticked radio button, since
    ''' only one can be ticked. The update then sets AnsSel to 0 for every option, so the correct
    ''' answers that were shown are not stored as the user's own.
    ''' </summary>
    Private Sub deselectans()
        Dim testhideans As OleDbCommand

        If simsubqtyp = "S" Then
            For cntrbc As Integer = 0 To UBound(rdotestsim)
                If rdotestsim(cntrbc).Checked = True Then
                    rdotestsim(cntrbc).Checked = False
                    rdotestsim(cntrbc).BackColor = Color.Snow
                    Exit For
                End If
            Next
        ElseIf simsubqtyp = "M" Then
            For cntrbc As Integer = 0 To UBound(chktestsim)
                If chktestsim(cntrbc).CheckState = CheckState.Checked Then
                    chktestsim(cntrbc).CheckState = CheckState.Unchecked

                    chktestsim(cntrbc).BackColor = Color.Snow
                End If

            Next cntrbc

        End If
        testhideans = New OleDbCommand("update Simlet_Ans set AnsSel=0 where Qid=" & gintqid & " and SubQid=" & simsubqid, con)
        testhideans.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Database rows are matched to controls by position, so the rows are read in the same AnsId
    ''' order used when the controls were built. Only the controls change here, but in a live exam
    ''' save_Simlettypequesans reads those controls, so switching sub-question or closing stores the
    ''' shown answers as selections; review and result mode save nothing.
    ''' </summary>
    Private Sub show_simlettypequesans()
        Dim simsubqansrs As OleDbCommand
        Dim simsubqansrdr As OleDbDataReader
        Dim tmpindex As Integer = 0
        simsubqansrs = New OleDbCommand("select * from Simlet_Ans where Qid=" & gintqid & " and SubQid=" & simsubqid & " order by AnsId", con)
        simsubqansrdr = simsubqansrs.ExecuteReader
        Do While simsubqansrdr.Read()
            If simsubqtyp = "S" Then


                ' Single choice ticks the first row marked correct and stops. Rows before it are
                ' unticked, and later rows are not visited.
                rdotestsim(tmpindex).Checked = IIf((simsubqansrdr("CorrectAns") = True), True, False)
                If rdotestsim(tmpindex).Checked = True Then
                    rdotestsim(tmpindex).BackColor = Color.PaleGreen
                    If rdotestsim(tmpindex).Top + rdotestsim(tmpindex).Height > panelansoption.Height Then
                    End If
                    Exit Do
                End If
            ElseIf simsubqtyp = "M" Then
                ' Multiple choice walks every row, ticking each correct option and unticking each
                ' wrong one, so the user's earlier ticks on wrong options are cleared from view.
                chktestsim(tmpindex).Checked = IIf((simsubqansrdr("CorrectAns") = True), True, False)

                If chktestsim(tmpindex).Checked = True Then
                    chktestsim(tmpindex).BackColor = Color.PaleGreen
                    If chktestsim(tmpindex).Top + chktestsim(tmpindex).Height > panelansoption.Height Then
                    End If
                End If
            End If

            tmpindex += 1
        Loop
        simsubqansrdr.Close()
    End Sub
    
    Sub butclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butclose.Click
        ' Closing saves the current sub-question in the same way switching does; review and
        ' result mode skip the save.
        If gblnrevbutclk = False And gblnResOpen = False Then
            save_Simlettypequesans()
        End If
        Me.Close()
    End Sub
    Private Sub butreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butreset.Click
        Dim cnfm_simletsubq_reset As MsgBoxResult

        ' Only an explicit Yes continues; No leaves the controls and the stored answers unchanged.
        cnfm_simletsubq_reset = MsgBox("Do you want to reset the answer?", MsgBoxStyle.YesNo)
        If cnfm_simletsubq_reset = MsgBoxResult.No Then
            Return
        End If
        procto_unchecksimletans()

    End Sub
    ''' <summary>
    ''' Like deselectans, but it also writes a score of 0. The stored score then matches the empty
    ''' selection without calling calculate_simletscore.
    ''' </summary>
    Private Sub procto_unchecksimletans()
        If simsubqtyp = "S" Then
            For cntrbc As Integer = 0 To UBound(rdotestsim)
                If rdotestsim(cntrbc).Checked = True Then
                    rdotestsim(cntrbc).Checked = False
                    rdotestsim(cntrbc).BackColor = Color.Snow
                    Exit For
                End If
            Next
        ElseIf simsubqtyp = "M" Then
            For cntrbc As Integer = 0 To UBound(chktestsim)
                If chktestsim(cntrbc).CheckState = CheckState.Checked Then
                    chktestsim(cntrbc).CheckState = CheckState.Unchecked


                    chktestsim(cntrbc).BackColor = Color.Snow
                End If
            Next cntrbc
        End If

        Dim updtats As OleDbCommand
        Dim updtqisco As OleDbCommand
        updtats = New OleDbCommand("update Simlet_Ans set AnsSel=0 where Qid=" & gintqid & " and SubQid=" & simsubqid, con)
        updtats.ExecuteNonQuery()

        updtqisco = New OleDbCommand("update Simlet_SubQus set score=0 where Qid=" & gintqid & " and SubQid=" & simsubqid, con)
        updtqisco.ExecuteNonQuery()

    End Sub
    ''' <summary>
    ''' Giving the panel focus on hover is what routes mouse-wheel events to it, since wheel
    ''' messages go to the focused control.
    ''' </summary>
    Private Sub panelsimletinstr_MouseEnter(sender As Object, e As EventArgs) Handles panelsimletinstr.MouseEnter
        panelsimletinstr.Focus()
    End Sub

    ''' <summary>
    ''' Each wheel notch moves the scroll position by 2, clamped to the range. At value 1, scrolling
    ''' up would give -1, so it is set to Minimum instead; the downward branch clamps at Maximum in
    ''' the same way.
    ''' </summary>
    Private Sub panelsimletinstr_MouseWheel(sender As Object, e As MouseEventArgs) Handles panelsimletinstr.MouseWheel

        If (e.Delta > 0) Then
            ' move up
            If (panelsimletinstr.VerticalScroll.Value - 2 >= panelsimletinstr.VerticalScroll.Minimum) Then
                panelsimletinstr.VerticalScroll.Value -= 2
            Else
                panelsimletinstr.VerticalScroll.Value = panelsimletinstr.VerticalScroll.Minimum
            End If
        Else
            ' move down
            If (panelsimletinstr.VerticalScroll.Value + 2 <= panelsimletinstr.VerticalScroll.Maximum) Then
                panelsimletinstr.VerticalScroll.Value += 2
            Else
                panelsimletinstr.VerticalScroll.Value = panelsimletinstr.VerticalScroll.Maximum
            End If
        End If
    End Sub

    Private Sub panelansoption_MouseEnter(sender As Object, e As EventArgs) Handles panelansoption.MouseEnter
        panelansoption.Focus()
    End Sub

    ''' <summary>
    ''' Same 2-step clamped wheel scrolling as the instruction panel, applied to the answer panel.
    ''' </summary>
    Private Sub panelansoption_MouseWheel(sender As Object, e As MouseEventArgs) Handles panelansoption.MouseWheel
        If (e.Delta > 0) Then
            ' move up
            If (panelansoption.VerticalScroll.Value - 2 >= panelansoption.VerticalScroll.Minimum) Then
                panelansoption.VerticalScroll.Value -= 2
            Else
                panelansoption.VerticalScroll.Value = panelansoption.VerticalScroll.Minimum
            End If
        Else
            ' move down
            If (panelansoption.VerticalScroll.Value + 2 <= panelansoption.VerticalScroll.Maximum) Then
                panelansoption.VerticalScroll.Value += 2
            Else
                panelansoption.VerticalScroll.Value = panelansoption.VerticalScroll.Maximum
            End If
        End If
    End Sub

    Private Sub butexpln_Click(sender As Object, e As EventArgs) Handles butexpln.Click
        ' Opens a new flash-card form each click. Its timer label is hidden and its caption set
        ' after Show, on the instance just created.
        Dim frmsimletexp As New frmsimletflashcard
        frmsimletexp.Show()
        frmsimletexp.lbltime.Visible = False
        frmsimletexp.Text = "Flash Card"
    End Sub
End Class
