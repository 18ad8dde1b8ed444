''' <summary>The exam jobs: sessions built from frmmode and frmsettings, and answering every question type in frmexam.</summary>
Public Class ExamTests
    Public Sub New()
        CloseAll()
        FreshDatabase()
    End Sub

    ''' <summary>Exam mode from frmmode: the exam radio button with this caption, then Next.</summary>
    Private Function ExamMode(ByVal caption As String) As frmexam
        ' A new mode screen is used without any login. The exam is chosen by its radio button
        ' caption in panelselexam.
        Dim mode As New frmmode
        mode.Show()
        mode.rdoexammode.Checked = True
        mode.panelselexam.Controls.OfType(Of RadioButton)().First(Function(r) r.Text = caption).Checked = True
        mode.butnext.PerformClick()
        Return OpenForm(Of frmexam)()
    End Function

    ''' <summary>Learn mode through frmsettings: count questions from start.</summary>
    Private Function Learn(ByVal start As Integer, ByVal count As Integer, Optional ByVal random As Boolean = False, Optional ByVal minutes As Integer = 180) As frmexam
        ' Next on a fresh mode screen, with no exam mode chosen, opens the learn settings. The
        ' Integer arguments go into the text boxes through VB's implicit conversion to String.
        ' random sets both question and answer shuffling.
        Dim mode As New frmmode
        mode.Show()
        mode.butnext.PerformClick()
        Dim settings As frmsettings = OpenForm(Of frmsettings)()
        settings.rdoselectnoofques.Checked = True
        settings.txtstartfrom.Text = start
        settings.txtnoofques.Text = count
        settings.chkrandques.Checked = random
        settings.chkrandans.Checked = random
        settings.txtexamduration.Text = minutes
        settings.butnext.PerformClick()
        Return OpenForm(Of frmexam)()
    End Function

    ''' <summary>Raises a mouse press, key press or drop on a control, as the user's action would.</summary>
    Private Sub Raise(ByVal ctl As Control, ByVal handler As String, ByVal args As EventArgs)
        ' Calls the protected On… method by reflection, which raises the event so the program's
        ' own handlers run. A misspelt name makes GetMethod return Nothing, and the call then
        ' fails.
        GetType(Control).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctl, New Object() {args})
    End Sub

    Private Sub Press(ByVal ctl As Control)
        ' A single left click at 0,0.
        Raise(ctl, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

    Private Sub Drop(ByVal source As Label, ByVal target As Label)
        ' The dragged Label itself is the DataObject's content, with Copy both allowed and chosen.
        Raise(target, "OnDragDrop", New DragEventArgs(New DataObject(source), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    ''' <summary>Runs open, which shows a T modally, and work on that dialog while it is open.</summary>
    Private Sub InDialog(Of T As Form)(ByVal open As Action, ByVal work As Action(Of T))
        ' An exception in work, such as a failed Assert, would be thrown inside a timer tick in
        ' the dialog's modal loop. It is kept, the dialog is closed so open() can return, and it
        ' is thrown again here on the test's own path.
        Dim failure As Exception = Nothing
        OnOpen(Of T)(Sub(dlg)
                         Try
                             work(dlg)
                         Catch ex As Exception
                             failure = ex
                             dlg.Close()
                         End Try
                     End Sub)
        open()
        If failure IsNot Nothing Then Throw failure
    End Sub

    ''' <summary>Next (or Previous when back) until question qid shows.</summary>
    Private Sub ShowQuestion(ByVal frm As frmexam, ByVal qid As Integer, Optional ByVal back As Boolean = False)
        ' The loop is capped at 18 steps, the size of the bank. Each move is answered OK in case a
        ' message box appears. If qid is never reached, the final Assert reports the question that
        ' is actually showing.
        For i As Integer = 1 To 18
            If gintqid = qid Then Exit Sub
            Answering(DialogResult.OK, Sub() If back Then frm.butprev.PerformClick() Else frm.butnext.PerformClick())
        Next
        Assert.Equal(qid, CInt(gintqid))
    End Sub

    Private Function Ids(ByVal sql As String) As List(Of Integer)
        Return Rows(sql).Select(Function(r) CInt(r(0))).ToList()
    End Function

    ''' <summary>
    ''' Reads the first column of the first row, so the query must return a row, as count(*) always
    ''' does.
    ''' </summary>
    Private Function Count(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Return CInt(Rows(sql, values)(0)(0))
    End Function

    <Fact>
    Public Sub ExamTwoRunsItsBlockWithTimerAndKeepsAnswersOnPrevious()
        Dim frm As frmexam = ExamMode("Exam2")
        Assert.Equal("Exam2", frm.Text)
        Assert.True(frm.tmrexamtime.Enabled)
        Assert.False(frm.butshowans.Enabled)
        Assert.Equal("1 of 9", frm.lblqidslno.Text)
        Assert.Equal(Enumerable.Range(10, 9), Rows("SELECT QId FROM QuestIds ORDER BY QId").Select(Function(r) CInt(r(0))))
        ShowQuestion(frm, 11)
        ' The check boxes' Tags are answer ids. The two ticks, together with the bookmark, are
        ' stored when Next leaves question 11.
        chkmcma.First(Function(c) CInt(c.Tag) = 17).Checked = True
        chkmcma.First(Function(c) CInt(c.Tag) = 19).Checked = True
        frm.chkbookmarkques.Checked = True
        Answering(DialogResult.OK, Sub() frm.butnext.PerformClick())
        Assert.Equal({17, 19}, Rows("SELECT Answer FROM AnsSelected WHERE QId = 11 ORDER BY Answer").Select(Function(r) CInt(r(0))))
        Assert.Equal(1, Count("SELECT count(*) FROM BookMarkExam WHERE QId = 11"))
        ' Going back to question 11 restores both ticked answers and the bookmark from the stored
        ' rows.
        ShowQuestion(frm, 11, True)
        Assert.Equal({17, 19}, chkmcma.Where(Function(c) c.Checked).Select(Function(c) CInt(c.Tag)))
        Assert.True(frm.chkbookmarkques.Checked)
    End Sub

    <Fact>
    Public Sub FinalExamDrawsNineQuestionsFromTheWholeBank()
        Dim frm As frmexam = ExamMode("Final Exam")
        Assert.Equal("Final Exam", frm.Text)
        Assert.True(frm.tmrexamtime.Enabled)
        ' The session takes nine distinct QIds from anywhere in 1 to 18. The first shown is the
        ' one with the lowest Index.
        Dim qids = Rows("SELECT QId FROM QuestIds ORDER BY [Index]").Select(Function(r) CInt(r(0))).ToList()
        Assert.Equal(9, qids.Distinct().Count())
        Assert.All(qids, Sub(q) Assert.InRange(q, 1, 18))
        Assert.Equal(qids(0), CInt(gintqid))
    End Sub

    <Fact>
    Public Sub CategoryExamTakesAllOfOneCategoryAndARangeOfTheOther()
        Dim mode As New frmmode
        mode.Show()
        mode.rdoexammode.Checked = True
        mode.TabControl1.SelectedTab = mode.selcat
        Dim grid As DataGridView = mode.datagrdcustomize
        ' Cell 2 holds each category's question count, 9 and 9. Cell 5 takes the whole category.
        ' Cells 3 and 4 ask for 2 questions from number 3 of category 2.
        Assert.Equal({9, 9}, grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells(2).Value)))
        grid.Rows(0).Cells(5).Value = True
        grid.Rows(1).Cells(3).Value = 2
        grid.Rows(1).Cells(4).Value = 3
        mode.txtexamduration.Text = "25"
        mode.chkrandques.Checked = True
        mode.butnext.PerformClick()
        Dim frm As frmexam = OpenForm(Of frmexam)()
        Assert.Equal("Category wise Exam", frm.Text)
        Assert.Equal(25, gintExamTime)
        ' The clock already shows one second less than the 25 minutes set.
        Assert.Equal("00:24:59", frm.lbltime.Text)
        Dim wanted = Rows("SELECT QId FROM Questions WHERE CatInd = 1").Select(Function(r) CInt(r(0))).ToList()
        ' Numbers 3 and 4 of category 2 in QId order are found with OFFSET 2. Together with all
        ' nine of category 1 they make 11 questions, hence "1 of 11".
        wanted.AddRange(Rows("SELECT QId FROM Questions WHERE CatInd = 2 ORDER BY QId LIMIT 2 OFFSET 2").Select(Function(r) CInt(r(0))))
        Assert.Equal(wanted.OrderBy(Function(q) q), Rows("SELECT QId FROM QuestIds ORDER BY QId").Select(Function(r) CInt(r(0))))
        Assert.Equal("1 of 11", frm.lblqidslno.Text)
    End Sub

    <Fact>
    Public Sub LearnModeTakesCountFromStartAndRandomiseKeepsTheSet()
        Dim frm As frmexam = Learn(2, 3)
        ' Starting at 2 with a count of 3 gives QIds 2, 3 and 4 in display order.
        Assert.Equal({2, 3, 4}, Rows("SELECT QId FROM QuestIds ORDER BY [Index]").Select(Function(r) CInt(r(0))))
        Assert.True(frm.butshowans.Enabled)
        Assert.Equal("1 of 3", frm.lblqidslno.Text)
        CloseAll()
        frm = Learn(1, 18, True)
        ' With every question taken, shuffling changes only the order, so sorting by QId still
        ' gives 1 to 18.
        Assert.Equal(Enumerable.Range(1, 18), Rows("SELECT QId FROM QuestIds ORDER BY QId").Select(Function(r) CInt(r(0))))
        ShowQuestion(frm, 1)
        frm.butshowans.PerformClick()
        ' Answers are shuffled too, so the correct option is found by its Tag (3), not by its
        ' position.
        Assert.Equal(3, CInt(rdomcsa.Single(Function(r) r.Checked).Tag))
        CloseAll()
        Dim mode As New frmmode
        mode.Show()
        mode.butnext.PerformClick()
        OpenForm(Of frmsettings)().butnext.PerformClick()
        ' The learn settings left at their defaults give all 18 questions.
        Assert.Equal(18, Count("SELECT count(*) FROM QuestIds"))
    End Sub

    <Fact>
    Public Sub SingleAnswerResetAndShowAnswer()
        Dim frm As frmexam = Learn(1, 18)
        ' Reset asks for confirmation. Once confirmed, it clears the chosen option.
        rdomcsa(1).Checked = True
        Assert.Equal({"Do you want to reset the answer?"}, Answering(DialogResult.Yes, Sub() frm.butreset.PerformClick()))
        Assert.False(rdomcsa.Any(Function(r) r.Checked))
        frm.butshowans.PerformClick()
        ' Without shuffling, the third option (index 2) is question 1's answer 3. Show answer
        ' ticks it and paints its label PaleGreen, and Next stores it as the chosen answer.
        Assert.True(rdomcsa(2).Checked)
        Assert.Equal(Drawing.Color.PaleGreen, lblmcsaans(2).BackColor)
        frm.butnext.PerformClick()
        Assert.Equal({3}, Rows("SELECT Answer FROM AnsSelected WHERE QId = 1").Select(Function(r) CInt(r(0))))
        frm.butprev.PerformClick()
        Answering(DialogResult.Yes, Sub() frm.butreset.PerformClick())
        frm.butnext.PerformClick()
        ' A reset confirmed on a question that already had a stored answer removes that row when
        ' Next leaves the question.
        Assert.Equal(0, Count("SELECT count(*) FROM AnsSelected"))
    End Sub

    <Fact>
    Public Sub TestletSubQuestionButtonsKeepEachAnswer()
        Dim frm As frmexam = Learn(1, 18)
        ShowQuestion(frm, 3)
        ' The button arrays can hold Nothing entries, hence the check. Question 3 has two
        ' sub-questions, numbered 1 and 2.
        Assert.Equal({"1", "2"}, buttestsimques.Where(Function(b) b IsNot Nothing AndAlso b.Visible).Select(Function(b) b.Text))
        ' Sub-question 1 has option buttons and sub-question 2 has check boxes. Pressing a
        ' sub-question button switches between them while keeping the choices made on the one
        ' left.
        rdotestsim(1).Checked = True
        Press(buttestsimques(1))
        Assert.Equal(Drawing.Color.PaleGreen, buttestsimques(1).BackColor)
        chktestsim(0).Checked = True
        chktestsim(1).Checked = True
        Press(buttestsimques(0))
        Assert.True(rdotestsim(1).Checked)
        Press(buttestsimques(1))
        chktestsim(1).Checked = False
        chktestsim(2).Checked = True
        frm.butnext.PerformClick()
        frm.butprev.PerformClick()
        Press(buttestsimques(1))
        Assert.Equal({True, False, True}, chktestsim.Select(Function(c) c.Checked))
        ' Ordered by SubQid then AnsId, the kept choices are answer 2 of sub-question 1 and
        ' answers 1 and 3 of sub-question 2.
        Assert.Equal({2, 1, 3}, Rows("SELECT AnsId FROM Testlet_ScAns WHERE QId = 3 AND AnsSel <> 0 ORDER BY SubQid, AnsId").Select(Function(r) CInt(r(0))))
        ' The test expects a score of 1 for each sub-question with these choices.
        Assert.Equal({1, 1}, Rows("SELECT score FROM Testlet_ScsubQus WHERE QId = 3 ORDER BY SubQid").Select(Function(r) CInt(r(0))))
    End Sub

    <Fact>
    Public Sub DragTextTypesStoreTheDropsAndShowTheAnswer()
        Dim frm As frmexam = Learn(1, 18)
        ShowQuestion(frm, 7)
        Dim http As Label = lbldragtype2qus.First(Function(l) l IsNot Nothing AndAlso l.Text = "HTTP")
        ' The answer label takes the dropped label's text.
        Drop(http, lbldragtype2ans(0))
        Assert.Equal("HTTP", lbldragtype2ans(0).Text)
        Raise(lbldragtype2ans(1), "OnDragLeave", EventArgs.Empty)
        ' Leaving a target label paints it LightGray.
        Assert.Equal(Drawing.Color.LightGray, lbldragtype2ans(1).BackColor)
        frm.butnext.PerformClick()
        ' Only the first target of question 7 is filled, so only its AnsSel is 1.
        Assert.Equal({1, 0, 0, 0}, Rows("SELECT AnsSel FROM DragNDrop WHERE QID = 7 ORDER BY AnsSrno").Select(Function(r) CInt(r(0))))
        ' These drops are made on question 8. Going back to 7 stores them, which the check after
        ' the following Next reads.
        Drop(lbldragtype2qus(3), lbldragtype2ans(1))
        Drop(lbldragtype2qus(0), lbldragtype2ans(0))
        frm.butprev.PerformClick()
        ' Question 7 is rebuilt from its stored drop, and showing the answer keeps HTTP where it
        ' already was.
        Assert.Equal("HTTP", lbldragtype2ans(0).Text)
        frm.butshowans.PerformClick()
        Assert.Equal("HTTP", lbldragtype2ans(0).Text)
        Assert.Equal("DNS", lbldragtype2ans(3).Text)
        frm.butnext.PerformClick()
        Assert.Equal({"Network", "Session", "", ""}, Rows("SELECT ifnull(AnsSel, '') FROM DragNDrop1 WHERE QId = 8 ORDER BY AnsInd").Select(Function(r) CStr(r(0))))
        ' Reset clears question 8's targets. Leaving it and coming back shows them empty, and show
        ' answer then fills in the correct layers.
        Answering(DialogResult.Yes, Sub() frm.butreset.PerformClick())
        frm.butnext.PerformClick()
        frm.butprev.PerformClick()
        Assert.All(lbldragtype2ans.Take(3), Sub(l) Assert.Equal("", l.Text))
        frm.butshowans.PerformClick()
        Assert.Equal({"Physical", "Data Link", "Network"}, lbldragtype2ans.Take(3).Select(Function(l) l.Text))
    End Sub

    <Fact>
    Public Sub SimulatorSavesTypedCommandsAndShowsTheAnswer()
        Dim frm As frmexam = Learn(1, 18)
        ShowQuestion(frm, 5)
        InDialog(Of frmsimulator)(Sub() frm.butsimulator.PerformClick(),
                                  Sub(sim)
                                      ' The first typed command is marked as typed, while a
                                      ' partial "show ip int" does not count for the second. The
                                      ' whole terminal text is also written to Simures/Sim_5.txt
                                      ' under App_path().
                                      sim.txtsimterminal.Text = "R1>enable" & vbCrLf & "R1#show ip int"
                                      sim.butsave.PerformClick()
                                  End Sub)
        Assert.Equal({True, False}, Rows("SELECT CmdTyped FROM Simulator_commands WHERE QId = 5 ORDER BY [Index]").Select(Function(r) CBool(r(0))))
        Assert.Contains("R1#show ip int", IO.File.ReadAllText(App_path() & "/Simures/Sim_5.txt"))
        InDialog(Of frmsimulator)(Sub() frm.butsimulator.PerformClick(),
                                  Sub(sim)
                                      ' Show answer writes the full commands into the terminal, so
                                      ' the save after it marks both as typed.
                                      sim.butshowans.PerformClick()
                                      Assert.Contains("R1#show ip interface brief", sim.txtsimterminal.Text)
                                      sim.butsave.PerformClick()
                                  End Sub)
        Assert.Equal({True, True}, Rows("SELECT CmdTyped FROM Simulator_commands WHERE QId = 5 ORDER BY [Index]").Select(Function(r) CBool(r(0))))
    End Sub

    <Fact>
    Public Sub SimletKeepsSubQuestionAnswers()
        Dim frm As frmexam = Learn(1, 18)
        ShowQuestion(frm, 4)
        InDialog(Of frmsimlet)(Sub() frm.butsimulator.PerformClick(),
                               Sub(dlg)
                                   ' The simlet dialog drives the same global rdotestsim,
                                   ' chktestsim and buttestsimques arrays as the testlet.
                                   rdotestsim(1).Checked = True
                                   Press(buttestsimques(1))
                                   chktestsim(0).Checked = True
                                   chktestsim(2).Checked = True
                                   dlg.butclose.PerformClick()
                               End Sub)
        ' Ordered by SubQid then AnsId, a chosen answer keeps its AnsId in AnsSel and an unchosen
        ' one keeps 0. That gives 2 in sub-question 1, and 1 and 3 in sub-question 2.
        Assert.Equal({0, 2, 0, 1, 0, 3}, Rows("SELECT AnsSel FROM Simlet_Ans WHERE QId = 4 ORDER BY SubQid, AnsId").Select(Function(r) CInt(r(0))))
        InDialog(Of frmsimlet)(Sub() frm.butsimulator.PerformClick(),
                               Sub(dlg)
                                   Assert.True(rdotestsim(1).Checked)
                                   Press(buttestsimques(1))
                                   chktestsim(2).Checked = False
                                   dlg.butclose.PerformClick()
                               End Sub)
        ' Unticking the third box of sub-question 2 in a second visit turns its AnsSel from 3 to
        ' 0. The test then expects that sub-question's score to be 0.
        Assert.Equal({0, 2, 0, 1, 0, 0}, Rows("SELECT AnsSel FROM Simlet_Ans WHERE QId = 4 ORDER BY SubQid, AnsId").Select(Function(r) CInt(r(0))))
        Assert.Equal({1, 0}, Rows("SELECT score FROM Simlet_SubQus WHERE QId = 4 ORDER BY SubQid").Select(Function(r) CInt(r(0))))
    End Sub

    <Fact>
    Public Sub DragImageStoresPlacedOptions()
        Dim frm As frmexam = Learn(1, 18)
        ShowQuestion(frm, 6)
        InDialog(Of frmDragandDropImage)(Sub() frm.butsimulator.PerformClick(),
                                         Sub(dlg)
                                             Dim boxes = dlg.PicboxQuestion.Controls.OfType(Of Label)().Where(Function(l) l.Visible).ToList()
                                             Dim options = dlg.panelanswer.Controls.OfType(Of Label)().Where(Function(l) l.Visible).ToList()
                                             Assert.Equal(2, boxes.Count)
                                             ' The same option can be dropped onto both boxes.
                                             ' Switch is stored as option 2 for each.
                                             Drop(options.First(Function(l) l.Text = "Switch"), boxes(0))
                                             Drop(options.First(Function(l) l.Text = "Switch"), boxes(1))
                                             dlg.cmdSave.PerformClick()
                                         End Sub)
        Assert.Equal({2, 2}, Rows("SELECT AnsSel FROM DragDropType1 WHERE QID = 6 AND AnsSrNo <= 2 ORDER BY AnsSrNo").Select(Function(r) CInt(r(0))))
        InDialog(Of frmDragandDropImage)(Sub() frm.butsimulator.PerformClick(),
                                         Sub(dlg)
                                             Assert.Equal({"Switch", "Switch"}, dlg.PicboxQuestion.Controls.OfType(Of Label)().Where(Function(l) l.Visible).Select(Function(l) l.Text))
                                             dlg.cmdShowAns.PerformClick()
                                             ' Show answer puts Router, option 1, into the first
                                             ' box, and the save stores {1, 2}.
                                             Assert.Equal({"Router", "Switch"}, dlg.PicboxQuestion.Controls.OfType(Of Label)().Where(Function(l) l.Visible).Select(Function(l) l.Text))
                                             dlg.cmdSave.PerformClick()
                                         End Sub)
        Assert.Equal({1, 2}, Rows("SELECT AnsSel FROM DragDropType1 WHERE QID = 6 AND AnsSrNo <= 2 ORDER BY AnsSrNo").Select(Function(r) CInt(r(0))))
    End Sub

    <Fact>
    Public Sub FontColourScreenAndPauseControls()
        Dim frm As frmexam = Learn(1, 18)
        Dim caption As String = frm.Text
        frm.butfont14.PerformClick()
        ' The size buttons set the global font size and the question label together.
        Assert.Equal(14, gintfontsize)
        Assert.Equal(14.0F, lblmcsaques.Font.Size)
        frm.mnuincfont.PerformClick()
        ' Choosing a size in the menu's list applies it and hides the list. Moving to the next
        ' question keeps 12.
        frm.lstsize.SelectedItem = "12"
        Assert.Equal(12.0F, lblmcsaques.Font.Size)
        Assert.False(frm.lstsize.Visible)
        frm.butnext.PerformClick()
        Assert.Equal(12.0F, lblmcsaques.Font.Size)
        frm.mnutogglescreen.PerformClick()
        ' The screen toggle switches to white on black, which later questions keep. A second
        ' toggle returns to the Snow background.
        Assert.Equal(Drawing.Color.Black, frm.panelques.BackColor)
        Assert.Equal(Drawing.Color.White, lblmcsaques.ForeColor)
        frm.butnext.PerformClick()
        Assert.Equal(Drawing.Color.White, lblmcsaques.ForeColor)
        frm.mnutogglescreen.PerformClick()
        Assert.Equal(Drawing.Color.Snow, frm.panelques.BackColor)
        frm.mnufullscreen.PerformClick()
        Assert.False(frm.MenuStrip1.Visible)
        Assert.False(frm.ControlBox)
        ' Escape leaves full screen, bringing back the menu without changing the caption.
        Raise(frm, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.True(frm.MenuStrip1.Visible)
        Assert.Equal(caption, frm.Text)
        ' The pause button stops and restarts the exam timer.
        frm.butpausetime.PerformClick()
        Assert.False(frm.tmrexamtime.Enabled)
        frm.butpausetime.PerformClick()
        Assert.True(frm.tmrexamtime.Enabled)
    End Sub

    <Fact>
    Public Sub ExamEndsOnEndExamOrWhenTimeRunsOutWithTheSimulatorOpen()
        Dim frm As frmexam = ExamMode("Exam1")
        Assert.Equal({"Do you want to end the exam?"}, Answering(DialogResult.Yes, Sub() frm.butexit.PerformClick()))
        Assert.True(frm.IsDisposed)
        Assert.NotNull(OpenForm(Of frmgrade)())
        CloseAll()
        frm = Learn(5, 1, False, 1)
        ' A one-minute learn session whose timer ticks every 1 ms runs out almost at once. This
        ' happens while the simulator is open modally, so the time-out message shows over it.
        frm.tmrexamtime.Interval = 1
        Dim msgs As List(Of String) = Nothing
        InDialog(Of frmsimulator)(Sub() frm.butsimulator.PerformClick(),
                                  Sub(sim) msgs = Answering(DialogResult.OK, Sub()
                                                                                 ' Messages are pumped until the exam form is
                                                                                 ' disposed. The test expects the simulator to close
                                                                                 ' with it and the grade form to open.
                                                                                 Do Until frm.IsDisposed
                                                                                     Application.DoEvents()
                                                                                 Loop
                                                                             End Sub))
        Assert.Equal({"Sorry! You have exceeded the given time. The exam will end now"}, msgs)
        Assert.Null(OpenForm(Of frmsimulator)())
        Assert.NotNull(OpenForm(Of frmgrade)())
        CloseAll()
        frm = Learn(1, 1, False, 61)
        frm.tmrexamtime.Enabled = False
        For i As Integer = 1 To 60
            GetType(frmexam).GetMethod("tmrexamtime_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {frm.tmrexamtime, EventArgs.Empty})
        Next
        Assert.Equal("00:59:59", frm.lbltime.Text)
    End Sub

    <Fact>
    Public Sub FetchRoutinesNumberQuestionsAndAnswersInDisplayOrder()
        ' Asking for nine questions from 2 gives QIds 2 to 10. Only QIds 2, 9 and 10 add answers
        ' to AnsIds, four each. Their AnsIds run 5 to 16 with no gaps.
        FetchQuest("Questions", 9, False, False, 2)
        Assert.Equal(Enumerable.Range(1, 9), Ids("SELECT [Index] FROM QuestIds ORDER BY [Index]"))
        Assert.Equal(Enumerable.Range(2, 9), Ids("SELECT QId FROM QuestIds ORDER BY [Index]"))
        Assert.Equal({2, 2, 2, 2, 9, 9, 9, 9, 10, 10, 10, 10}, Ids("SELECT Qid FROM AnsIds ORDER BY [Index]"))
        Assert.Equal(Enumerable.Range(5, 12), Ids("SELECT AnsId FROM AnsIds ORDER BY [Index]"))
        ' Shuffling keeps the same QIds and renumbers Index from 1. Each question's AnsIds are
        ' exactly its own Answers indexes, in whatever order.
        FetchQuest("Questions", 9, True, True, 2)
        Assert.Equal(Enumerable.Range(1, 9), Ids("SELECT [Index] FROM QuestIds ORDER BY [Index]"))
        Assert.Equal(Enumerable.Range(2, 9), Ids("SELECT QId FROM QuestIds ORDER BY QId"))
        Assert.Equal(Enumerable.Range(1, 12), Ids("SELECT [Index] FROM AnsIds ORDER BY [Index]"))
        For Each qid As Integer In {2, 9, 10}
            Assert.Equal(Ids("SELECT [Index] FROM Answers WHERE QId = " & qid), Ids("SELECT AnsId FROM AnsIds WHERE Qid = " & qid & " ORDER BY AnsId"))
        Next
        Fetchquesfor_finalexam("Questions", 9, True, False, 1)
        Assert.Equal(9, Ids("SELECT DISTINCT QId FROM QuestIds").Count)
        Rows("INSERT INTO BookMarkExam (QId) VALUES (12), (4)")
        fetch_custquest("BookMarkExam", 2, False, False)
        ' Bookmarked questions keep their stored order, 12 before 4, rather than QId order.
        Assert.Equal({12, 4}, Ids("SELECT QId FROM QuestIds ORDER BY [Index]"))
        Rows("INSERT INTO Cust_examques (Slno, Qid, CatId) VALUES (1, 5, 1), (2, 7, 2), (3, 9, 2)")
        Fetchquesfor_categoryexam("Cust_examques", 2, False, False, 2)
        ' Only the CatId 2 rows are taken, QIds 7 and 9. Of these, only QId 9 puts answers into
        ' AnsIds.
        Assert.Equal({7, 9}, Ids("SELECT QId FROM QuestIds ORDER BY [Index]"))
        Assert.Equal({9, 9, 9, 9}, Ids("SELECT Qid FROM AnsIds"))
    End Sub
End Class
