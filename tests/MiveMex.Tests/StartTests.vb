''' <summary>
''' Checks both ways out of frmsingleuser. A typed name opens frmmode with the single-user globals
''' set and an exam list matching AdminConfig. The multi-user button sets gblnmuser and opens the
''' login with its account buttons enabled. Each test starts from closed forms and a rebuilt
''' database.
''' </summary>
Public Class StartTests
    Public Sub New()
        CloseAll()
        FreshDatabase()
    End Sub

    <Fact>
    Public Sub SingleUserLoginRefusesEmptyNameThenOpensModeScreen()
        Dim frm As New frmsingleuser
        frm.Show()
        ' With an empty name, the enter button shows exactly one message box.
        Assert.Equal({"Please enter your name"}, Answering(DialogResult.OK, Sub() frm.butenter.PerformClick()))
        frm.txtusername.Text = "Ann"
        frm.butenter.PerformClick()
        ' DoEvents lets frmmode open before OpenForm looks for it.
        Application.DoEvents()
        Dim mode As frmmode = OpenForm(Of frmmode)()
        Assert.False(gblnmuser)
        Assert.Equal("Ann", gstrsuser)
        Assert.StartsWith("Sim-Ex™ Practice Exams for ", mode.grpmode.Text)
        Dim config As Object() = Rows("SELECT ExamName, Exams FROM AdminConfig")(0)
        Assert.EndsWith(CStr(config(0)), mode.grpmode.Text)
        ' If Exams were 3, the expected list would be Exam1 to Exam3 plus "Final Exam". Take keeps
        ' any later radio buttons out of the comparison.
        Dim expected As List(Of String) = Enumerable.Range(1, CInt(config(1))).Select(Function(i) "Exam" & i).ToList()
        expected.Add("Final Exam")
        Dim shown = mode.panelselexam.Controls.OfType(Of RadioButton)().Select(Function(r) r.Text).Take(expected.Count)
        Assert.Equal(expected, shown)
    End Sub

    <Fact>
    Public Sub MultiUserChoiceOpensTheLoginWithAccountButtons()
        Dim frm As New frmsingleuser
        frm.Show()
        frm.butmultiuser.PerformClick()
        Dim login As frmmultiuserlogin = OpenForm(Of frmmultiuserlogin)()
        Assert.True(gblnmuser)
        Assert.True(login.butcruseract.Enabled)
        Assert.True(login.butedituseract.Enabled)
    End Sub
End Class
