''' <summary>Send feedback and Send report against the server stand-in (stubs/ReportServer); Print page on cups-pdf.</summary>
Public Class ServerTests
    Implements IDisposable

    ''' <summary>
    ''' The folder is unique to each test instance. It is given to the server for its output files
    ''' and deleted in Dispose.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "ReportServer-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly port As Integer
    Private server As Process

    Public Sub New()
        CloseAll()
        FreshDatabase()
        ' A free loopback port, and both settings pointed at it as the start command does.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        ' Binding to port 0 makes the system choose a free port. It is released again so the
        ' server process can bind it.
        probe.Start()
        port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        ' Both URLs are changed in memory before any form is opened in the test.
        MiveMex.My.MySettings.Default("FeedbackUrl") = "http://127.0.0.1:" & port & "/Feedback.php"
        MiveMex.My.MySettings.Default("ReportUrl") = "http://127.0.0.1:" & port & "/write.php"
    End Sub

    Private Sub StartServer()
        ' The server gets the port and folder as arguments. The folder is quoted because the temp
        ' path may contain spaces.
        server = Process.Start(New ProcessStartInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ReportServer.exe"), port & " """ & folder & """") With {.UseShellExecute = False})
        ' Tries up to 100 connections 100 ms apart, about 10 seconds. If none succeeds, the loop
        ' simply ends and the test fails later at its own checks.
        For i As Integer = 1 To 100
            Try
                Using c As New Net.Sockets.TcpClient("127.0.0.1", port)
                End Using
                Exit Sub
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stays Nothing for tests that never call StartServer.
        If server IsNot Nothing Then server.Kill()
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
    End Sub

    Private Function Feedback(ByVal from As String, ByVal body As String) As List(Of String)
        Dim frm As New frmsendfeedback
        frm.Show()
        frm.txtfromadd.Text = from
        frm.txtbody.Text = body
        ' Each call uses a new dialog, so one refusal does not carry over into the next.
        Return Answering(DialogResult.OK, Sub() frm.butsend.PerformClick())
    End Function

    <Fact>
    Public Sub FeedbackFromTheExamIsRefusedThenArrivesWithItsFieldsAndTheReplyIsShown()
        StartServer()
        Dim mode As New frmmode
        mode.Show()
        ' Next on the mode screen and then on settings opens the exam with default choices.
        mode.butnext.PerformClick()
        OpenForm(Of frmsettings)().butnext.PerformClick()
        Dim exam As frmexam = OpenForm(Of frmexam)()
        ' Moves to question 2, which is why the expected subject ends in ": 2".
        exam.butnext.PerformClick()
        Dim shown As New List(Of String)
        Dim dialog As frmsendfeedback = Nothing
        ' The handler sends twice. The first address has no dot after @ and is refused; the second
        ' is complete and goes through.
        OnOpen(Of frmsendfeedback)(Sub(frm)
                                       dialog = frm
                                       frm.txtfromadd.Text = "ann@mail"
                                       frm.txtbody.Text = "Answer B looks wrong"
                                       shown.AddRange(Answering(DialogResult.OK, Sub() frm.butsend.PerformClick()))
                                       frm.txtfromadd.Text = "ann@mail.example"
                                       shown.AddRange(Answering(DialogResult.OK, Sub() frm.butsend.PerformClick()))
                                   End Sub)
        ' A label has no PerformClick, so Control's protected OnClick is called through reflection
        ' to raise the label's Click event.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(exam.lblfeedback, {EventArgs.Empty})
        ' A message box still owned by the closed dialog ends the program when the runtime finalizes both.
        Assert.Empty(dialog.OwnedForms)
        exam.butnext.PerformClick()
        ' The exam name is read from the rebuilt database because it is part of the expected
        ' subject.
        Dim name As String = CStr(Rows("SELECT ExamName FROM AdminConfig")(0)(0))
        ' Two boxes appear in order: the refusal, then the reply shown after the server received
        ' the feedback.
        Assert.Equal({"Please check the email id", "Feedback from ann@mail.example to question_feedback@practice-tests.example received: SE - " & name & " : 2"}, shown)
        ' The server's file separates its fields with line feeds only.
        Dim kept As String = File.ReadAllText(Path.Combine(folder, "Feedback.txt"))
        Assert.Contains("from: ann@mail.example" & vbLf & "to: question_feedback@practice-tests.example" & vbLf &
                        "sub: SE - " & name & " : 2" & vbLf & "body: Answer B looks wrong", kept)
        ' Next still advances after the dialog closes, from question 2 to 3.
        Assert.Equal("3", exam.lblqid.Text)
    End Sub

    <Fact>
    Public Sub FeedbackRefusesEmptyFromEmptyMessageAndMalformedEmail()
        ' The server is not started, so each case must be refused before any sending.
        Assert.Equal({"From address cannot be blank"}, Feedback("", "text"))
        Assert.Equal({"Message content cannot be blank"}, Feedback("ann@mail.example", ""))
        Assert.Equal({"Please check the email id"}, Feedback("ann@mail", "text"))
    End Sub

    <Fact>
    Public Sub FeedbackWithTheServerDownSaysItCannotSend()
        ' Nothing listens on the chosen port, so sending fails.
        Assert.Equal({"Unable to send feedback,please check internet connection"}, Feedback("ann@mail.example", "text"))
    End Sub

    <Fact>
    Public Sub MultiUserReportIsWrittenAndArrives()
        StartServer()
        ' The report name is built from the user name and the Index value 4, plus "_rep". The time
        ' is stored on the 1899-12-30 base date, as time-only values are in OLE date form.
        Rows("INSERT INTO Muser_ResultsBrief ([Index], CandidateName, UserName, Email_id, ExamName, ExamNum, ExDate, ExTime, Score, PassScore, MaxScore, Percentage, Result) " &
             "VALUES (4, 'Bob', 'Bob', 'bob@mail.example', 'Exam1', 'N10', '2026-01-02 00:00:00', '1899-12-30 10:20:00', 7, 6, 9, 77, 'Pass')")
        ' Sets multi-user mode and the current user to match the row's UserName.
        gblnmuser = True
        gstrmuser = "Bob"
        Dim frm As New frmcandresults
        frm.Show()
        ' Selects the only row in the grid.
        frm.dgcandres.Rows(0).Selected = True
        Assert.Equal({"Report Bob4_rep.txt for bob@mail.example received"}, Answering(DialogResult.OK, Sub() frm.butsendrep.PerformClick()))
        ' The local copy has no extension and the received copy ends in .txt. The final assert
        ' requires the two to be identical.
        Dim written As String = File.ReadAllText(modcon.App_path() & "\Reports\Bob4_rep")
        Assert.StartsWith("Candidate Name : Bob", written)
        Assert.Contains(" Score obtained :7", written)
        Assert.Equal(written, File.ReadAllText(Path.Combine(folder, "Bob4_rep.txt")))
    End Sub

    <Fact>
    Public Sub PrintPageLeavesAPdf()
        Dim pdfs As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' Starting one second back still counts a PDF written in the same second the test began.
        Dim since As Date = Date.Now.AddSeconds(-1)
        ' Left True by an earlier test's Open Previous Exam Reports (closed without [X]); it makes Next do nothing.
        gblncandres1 = False
        Dim mode As New frmmode
        mode.Show()
        mode.rdolearnmode.Checked = True
        mode.butnext.PerformClick()
        Dim settings As frmsettings = OpenForm(Of frmsettings)()
        settings.rdoselectnoofques.Checked = True
        settings.txtstartfrom.Text = "9"
        settings.txtnoofques.Text = "1"
        settings.butnext.PerformClick()
        ' Processes pending messages so the exam form is open when OpenForm looks for it.
        Application.DoEvents()
        OpenForm(Of frmexam)().mnuprintpage.PerformClick()
        Dim printed As FileInfo = Nothing
        ' Waits up to 300 × 100 ms, about 30 seconds, for a PDF written since the test began.
        For i As Integer = 1 To 300
            If Directory.Exists(pdfs) Then printed = New DirectoryInfo(pdfs).GetFiles("*.pdf").FirstOrDefault(Function(f) f.LastWriteTime >= since)
            If printed IsNot Nothing Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.NotNull(printed)
        ' The file can appear before it is fully written. The pause gives the writer time to
        ' finish before the header is read.
        Threading.Thread.Sleep(500)
        ' Every PDF file begins with "%PDF".
        Assert.StartsWith("%PDF", File.ReadAllText(printed.FullName))
        printed.Delete()
    End Sub
End Class
