''' <summary>Help &gt; Register and Manual Activation (Registration), and frmEmail's rules.</summary>
Public Class RegistrationTests
    ''' <summary>
    ''' Each PrintForm sets this product ID on the form. It has the same shape that frmReg's ID is
    ''' checked for: four groups of four hex digits. The refusal case uses it as the order reference
    ''' to hit the "cannot be same" rule.
    ''' </summary>
    Private Const Pid As String = "ABCD-1234-EF56-7890"
    ''' <summary>
    ''' A single frmEmail that the rule tests call directly; these tests never show it.
    ''' </summary>
    Private ReadOnly mail As New Registration.frmEmail

    Public Sub New()
        ' xUnit builds a new instance for each test, so every test begins with no open forms and
        ' every Boolean field of modcon reset to False.
        CloseAll()
    End Sub

    <Theory>
    <InlineData("someone@example.com", True)>
    <InlineData("some.one_2-x@mail.example.co", True)>
    <InlineData("someoneexample.com", False)>
    <InlineData("some@one@example.com", False)>
    <InlineData("someone@example", False)>
    <InlineData("some one@example.com", False)>
    <InlineData("someone#@example.com", False)>
    <InlineData("someone@.example.com", False)>
    <InlineData("someone.@example.com", False)>
    <InlineData("someone@example..com", False)>
    <InlineData("someone@example.com.", False)>
    Public Sub EmailRule(email As String, valid As Boolean)
        ' The false cases cover dots placed wrongly: right after @, right before @, doubled, or
        ' trailing. They also cover a missing or doubled @, a domain without a dot, and a space or
        ' # in the name.
        Assert.Equal(valid, mail.IsValidEmail(email))
    End Sub

    <Theory>
    <InlineData("ORD-12345", True)>
    <InlineData("ORD 12345", False)>
    <InlineData("ORD#12345", False)>
    Public Sub OrderReferenceCharacters(order As String, valid As Boolean)
        ' Of the three separators tried, only the hyphen passes; a space or # makes ValidateString
        ' return False.
        Assert.Equal(valid, mail.ValidateString(order))
    End Sub

    <Theory>
    <InlineData("7777", 4)>
    <InlineData("7a77", 3)>
    <InlineData("abc", 0)>
    Public Sub CountCharsCountsOccurrences(s As String, count As Integer)
        ' CountChars gives how often "7" occurs. For example, "7a77" gives 3 and "abc" gives 0.
        Assert.Equal(count, mail.CountChars(s, "7"))
    End Sub

    <Fact>
    Public Sub WritefileMakesFolderAndReplacesText()
        ' The random folder name ensures the User folder does not exist yet, so the first
        ' writefile must create the whole folder chain.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName(), "User", "ProductCode.txt")
        mail.writefile(file, "first text")
        ' The second text is shorter than the first. If the file were overwritten in place,
        ' "second" over "first text" would read "secondtext", so the test shows the old text is
        ' replaced.
        mail.writefile(file, "second")
        Assert.Equal("second", IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub RegisterShowsProductIdAndManualActivationOpensItsForm()
        Dim shownId As String = Nothing
        Dim reg As New Registration.frmReg
        ' ShowDialog blocks, so the checks run from WhenShown's timer inside the modal loop. The
        ' timer reads the shown ID and clicks Manual Activation, which hides frmReg and lets
        ' ShowDialog return.
        WhenShown(GetType(Registration.frmReg), Sub(f)
                                                    shownId = Find(f, "lblPid").Text
                                                    Click(f, "cmdManual")
                                                End Sub, Sub() reg.ShowDialog())
        ' The ID must be four groups of four upper-case hex digits joined by hyphens.
        Assert.Matches("^[0-9A-F]{4}(-[0-9A-F]{4}){3}$", shownId)
        ' Single throws unless exactly one frmPrint is open on this thread.
        Dim print As Form = Here().Single(Function(f) TypeOf f Is Registration.frmPrint)
        ' The manual form takes the registration window's place: it is visible and frmReg is
        ' hidden.
        Assert.True(print.Visible And Not reg.Visible)
        Assert.Equal(shownId, Find(print, "lblPid").Text)
        DisposeAll()
    End Sub

    <Fact>
    Public Sub CloseReturnsToTheRegistrationWindow()
        ' This test never creates a frmReg. After Exit, exactly one visible form remains and it is
        ' a frmReg.
        Click(PrintForm("", ""), "cmdExit")
        Assert.Equal({"frmReg"}, Here().Where(Function(f) f.Visible).Select(Function(f) f.GetType().Name))
        DisposeAll()
    End Sub

    <Theory>
    <InlineData("", "someone@example.com", "Please enter the Order reference Number")>
    <InlineData("1234567890123456789012345678901", "someone@example.com", "Order Reference Number cannot be greater than 30 digits")>
    <InlineData(Pid, "someone@example.com", "Product id and Order Reference Number cannot be same")>
    <InlineData("ORD#12345", "someone@example.com", "Please check the Order Reference Number")>
    <InlineData("7777", "someone@example.com", "All characters in Order Reference Number cannot be same")>
    <InlineData("ORD-12345", "", "Please enter the E-mail id")>
    <InlineData("ORD-12345", "a@b.com", "E-mail id cannot be less than 8 characters")>
    <InlineData("ORD-12345", "someone.with.a.rather.long.name@mail.provider.example.example.com", "E-mail id cannot be greater than 60 characters")>
    <InlineData("ORD-12345", "someone@example", "Please check the E-mail id")>
    Public Sub PrintToFileRefuses(order As String, email As String, message As String)
        Assert.Equal({message}, PrintAnswering(PrintForm(order, email), DialogResult.OK))
        DisposeAll()
    End Sub

    <Fact>
    Public Sub PrintToFileWritesProductCodeAndOffersToOpenIt()
        ' The product code goes to a fixed path under common application data, not a temp folder.
        ' A file left by an earlier run is deleted first so the read below sees only this run's
        ' text.
        Dim file As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\QuadeRen.com\ITESetup\SK0-005(Server+)\User\ProductCode.txt"
        If IO.File.Exists(file) Then IO.File.Delete(file)
        ' Answering No declines to open the file, so only the question's text is collected.
        Dim asked = PrintAnswering(PrintForm("ORD-12345", "someone@example.com"), DialogResult.No)
        Assert.Equal({"Details written to file " & vbNewLine & file & vbNewLine & "Do you want to open file to view?"}, asked)
        ' Both the Country and Locale Language lines are expected to carry the current culture's
        ' display name.
        Dim culture As String = Globalization.CultureInfo.CurrentCulture.DisplayName
        ' Contains allows other text before and after these five lines.
        Assert.Contains("E-mail ID:someone@example.com" & vbNewLine & "Order Reference Number:ORD-12345" & vbNewLine & "Product ID:" & Pid &
                        vbNewLine & "Country: " & culture & vbNewLine & "Locale Language: " & culture, IO.File.ReadAllText(file))
        DisposeAll()
    End Sub

    ' A shown frmPrint with its product ID and the two inputs filled in.
    Private Function PrintForm(order As String, email As String) As Form
        ' The form is shown first, so its load has already run when lblPid is overwritten with
        ' Pid.
        Dim print As New Registration.frmPrint
        print.Show()
        Find(print, "lblPid").Text = Pid
        Find(print, "TextBox1").Text = order
        Find(print, "TextBox2").Text = email
        Return print
    End Function

    ' Clicks Print To File, answers each message box and returns their texts.
    Private Function PrintAnswering(print As Form, answer As DialogResult) As List(Of String)
        ' Answering returns after the click and one DoEvents, so it collects only boxes raised
        ' during that click.
        Return Answering(answer, Sub() Click(print, "cmdPrintFile"))
    End Function

    ' Runs act from a timer on each visible form of type t that this thread shows while run (modal or not) goes on.
    Private Sub WhenShown(t As Type, act As Action(Of Form), run As Action)
        ' The timer ticks every 50 ms while a form stays visible. HashSet.Add returns False for a
        ' form already seen, so act runs once per form.
        Dim done As New HashSet(Of Form)
        ' A Windows Forms Timer ticks on this thread's message loop, which ShowDialog keeps
        ' pumping, so it can act on a modal form. The Using stops the timer once run returns.
        Using tmr As New Timer With {.Interval = 50}
            AddHandler tmr.Tick, Sub()
                                     ' ToList takes a snapshot, because act may open or hide forms
                                     ' while the loop runs.
                                     For Each f In Here().Where(Function(x) t.IsInstanceOfType(x) AndAlso x.Visible AndAlso done.Add(x)).ToList()
                                         act(f)
                                     Next
                                 End Sub
            tmr.Start()
            run()
        End Using
    End Sub

    Private Function Here() As List(Of Form)
        ' Forms created on another thread are left out, because touching them from here would need
        ' Invoke.
        Return Application.OpenForms.Cast(Of Form)().Where(Function(f) Not f.InvokeRequired).ToList()
    End Function

    Private Function Find(f As Form, name As String) As Control
        ' Searches child controls at any depth. An unknown name gives an empty array, and (0) then
        ' throws.
        Return f.Controls.Find(name, True)(0)
    End Function

    Private Sub Click(f As Form, name As String)
        ' CType throws if the control is not a Button. PerformClick raises Click as a user click
        ' would.
        CType(Find(f, name), Button).PerformClick()
    End Sub

    ' Dispose, not Close: closing frmPrint would show frmReg again.
    Private Sub DisposeAll()
        ' Here returns a new list, so disposing forms inside the loop does not change the list
        ' being walked.
        For Each f In Here()
            f.Dispose()
        Next
    End Sub
End Class
