''' <summary>The exam's helper windows: review list, notes, exhibits, flash cards, About.</summary>
Public Class HelperWindowTests
    ''' <summary>
    ''' Runs before each test, so every test starts with no open forms and a fresh database.
    ''' </summary>
    Public Sub New()
        CloseAll()
        FreshDatabase()
    End Sub

    ''' <summary>Learn mode with every question in order (frmsettings' defaults).</summary>
    Private Function StartExam() As frmexam
        ' Pressing Next with no choice made goes through the mode screen and then the settings
        ' screen using their defaults.
        Dim mode As New frmmode
        mode.Show()
        mode.butnext.PerformClick()
        OpenForm(Of frmsettings)().butnext.PerformClick()
        ' Pending window messages are processed so the exam form finishes loading before it is
        ' returned.
        Application.DoEvents()
        Return OpenForm(Of frmexam)()
    End Function

    ''' <summary>Runs action; once a form of type T shows (modal ones too), runs inside on it.</summary>
    Private Sub WithDialog(Of T As Form)(ByVal action As Action, ByVal inside As Action(Of T))
        ' The handler is registered before the action runs, because a modal dialog would block the
        ' action until it closes.
        OnOpen(inside)
        action()
    End Sub

    <Fact>
    Public Sub ReviewListShowsAttemptedAndBookmarkedAndJumpsToTheChosenQuestion()
        Dim exam As frmexam = StartExam()
        ' Question 1 is answered and bookmarked, so its review row reads "1 Yes Yes" while
        ' question 2 reads "2 No No".
        rdomcsa(0).Checked = True
        exam.chkbookmarkques.Checked = True
        Dim listed As New List(Of String)
        WithDialog(Of frmreview)(Sub() exam.butreview.PerformClick(),
                                 Sub(frm)
                                     For Each r As DataGridViewRow In frm.datagrdreview.Rows
                                         listed.Add(r.Cells(0).Value & " " & r.Cells(1).Value & " " & r.Cells(2).Value)
                                     Next
                                     ' Clicking column 0 of grid row 4 (the fifth row) has to jump
                                     ' to the question at Index 5, making mintCurQuesInd 5.
                                     GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                                         .Invoke(frm.datagrdreview, {New DataGridViewCellEventArgs(0, 4)})
                                 End Sub)
        ' One review row per question, 18 in all.
        Assert.Equal(18, listed.Count)
        Assert.Equal("1 Yes Yes", listed(0))
        Assert.Equal("2 No No", listed(1))
        Assert.Equal(CStr(Rows("SELECT QId FROM QuestIds WHERE [Index] = 5")(0)(0)), exam.lblqid.Text)
        Assert.Equal(5, exam.mintCurQuesInd)
        Assert.StartsWith("5 of ", exam.lblqidslno.Text)
    End Sub

    <Fact>
    Public Sub BookmarkedOnlySaysWhenThereAreNoneAndOtherwiseShowsTheBookmarkedQuestion()
        Dim exam As frmexam = StartExam()
        ' The same action runs twice: once before any bookmark exists and once after one is
        ' stored.
        Dim clickbookmarked = Sub() WithDialog(Of frmreview)(Sub() exam.butreview.PerformClick(), Sub(frm) frm.butbookmark.PerformClick())
        Assert.Equal({"Bookmarked questions are not available"}, Answering(DialogResult.OK, clickbookmarked))
        Assert.False(gblnrevbookmarkques)
        ' Moving off question 2 after checking its bookmark is what stores it. With one bookmark
        ' the position reads "1 of 1".
        exam.butnext.PerformClick()
        exam.chkbookmarkques.Checked = True
        exam.butnext.PerformClick()
        Assert.Empty(Answering(DialogResult.OK, clickbookmarked))
        Assert.True(gblnrevbookmarkques)
        Assert.Equal(CStr(Rows("SELECT QId FROM QuestIds WHERE [Index] = 2")(0)(0)), exam.lblqid.Text)
        Assert.Equal("1 of 1", exam.lblqidslno.Text)
    End Sub

    <Fact>
    Public Sub UnansweredOnlyStartsAtTheFirstUnansweredQuestionWithItsOwnBookmarkAndNote()
        Dim exam As frmexam = StartExam()
        ' Only question 1 is answered, so 17 of the 18 questions remain for "unanswered only",
        ' starting at the second question.
        rdomcsa(0).Checked = True
        exam.butnext.PerformClick()
        Dim second As String = exam.lblqid.Text
        WithDialog(Of frmnotes)(Sub() exam.butnotes.PerformClick(),
                                Sub(frm)
                                    frm.txtnotes.Text = "unsure"
                                    frm.butsave.PerformClick()
                                End Sub)
        exam.butprev.PerformClick()
        Dim first As String = exam.lblqid.Text
        exam.chkbookmarkques.Checked = True
        WithDialog(Of frmreview)(Sub() exam.butreview.PerformClick(), Sub(frm) frm.butunans.PerformClick())
        Assert.True(gblnrevunans)
        Assert.Equal(CStr(Rows("SELECT QId FROM QuestIds WHERE [Index] = 2")(0)(0)), exam.lblqid.Text)
        Assert.Equal(second, exam.lblqid.Text)
        Assert.Equal("1 of 17", exam.lblqidslno.Text)
        ' The bookmark checkbox and the note icon follow the shown second question (unbookmarked,
        ' with a note), not the first one.
        Assert.False(exam.chkbookmarkques.Checked)
        Assert.NotNull(exam.butnotes.Image)
        exam.butnext.PerformClick()
        ' After moving on, only the first question's bookmark is stored.
        Assert.Equal({first}, Rows("SELECT QId FROM BookMarkExam").Select(Function(r) CStr(r(0))))
    End Sub

    <Fact>
    Public Sub NoteIsKeptAndShownAgainAfterMovingAway()
        Dim exam As frmexam = StartExam()
        WithDialog(Of frmnotes)(Sub() exam.butnotes.PerformClick(),
                                Sub(frm)
                                    frm.txtnotes.Text = "check the exhibit"
                                    frm.butsave.PerformClick()
                                End Sub)
        Assert.NotNull(exam.butnotes.Image)
        exam.butnext.PerformClick()
        Assert.Null(exam.butnotes.Image)
        exam.butprev.PerformClick()
        Assert.NotNull(exam.butnotes.Image)
        Dim shown As String = ""
        WithDialog(Of frmnotes)(Sub() exam.butnotes.PerformClick(),
                                Sub(frm)
                                    shown = frm.txtnotes.Text
                                    frm.butcancel.PerformClick()
                                End Sub)
        Assert.Equal("check the exhibit", shown)
        ' Reopening the note and cancelling must not add a second row for the question.
        Assert.Equal(1, Rows("SELECT * FROM User_Notes WHERE QId = ?", gintqid).Count)
    End Sub

    <Fact>
    Public Sub NotesAreReadOnlyInReviewMode()
        gintqid = 1
        ' The review flag is read when the form loads, so it is reset right after Show to keep
        ' other tests unaffected.
        gblnrevbutclk = True
        Dim frm As New frmnotes
        frm.Show()
        gblnrevbutclk = False
        Assert.True(frm.txtnotes.ReadOnly)
        Assert.False(frm.butsave.Visible)
    End Sub

    <Fact>
    Public Sub ExhibitOpensFromEachSimulationDialog()
        Dim images As New List(Of System.Drawing.Image)
        ' Each simulation dialog is shown for the question in gintqid, its exhibit button is
        ' pressed, and the exhibit image is recorded before every form is closed.
        Dim opens = Sub(dialog As Form, button As Button)
                        dialog.Show()
                        button.PerformClick()
                        images.Add(OpenForm(Of frmexhibit)().picexhibit.Image)
                        CloseAll()
                    End Sub
        gintqid = 5
        Dim simulator As New frmsimulator
        opens(simulator, simulator.butexhibit)
        gintqid = 4
        Dim simlet As New frmsimlet
        opens(simlet, simlet.butsimuexhibit)
        gintqid = 6
        Dim dragdrop As New frmDragandDropImage
        opens(dragdrop, dragdrop.butexhibit)
        ' All three dialogs must have produced an exhibit image.
        Assert.Equal(3, images.Where(Function(i) i IsNot Nothing).Count())
    End Sub

    <Fact>
    Public Sub ExhibitWithoutAPathShowsTheQuestionsExhibit()
        gintqid = 1
        Dim frm As New frmexhibit
        frm.Show()
        ' With no path given, the form loads question 1's exhibit from the test database, which is
        ' expected to be 300 by 150.
        Assert.Equal(New System.Drawing.Size(300, 150), frm.picexhibit.Image.Size)
    End Sub

    <Fact>
    Public Sub FlashCardShowsTheExplanationFromExamSimletAndDragDrop()
        Dim exam As frmexam = StartExam()
        Dim texts As New List(Of String)
        ' Records the explanation, then closes the flash card so the next source can open one.
        Dim read = Sub(frm As frmsimletflashcard)
                       texts.Add(frm.txtexpln.Text)
                       frm.butclose.PerformClick()
                   End Sub
        WithDialog(Of frmsimletflashcard)(Sub() exam.butflashcard.PerformClick(), read)
        gintqid = 4
        Dim simlet As New frmsimlet
        simlet.Show()
        simlet.butexpln.PerformClick()
        ' The simlet's flash card is read straight after the click, without an OnOpen handler.
        read(OpenForm(Of frmsimletflashcard)())
        gintqid = 6
        Dim dragdrop As New frmDragandDropImage
        dragdrop.Show()
        WithDialog(Of frmsimletflashcard)(Sub() dragdrop.butexpln.PerformClick(), read)
        ' Sorted by QId, the expected texts follow the order in which they were collected: exam
        ' question 1, then simlet 4, then drag-and-drop 6.
        Assert.Equal(Rows("SELECT Expln FROM Questions WHERE QId IN (1, 4, 6) ORDER BY QId").Select(Function(r) CStr(r(0))), texts)
    End Sub

    <Fact>
    Public Sub AboutShowsTheProductTitleAndVersion()
        Dim mode As New frmmode
        mode.Show()
        Dim title As String = "", version As String = ""
        WithDialog(Of frmabout)(Sub() mode.mnuabt.PerformClick(),
                                Sub(frm)
                                    title = frm.lbltitle.Text
                                    version = frm.lblversion.Text
                                    frm.butok.PerformClick()
                                End Sub)
        ' The title combines a fixed prefix with ExamName from AdminConfig, and the version comes
        ' from frmabout's own assembly.
        Assert.Equal("Sim-Ex™ Practice Exams for " & CStr(Rows("SELECT ExamName FROM AdminConfig")(0)(0)), title)
        Assert.Equal("Version " & GetType(frmabout).Assembly.GetName().Version.ToString(), version)
    End Sub
End Class
