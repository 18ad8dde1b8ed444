Imports System.IO

''' <summary>Grading (frmgrade, modgrade.ques_correct), saved results and the incorrect/bookmarked question exams.</summary>
Public Class GradeTests
    ''' <summary>Exam 1 (QIds 1-9) answered rightly, one statement per question, as the answering screens write it.</summary>
    Private Shared ReadOnly RightAnswers As New Dictionary(Of Integer, String) From {
        {1, "INSERT INTO AnsSelected (QId, Answer) VALUES (1, 3)"},
        {2, "INSERT INTO AnsSelected (QId, Answer) VALUES (2, 5), (2, 7)"},
        {3, "UPDATE Testlet_ScAns SET AnsSel = AnsId WHERE QId = 3 AND CorrectAns = 1"},
        {4, "UPDATE Simlet_Ans SET AnsSel = AnsId WHERE QId = 4 AND CorrectAns = 1"},
        {5, "UPDATE Simulator_commands SET CmdTyped = 1 WHERE QId = 5"},
        {6, "UPDATE DragDropType1 SET AnsSel = Dispcoranssrno, AnsRnd = 5 - AnsSrNo WHERE QID = 6"},
        {7, "UPDATE DragNDrop SET AnsSel = AnsSrno, AnsRand = 5 - AnsSrno WHERE QID = 7"},
        {8, "UPDATE DragNDrop1 SET AnsSel = Answer WHERE QId = 8 AND Answer <> 'NA'"},
        {9, "INSERT INTO AnsSelected (QId, Answer) VALUES (9, 9)"}}

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this constructor runs before each one: it
    ''' closes leftover forms, rebuilds the database and resets the globals that an earlier test may
    ''' have set. "Ann" is the single-user name that later shows up as the candidate name and as
    ''' UserName in ResultsBrief.
    ''' </summary>
    Public Sub New()
        CloseAll()
        FreshDatabase()
        frmgrade.blnsaved = False
        gblnResOpen = False
        gblnrevbutclk = False
        gblnmuser = False
        gblncandres = False
        gblncandres1 = False
        gstrsuser = "Ann"
    End Sub

    ''' <summary>
    ''' Each question type has the correct case plus wrong variations. Example for QId 2 ("M"),
    ''' whose right answer is exactly choices 5 and 7: giving only 5 fails, and giving 5, 7 and 6
    ''' also fails, so a missing choice and an extra choice both count as wrong.
    ''' </summary>
    <Theory>
    <InlineData(1, "S", "right", True)>
    <InlineData(1, "S", "INSERT INTO AnsSelected (QId, Answer) VALUES (1, 2)", False)>
    <InlineData(1, "S", "", False)>
    <InlineData(2, "M", "right", True)>
    <InlineData(2, "M", "INSERT INTO AnsSelected (QId, Answer) VALUES (2, 5)", False)>
    <InlineData(2, "M", "INSERT INTO AnsSelected (QId, Answer) VALUES (2, 5), (2, 7), (2, 6)", False)>
    <InlineData(3, "TL", "right", True)>
    <InlineData(3, "TL", "UPDATE Testlet_ScAns SET AnsSel = AnsId WHERE QId = 3 AND CorrectAns = 1 AND NOT (SubQid = 2 AND AnsId = 3)", False)>
    <InlineData(3, "TL", "UPDATE Testlet_ScAns SET AnsSel = AnsId WHERE QId = 3 AND (CorrectAns = 1 OR SubQid = 2)", False)>
    <InlineData(4, "SML", "right", True)>
    <InlineData(4, "SML", "UPDATE Simlet_Ans SET AnsSel = AnsId WHERE QId = 4 AND SubQid = 2", False)>
    <InlineData(4, "SML", "UPDATE Simlet_Ans SET AnsSel = AnsId WHERE QId = 4 AND (CorrectAns = 1 OR SubQid = 2)", False)>
    <InlineData(5, "SIM", "right", True)>
    <InlineData(5, "SIM", "UPDATE Simulator_commands SET CmdTyped = 1 WHERE [Index] = 1", False)>
    <InlineData(6, "DT1", "right", True)>
    <InlineData(6, "DT1", "UPDATE DragDropType1 SET AnsSel = 3 - Dispcoranssrno WHERE QID = 6 AND Dispcoranssrno <> 0", False)>
    <InlineData(7, "DT2", "right", True)>
    <InlineData(7, "DT2", "UPDATE DragNDrop SET AnsSel = 5 - AnsSrno WHERE QID = 7", False)>
    <InlineData(8, "DT3", "right", True)>
    <InlineData(8, "DT3", "UPDATE DragNDrop1 SET AnsSel = Question WHERE QId = 8", False)>
    Public Sub EachTypeIsJudgedByItsOwnRule(ByVal qid As Integer, ByVal qtype As String, ByVal answer As String, ByVal expected As Boolean)
        ' An empty answer writes no rows, so an unanswered question has to grade False. "right"
        ' selects that question's statement from RightAnswers.
        If answer <> "" Then Rows(If(answer = "right", RightAnswers(qid), answer))
        ' gintqid is set to an unrelated value before grading and checked afterwards, to prove
        ' ques_correct leaves the current-question global unchanged.
        gintqid = 18
        Assert.Equal(expected, modgrade.ques_correct(qid, qtype))
        Assert.Equal(18S, gintqid)
    End Sub

    <Fact>
    Public Sub FinishingAnExamShowsItsGradeAndSavesItOnceAndAnotherRunScoresAgain()
        Dim exam As frmexam = StartExam("Exam1")
        Dim answered = {1, 2, 3, 9}.Where(Function(q) q <> gintqid).ToList()   ' the question on screen is saved from its controls
        ' Answers are written straight to the tables for every question except the one on screen.
        answered.ForEach(Sub(q) Rows(RightAnswers(q)))
        ' Answering Yes to the close prompt ends the exam, which is what opens the grade form.
        Answering(DialogResult.Yes, Sub() exam.Close())
        Dim grade As frmgrade = OpenForm(Of frmgrade)()
        ' With 9 questions and a pass score of 7, the percentage uses integer division. For
        ' example, 4 answered gives 400 \ 9 = 44, shown as "44 %"; 3 answered gives "33 %". Either
        ' count is below 7, so the result is "Fail".
        Assert.Equal({"Ann", "9", "7", CStr(answered.Count), answered.Count * 100 \ 9 & " %", "Fail"},
                     {grade.lblcandname.Text, grade.lblmaxscore.Text, grade.lblpassscore.Text, grade.lblscore.Text, grade.lblpercentage.Text, grade.lblresult.Text})
        ' Every question not answered rightly is flagged Incorrect in QuestIds. The next assert
        ' checks that the same set was copied into incorrectquesexam.
        Dim wrong = Rows("SELECT QId FROM QuestIds WHERE Incorrect = 1 ORDER BY QId").Select(Function(r) r(0)).ToList()
        Assert.Equal(9 - answered.Count, wrong.Count)
        Assert.Equal(wrong, Rows("SELECT QId FROM incorrectquesexam ORDER BY QId").Select(Function(r) r(0)))
        ' The fields are joined with || so that one string comparison checks the whole saved row.
        ' FileName comes back separately so the results file can be looked up on disk.
        Dim saved = Rows("SELECT UserName || '|' || CandidateName || '|' || Score || '|' || MaxScore, FileName FROM ResultsBrief")
        Assert.Equal("Ann|Ann|" & answered.Count & "|9", saved(0)(0))
        Assert.True(File.Exists(App_path() & "\results\" & saved(0)(1)))
        ' Opened again for the same exam (back from its review): shown, not saved again.
        grade.Dispose()
        ShowGrade()
        Assert.Single(Rows("SELECT * FROM ResultsBrief"))

        ' Going back to the mode screen and starting the same exam again, with no answers written,
        ' has to produce a second, separate save.
        OpenForm(Of frmgrade)().butmode.PerformClick()
        exam = StartExam("Exam1")
        Answering(DialogResult.Yes, Sub() exam.Close())
        Assert.Equal("0", OpenForm(Of frmgrade)().lblscore.Text)
        ' Ordered by [Index], the first row is the earlier run's score and the second is 0. Values
        ' are converted to Long so both sides of the comparison have the same type.
        Assert.Equal({CLng(answered.Count), 0L}, Rows("SELECT Score FROM ResultsBrief ORDER BY [Index]").Select(Function(r) CLng(r(0))))
    End Sub

    <Fact>
    Public Sub TheResultsFileReadsBackIntoTheSameAnswers()
        ' All nine questions are answered rightly, so the saved file covers every answer table.
        PrepareExam1(True, RightAnswers.Keys.ToArray())
        Rows("INSERT INTO User_Notes (QId, notesfor_ques) VALUES (2, 'check: ports' || char(10) || 'again')")
        ' One query collects the answer state of every question type as tagged, sorted rows. A
        ' single before/after comparison then covers all the tables.
        Dim answers As String = "SELECT 'S', QId, Answer FROM AnsSelected UNION ALL SELECT 'I', Qid, AnsId FROM AnsIds UNION ALL " &
            "SELECT 'T', SubQid, AnsId || '-' || AnsSel FROM Testlet_ScAns UNION ALL SELECT 'L', SubQid, AnsId || '-' || AnsSel FROM Simlet_Ans UNION ALL " &
            "SELECT 'C', [Index], CmdTyped FROM Simulator_commands UNION ALL SELECT 'D2', AnsSrno, AnsSel || '-' || AnsRand FROM DragNDrop WHERE QID = 7 UNION ALL " &
            "SELECT 'D1', AnsSrNo, AnsSel || '-' || AnsRnd FROM DragDropType1 WHERE QID = 6 UNION ALL SELECT 'D3', AnsInd, AnsSel FROM DragNDrop1 WHERE QId = 8 ORDER BY 1, 2, 3"
        Dim before = Rows(answers).Select(Function(r) String.Join("|", r)).ToList()
        ' Saving the result and leaving is what writes the results file read back below.
        ShowGrade().butmode.PerformClick()
        ' Answers are wiped from two tables, so matching the snapshot afterwards can only happen
        ' if opening the saved result restores them from the file.
        Rows("DELETE FROM AnsSelected")
        Rows("UPDATE DragNDrop SET AnsSel = 0, AnsRand = 0")

        Dim grade As frmgrade = DoubleClick(ViewSavedResult(0))
        Assert.True(gblnResOpen)
        Assert.Equal("9", grade.lblscore.Text)
        Assert.Equal(before, Rows(answers).Select(Function(r) String.Join("|", r)).ToList())
        Assert.Equal("check  ports again", Rows("SELECT notesfor_ques FROM User_Notes WHERE QId = 2")(0)(0))
        ' Opening a saved result must not add another ResultsBrief row.
        Assert.Single(Rows("SELECT * FROM ResultsBrief"))
    End Sub

    <Fact>
    Public Sub PreviousReportsListThisUsersResultsAndReopenAResultWhoseReviewShowsItsOwnAnswers()
        ' Ann gets two saved results, scores 2 and then 1. PrepareExam1 clears AnsSelected first,
        ' so the second run does not carry over the first one's answers.
        PrepareExam1(True, 1, 2)
        ShowGrade().butmode.PerformClick()
        PrepareExam1(True, 3)
        ShowGrade().butmode.PerformClick()
        ' This row belongs to another user. ViewSavedResult asserts that the report list holds
        ' only Ann's rows, so Bob's must not appear.
        Rows("INSERT INTO ResultsBrief (CandidateName, UserName, Score, FileName) VALUES ('Bob', 'Bob', 9, 'bob.txt')")
        Dim saved As frmsavedres = ViewSavedResult(0)

        Dim grade As frmgrade = DoubleClick(saved)
        ' Row 0 is the first save, so its score is 2, not the later 1.
        Assert.Equal({"2", "Ann"}, {grade.lblscore.Text, grade.lblcandname.Text})
        grade.butreview.PerformClick()
        Dim exam As frmexam = OpenForm(Of frmexam)()
        ' The review follows the reopened result, in which question 1 was answered rightly, rather
        ' than the latest exam's answers.
        Assert.Equal("1", exam.lblqid.Text)
        Assert.Contains("Correctly answered", exam.lblansstatus.Text)
        exam.Close()
        ' Leaving the grade form clears gblnResOpen and returns to exactly one mode screen.
        OpenForm(Of frmgrade)().butmode.PerformClick()
        Assert.False(gblnResOpen)
        Assert.Single(Application.OpenForms.OfType(Of frmmode)())
    End Sub

    <Fact>
    Public Sub AMultiUsersResultIsSavedWithEmailAndExamCodeAndReopensForThatUser()
        ' With gblnmuser set, results go to Muser_ResultsBrief under gstrmuser, along with
        ' gstremailid and the exam code that PrepareExam1 sets.
        gblnmuser = True
        gstrmuser = "amy"
        gstremailid = "amy@example.com"
        PrepareExam1(True, 1)
        ShowGrade().butmode.PerformClick()
        Assert.Equal("amy|amy|amy@example.com|NF-101|1", Rows("SELECT CandidateName || '|' || UserName || '|' || Email_id || '|' || ExamNum || '|' || Score FROM Muser_ResultsBrief")(0)(0))
        Assert.Empty(Rows("SELECT * FROM ResultsBrief"))
        Assert.Equal({"1", "amy"}, {DoubleClick(ViewSavedResult(0)).lblscore.Text, OpenForm(Of frmgrade)().lblcandname.Text})
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSavedResultAndItsFile()
        PrepareExam1(True, 1)
        ShowGrade().butmode.PerformClick()
        Dim file As String = App_path() & "\results\" & Rows("SELECT FileName FROM ResultsBrief")(0)(0)
        Dim saved As frmsavedres = ViewSavedResult(0)
        ' The row is selected and made current, as a user would do, before Delete is pressed.
        saved.dgsavedres.Rows(0).Selected = True
        saved.dgsavedres.CurrentCell = saved.dgsavedres.Rows(0).Cells(0)
        Assert.Equal({"Do you want to delete a row"}, Answering(DialogResult.Yes, Sub() saved.butdelete.PerformClick()))
        Assert.Empty(Rows("SELECT * FROM ResultsBrief"))
        Assert.False(IO.File.Exists(file))
    End Sub

    <Fact>
    Public Sub ReviewShowsTheIncorrectQuestionsAndSaysSoWhenThereIsNone()
        ' Questions 1-3 are right, so the review of incorrect questions starts at question 4.
        PrepareExam1(True, 1, 2, 3)
        ShowGrade().butreview.PerformClick()
        Assert.True(gblnrevbutclk)
        Assert.Equal("4", OpenForm(Of frmexam)().lblqid.Text)
        OpenForm(Of frmexam)().Close()
        CloseAll()

        ' Only the first question is left, and it was answered rightly. That leaves no incorrect
        ' questions, so Review shows a message, gblnrevbutclk stays False and the grade form stays
        ' open.
        Rows("DELETE FROM QuestIds WHERE [Index] > 1")
        Dim grade As frmgrade = ShowGrade()
        Assert.Equal("Pass", grade.lblresult.Text)
        Assert.Equal({"Incorrect answered questions are not available"}, Answering(DialogResult.OK, Sub() grade.butreview.PerformClick()))
        Assert.False(gblnrevbutclk)
        Assert.Equal("1", OpenForm(Of frmgrade)().lblscore.Text)
    End Sub

    <Fact>
    Public Sub ReviewOfASimletKeepsTheShownAnswersOutOfTheSavedOnes()
        PrepareExam1(True, 1, 2, 3)
        ShowGrade().butreview.PerformClick()
        Dim exam As frmexam = OpenForm(Of frmexam)()
        Assert.Equal("4", exam.lblqid.Text)
        ' Registered before the click, so the modal simlet dialog is closed as soon as it opens
        ' instead of blocking the test.
        OnOpen(Of frmsimlet)(Sub(dlg) dlg.butclose.PerformClick())
        exam.butsimulator.PerformClick()
        ' The review shows the correct answers, but none of them may end up stored as selections
        ' for QId 4.
        Assert.Empty(Rows("SELECT * FROM Simlet_Ans WHERE QId = 4 AND AnsSel <> 0"))
    End Sub

    <Fact>
    Public Sub IncorrectAndBookmarkedExamsInExamModeHoldThoseQuestionsAndClearEmptiesThem()
        ' Questions 7-9 are left wrong. The exam-mode save fills incorrectquesexam with them, and
        ' BookMarkExam receives 2 and 5.
        PrepareExam1(True, 1, 2, 3, 4, 5, 6)
        ShowGrade().butmode.PerformClick()
        Rows("INSERT INTO BookMarkExam (QId) VALUES (2), (5)")
        StartExam("Incorrect Questions only")
        Assert.Equal({7L, 8L, 9L}, QuestIds())
        CloseAll()
        StartExam("Bookmarked Questions only")
        Assert.Equal({2L, 5L}, QuestIds())
        CloseAll()

        Dim mode As New frmmode
        mode.Show()
        mode.rdoexammode.PerformClick()
        ' These clear controls respond to a mouse-down, not a click, so the protected OnMouseDown
        ' is invoked through reflection with a left button at (5, 5). Answering Yes confirms each
        ' clear.
        For Each name As String In {"butclearbookmark", "butclearincorques"}
            Dim clear As Control = mode.panelselexam.Controls(name)
            Answering(DialogResult.Yes, Sub() GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(clear, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)}))
        Next
        Assert.Empty(Rows("SELECT * FROM BookMarkExam"))
        Assert.Empty(Rows("SELECT * FROM incorrectquesexam"))
    End Sub

    <Fact>
    Public Sub LearnModeFillsIncorrectQuestionsWithoutSavingAndItsExamsAndClearButtonsUseThem()
        ' Learn mode: grading saves no result and fills incorrectques (not incorrectquesexam) with
        ' questions 8 and 9.
        PrepareExam1(False, 1, 2, 3, 4, 5, 6, 7)
        ShowGrade()
        Assert.Empty(Rows("SELECT * FROM ResultsBrief"))
        Assert.Equal({8L, 9L}, Rows("SELECT QId FROM incorrectques ORDER BY QId").Select(Function(r) CLng(r(0))))
        Rows("INSERT INTO BookMarkExam (QId) VALUES (3)")
        CloseAll()

        Dim settings As frmsettings
        For Each choice As String In {"incorrect", "bookmark"}
            settings = New frmsettings
            settings.Show()
            ' Each radio choice on the settings screen starts an exam built from that table.
            If choice = "incorrect" Then settings.rdoincorrectques.Checked = True Else settings.rdobookmarkques.Checked = True
            settings.butnext.PerformClick()
            Assert.Equal(If(choice = "incorrect", {8L, 9L}, {3L}), QuestIds())
            CloseAll()
        Next
        settings = New frmsettings
        settings.Show()
        Answering(DialogResult.Yes, Sub() settings.butclearincorrectques.PerformClick())
        Answering(DialogResult.Yes, Sub() settings.butclearbookmark.PerformClick())
        Assert.Empty(Rows("SELECT * FROM incorrectques"))
        Assert.Empty(Rows("SELECT * FROM BookMarkExam"))
    End Sub

    ''' <summary>Exam mode's choice on the mode screen, started as a person would; the exam screen it opens.</summary>
    Private Function StartExam(ByVal choice As String) As frmexam
        ' An open mode form is reused so the test never ends up with two of them.
        Dim mode As frmmode = If(OpenForm(Of frmmode)(), New frmmode)
        mode.Show()
        mode.rdoexammode.PerformClick()
        ' The exam choice is found by its visible text. First throws if no radio has that text.
        mode.panelselexam.Controls.OfType(Of RadioButton)().First(Function(r) r.Text = choice).Checked = True
        mode.butnext.PerformClick()
        Return OpenForm(Of frmexam)()
    End Function

    ''' <summary>Exam 1 as frmmode (exam mode) or frmsettings (learn mode) sets it up, the given questions answered rightly.</summary>
    Private Sub PrepareExam1(ByVal blnexammode As Boolean, ByVal ParamArray rightqids() As Integer)
        ' These are the globals that the mode screen or the settings screen set before an exam
        ' starts.
        gblnExamMode = blnexammode
        gstrExamName = "Sim-Ex™ Practice Exams for Networking Fundamentals"
        gstrexamcode = "NF-101"
        gintExamTime = 90
        gstrExamDate = Date.Now.ToString("d MMM yyyy")
        gstrExamTime = Date.Now.ToString("hh:mm:ss")
        ' Earlier answers are cleared so that repeated calls within one test do not mix their
        ' answers.
        Rows("DELETE FROM AnsSelected")
        FetchQuest("Questions", 9, False, False, 1)
        For Each qid As Integer In rightqids
            Rows(RightAnswers(qid))
        Next
    End Sub

    ''' <summary>
    ''' A new grade form is created on every call, so its load and save logic runs again each time.
    ''' </summary>
    Private Function ShowGrade() As frmgrade
        Dim grade As New frmgrade
        grade.Show()
        Return grade
    End Function

    Private Function QuestIds() As IEnumerable(Of Long)
        Return Rows("SELECT QId FROM QuestIds ORDER BY QId").Select(Function(r) CLng(r(0)))
    End Function

    ''' <summary>Previous reports on the mode screen, this user's saved result n viewed; the frmsavedres it opens.</summary>
    Private Function ViewSavedResult(ByVal n As Integer) As frmsavedres
        Dim mode As frmmode = If(OpenForm(Of frmmode)(), New frmmode)
        mode.Show()
        mode.rdoprevreport.Checked = True
        mode.butnext.PerformClick()
        Dim reports As frmcandresults = OpenForm(Of frmcandresults)()
        ' The grid has to list exactly this user's results, in table order, taken from the table
        ' that matches gblnmuser.
        Assert.Equal(Rows("SELECT [Index] FROM " & If(gblnmuser, "Muser_ResultsBrief", "ResultsBrief") & " WHERE UserName = ?", If(gblnmuser, gstrmuser, gstrsuser)).Select(Function(r) CInt(r(0))),
                     reports.dgcandres.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells(0).Value)))
        ' The current cell picks row n before View is pressed.
        reports.dgcandres.CurrentCell = reports.dgcandres.Rows(n).Cells(1)
        reports.butview.PerformClick()
        Return OpenForm(Of frmsavedres)()
    End Function

    ''' <summary>A double-click on the saved result's row; the grade it opens.</summary>
    Private Function DoubleClick(ByVal saved As frmsavedres) As frmgrade
        saved.dgsavedres.CurrentCell = saved.dgsavedres.Rows(0).Cells(0)
        ' OnCellDoubleClick is protected, so it is invoked through reflection to raise the
        ' double-click on row 0, column 0.
        GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(saved.dgsavedres, {New DataGridViewCellEventArgs(0, 0)})
        Return OpenForm(Of frmgrade)()
    End Function
End Class
