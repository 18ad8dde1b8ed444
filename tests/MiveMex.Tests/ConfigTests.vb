''' <summary>
''' Tests the exam configuration dialog from the mode screen of a single user, Ann, and what a saved
''' setting changes afterwards. Configure queues the dialog's work before clicking Next, because
''' Next shows the dialog modally and returns only when it closes. The first test enters values the
''' exams cannot run with and cancels. It then expects four refusals and the AdminConfig defaults
''' unchanged: 2 exams of 9 questions and 90 minutes. The second test saves 9 exams and checks the
''' rebuilt exam buttons and one exam's questions, timer and pause button. The third builds a learn
''' session from customised question ranges.
''' </summary>
Public Class ConfigTests
    Public Sub New()
        CloseAll()
        FreshDatabase()
    End Sub

    ''' <summary>
    ''' Entering a user name on the first screen leads to the mode screen.
    ''' </summary>
    Private Function ModeScreen() As frmmode
        Dim first As New frmsingleuser
        first.Show()
        first.txtusername.Text = "Ann"
        first.butenter.PerformClick()
        Return OpenForm(Of frmmode)()
    End Function

    ''' <summary>Opens Exam Configuration from the mode screen; conf runs on the dialog.</summary>
    Private Sub Configure(ByVal conf As Action(Of frmexamconf))
        Dim mode As frmmode = ModeScreen()
        OnOpen(Of frmexamconf)(conf)
        mode.rdoexamconf.Checked = True
        mode.butnext.PerformClick()
        ' The mode screen used here stays hidden. The tests afterwards look for the visible
        ' frmmode among Application.OpenForms.
        Assert.False(mode.Visible)
    End Sub

    <Fact>
    Public Sub ExamConfigurationRefusesWhatTheExamsCannotRunWith()
        Dim texts As New List(Of String)
        Configure(Sub(conf)
                      conf.chklearnmode.Checked = False
                      conf.chkexammode.Checked = False
                      texts.AddRange(Answering(DialogResult.OK, Sub() conf.butsave.PerformClick()))
                      conf.chkexammode.Checked = True
                      ' Zero exams is refused, then 19, which is more than the 18 questions in the
                      ' bank.
                      conf.nudexams.Value = 0
                      texts.AddRange(Answering(DialogResult.OK, Sub() conf.butsave.PerformClick()))
                      conf.nudexams.Value = 19
                      texts.AddRange(Answering(DialogResult.OK, Sub() conf.butsave.PerformClick()))
                      conf.nudexams.Value = 3
                      conf.nudtime.Value = 0
                      texts.AddRange(Answering(DialogResult.OK, Sub() conf.butsave.PerformClick()))
                      conf.butcancel.PerformClick()
                  End Sub)
        Assert.Equal({"Please select Learn Mode or Exam Mode or both", "Number of exams cannot be zero",
                      "Number of exams cannot be more than the number of questions (18)", "Please Specify the Time Properly"}, texts)
        ' The test expects the numbers back as Long and both modes still on.
        Assert.Equal(New Object() {2L, 9L, 90L, True, True}, Rows("SELECT Exams, NofQues, MaxTime, LearnMode, ExamMode FROM AdminConfig")(0))
        Assert.Single(Application.OpenForms.OfType(Of frmmode)().Where(Function(f) f.Visible))
    End Sub

    <Fact>
    Public Sub SavedConfigurationRebuildsTheModeScreenAndTheNextExam()
        Dim texts As New List(Of String)
        Dim dialog As frmexamconf = Nothing
        Configure(Sub(conf)
                      dialog = conf
                      ' Setting Text stands for typed input. Setting Value to 40 would throw,
                      ' because NumericUpDown keeps Value within its Minimum and Maximum.
                      conf.nudexams.Text = "40"
                      texts.AddRange(Answering(DialogResult.OK, Sub() conf.butsave.PerformClick()))
                      conf.nudexams.Text = "9"
                      conf.nudtime.Value = 5
                      conf.nudpass.Value = 60
                      conf.chkpause.Checked = False
                      texts.AddRange(Answering(DialogResult.OK, Sub() conf.butsave.PerformClick()))
                      If conf.Visible Then conf.Close()
                  End Sub)
        Assert.Equal({"Number of exams cannot be more than the number of questions (18)"}, texts)
        Assert.Empty(dialog.OwnedForms)
        ' 18 questions over 9 exams gives NofQues 2.
        Assert.Equal(New Object() {9L, 2L, 5L, 60L, False}, Rows("SELECT Exams, NofQues, MaxTime, PassPercent, Pausetimerdef FROM AdminConfig")(0))
        Dim mode As frmmode = Application.OpenForms.OfType(Of frmmode)().Single(Function(f) f.Visible)
        Dim exams = mode.panelselexam.Controls.OfType(Of RadioButton)().Where(Function(r) r.Text.StartsWith("Exam")).ToList()
        Assert.Equal(9, exams.Count)
        mode.rdoexammode.PerformClick()
        ' The fifth exam of two questions each covers QIds 9 and 10, because exam k takes QIds
        ' 2k−1 and 2k.
        exams(4).Checked = True
        mode.butnext.PerformClick()
        Assert.Equal(5, gintExamTime)
        Assert.Equal({9L, 10L}, Rows("SELECT QId FROM QuestIds ORDER BY QId").Select(Function(r) r(0)))
        Assert.False(OpenForm(Of frmexam)().butpausetime.Enabled)
    End Sub

    <Fact>
    Public Sub LearnSessionOnCustomisedQuestionsOnly()
        Dim mode As frmmode = ModeScreen()
        mode.butnext.PerformClick()
        Dim settings As frmsettings = OpenForm(Of frmsettings)()
        Dim texts As New List(Of String)
        OnOpen(Of frmcustomizeques)(Sub(cust)
                                        Dim grid As DataGridView = cust.datagrdcustomize
                                        grid.Rows(0).Cells(3).Value = "2"
                                        grid.Rows(0).Cells(4).Value = "9"
                                        grid.Rows(1).Cells(3).Value = "2"
                                        grid.Rows(1).Cells(4).Value = "4"
                                        texts.AddRange(Answering(DialogResult.OK, Sub() cust.butok.PerformClick()))
                                        grid.Rows(0).Cells(3).Value = "1"
                                        grid.Rows(0).Cells(4).Value = "6"
                                        cust.butok.PerformClick()
                                    End Sub)
        ' Checking this option is what opens the customise dialog queued above.
        settings.rdocustques.Checked = True
        Assert.Equal({"Sufficient questions are not available check row 1 of column 4 and 5"}.ToList(), texts)
        ' Row 1 gives question 6 of category 1, which is QId 10. Row 2 gives numbers 4 and 5 of
        ' category 2, which are QIds 9 and 11.
        Assert.Equal({"10 1 6", "9 2 4", "11 2 5"}, Rows("SELECT Qid || ' ' || CatInd || ' ' || Slno FROM Cust_Ques").Select(Function(r) CStr(r(0))))
        settings.butnext.PerformClick()
        Assert.Equal({9L, 10L, 11L}, Rows("SELECT QId FROM QuestIds ORDER BY QId").Select(Function(r) r(0)))
        Assert.True(OpenForm(Of frmexam)().Visible)
    End Sub
End Class
