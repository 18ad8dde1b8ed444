''' <summary>Drives a modal dialog: once a visible form of type T is open, act runs on it (from a timer, as a person would).</summary>
Friend Module Dialogs
    ''' <summary>The timers still waiting for their dialog; CloseAll stops them so none acts in a later test.</summary>
    Friend ReadOnly Waiting As New List(Of Timer)

    ''' <summary>
    ''' Polls every 50 ms until OpenForm finds a visible T, then runs act on it once. Register it
    ''' before the click that opens the dialog, because that click shows T modally and does not
    ''' return until T closes.
    ''' </summary>
    Friend Sub OnOpen(Of T As Form)(ByVal act As Action(Of T))
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim frm As T = OpenForm(Of T)()
                                 If frm Is Nothing OrElse Not frm.Visible Then Exit Sub
                                 ' The timer is stopped and disposed before act runs. act usually
                                 ' clicks buttons that open modal message boxes, and in that
                                 ' nested message loop this timer would tick again and run act a
                                 ' second time on the same dialog.
                                 tmr.Stop()
                                 tmr.Dispose()
                                 act(frm)
                             End Sub
        ' Disposed timers stay in the list. CloseAll only needs to stop the ones still polling.
        Waiting.Add(tmr)
        tmr.Start()
    End Sub

    ''' <summary>The multi-user login as the first screen opens it.</summary>
    Friend Function MultiUserLogin() As frmmultiuserlogin
        ' Takes the same path a person does: the single-user screen, then its multi-user button.
        ' The result is whatever OpenForm finds afterwards.
        Dim first As New frmsingleuser
        first.Show()
        first.butmultiuser.PerformClick()
        Return OpenForm(Of frmmultiuserlogin)()
    End Function

    ''' <summary>anna (pw1) logs in at the multi-user login; her mode screen.</summary>
    Friend Function AnnaLogsIn() As frmmode
        ' Works only after an account anna with password pw1 exists, for example after AddUser(1,
        ' "anna", "pw1").
        Dim login As frmmultiuserlogin = MultiUserLogin()
        login.cbousername.Text = "anna"
        login.txtpasswd.Text = "pw1"
        login.butenter.PerformClick()
        Return OpenForm(Of frmmode)()
    End Function

    Friend Sub AddUser(ByVal candid As Integer, ByVal name As String, ByVal passwd As String)
        Rows("INSERT INTO multiuser_login (candid, candname, emailid, passwd) VALUES (?, ?, ?, ?)", candid, name, name & "@mail.com", hash_passwd(passwd))
    End Sub

    ''' <summary>Each account's name and whether the password it keeps (never in plain text) is the given one.</summary>
    Friend Function Accounts(ByVal ParamArray passwds() As String) As IEnumerable(Of String)
        ' Rows come in candid order and are paired by position with passwds, so there must be at
        ' least as many passwords as accounts. VB's And evaluates both sides, and a Boolean joined
        ' to a string reads "True" or "False". For example, anna stored as hash_passwd("pw1")
        ' gives "anna True", while a plain "pw1" in the table gives "anna False".
        Return Rows("SELECT candname, passwd FROM multiuser_login ORDER BY candid").Select(Function(r, i) CStr(r(0)) & " " & (CStr(r(1)) <> passwds(i) And check_passwdhash(passwds(i), CStr(r(1)))))
    End Function
End Module

Public Class AccountTests
    Public Sub New()
        ' xUnit makes a new instance for each test, so every test starts with no forms open and a
        ' fresh database.
        CloseAll()
        FreshDatabase()
    End Sub

    <Fact>
    Public Sub AdminLoginRefusesWrongPasswordThenCreatesTwoAccounts()
        ' Both dialog handlers are queued before the click at the end, because that click blocks
        ' while the admin login is modal. Once the admin password is accepted, the account dialog
        ' opens in turn.
        Dim login As frmmultiuserlogin = MultiUserLogin()
        Dim texts As New List(Of String)
        OnOpen(Of frmadminlogin)(Sub(adm)
                                     ' With the password box still empty, the first OK gives the
                                     ' "enter the password" message. The wrong password then gives
                                     ' the "correct password" message.
                                     texts.AddRange(Answering(DialogResult.OK, Sub() adm.butok.PerformClick()))
                                     adm.txtpasswd.Text = "wrong"
                                     texts.AddRange(Answering(DialogResult.OK, Sub() adm.butok.PerformClick()))
                                     adm.txtpasswd.Text = "admin"
                                     adm.butok.PerformClick()
                                 End Sub)
        OnOpen(Of frmcreateuseracount)(Sub(cr)
                                           cr.txtcandname.Text = "anna"
                                           cr.txtemailid.Text = "anna.mail.com"
                                           cr.txtpasswd.Text = "pw1"
                                           ' "anna.mail.com" has no @, so no account is made. The
                                           ' corrected address is accepted and the dialog asks
                                           ' about another account, which Yes accepts.
                                           texts.AddRange(Answering(DialogResult.OK, Sub() cr.butcreateuseract.PerformClick()))
                                           cr.txtemailid.Text = "anna@mail.com"
                                           texts.AddRange(Answering(DialogResult.Yes, Sub() cr.butcreateuseract.PerformClick()))
                                           cr.txtcandname.Text = "bob"
                                           cr.txtemailid.Text = "bob@mail.com"
                                           cr.txtpasswd.Text = "pw2"
                                           Answering(DialogResult.No, Sub() cr.butcreateuseract.PerformClick())
                                       End Sub)
        login.butcruseract.PerformClick()
        Assert.Equal({"Please enter the administrator password", "Enter correct administrator password",
                      "@ symbol to be used atleast once", "User account created successfully" & vbCrLf & "Do you want to create one more user account?"}, texts)
        ' Both accounts exist in creation order, and each keeps a hash of its own password rather
        ' than the text typed.
        Assert.Equal({"anna True", "bob True"}, Accounts("pw1", "pw2"))
        Assert.True(login.Visible)
        Assert.Null(OpenForm(Of frmadminlogin)())
    End Sub

    <Fact>
    Public Sub EditOneAccountAndRemoveAnother()
        AddUser(1, "anna", "pw1")
        AddUser(2, "bob", "pw2")
        Dim login As frmmultiuserlogin = MultiUserLogin()
        Dim texts As New List(Of String)
        OnOpen(Of frmadminlogin)(Sub(adm)
                                     adm.txtpasswd.Text = "admin"
                                     adm.butok.PerformClick()
                                 End Sub)
        OnOpen(Of frmeditremoveuseract)(Sub(ed)
                                            ed.dgeditremuseract.Rows(0).Cells(3).Value = "new1"
                                            texts.AddRange(Answering(DialogResult.OK, Sub() ed.butedit.PerformClick()))
                                            ' The current cell is moved before the row is
                                            ' selected. Moving the current cell changes the grid's
                                            ' selection, so selecting afterwards leaves row 1
                                            ' selected for the delete.
                                            ed.dgeditremuseract.CurrentCell = ed.dgeditremuseract.Rows(1).Cells(1)
                                            ed.dgeditremuseract.Rows(1).Selected = True
                                            texts.AddRange(Answering(DialogResult.Yes, Sub() ed.butdelete.PerformClick()))
                                            ed.butclose.PerformClick()
                                        End Sub)
        login.butedituseract.PerformClick()
        Assert.Equal({"User account updated successfully", "Do you want to delete a row"}, texts)
        ' One account remains: anna, whose password was edited through cell 3 to new1 and is
        ' stored hashed.
        Assert.Equal({"anna True"}, Accounts("new1"))
        Assert.True(login.Visible)
    End Sub

    <Fact>
    Public Sub LoginRemembersThePasswordOnlyWhenAsked()
        AddUser(1, "anna", "pw1")
        AddUser(2, "bob", "pw2")
        Dim login As frmmultiuserlogin = MultiUserLogin()
        login.cbousername.Text = "anna"
        login.txtpasswd.Text = "bad"
        ' A wrong password is refused with a message and nobody logs in.
        Assert.Equal({"Enter correct password of a user"}, Answering(DialogResult.OK, Sub() login.butenter.PerformClick()))
        login.txtpasswd.Text = "pw1"
        login.chkrempass.Checked = True
        login.butenter.PerformClick()
        Assert.Equal("anna", gstrmuser)
        OpenForm(Of frmmode)().mnulogout.PerformClick()
        login = MultiUserLogin()
        ' The account is chosen with SelectedItem rather than Text. The test expects the password
        ' box and the remember box to follow that choice.
        login.cbousername.SelectedItem = "bob"
        login.txtpasswd.Text = "pw2"
        login.butenter.PerformClick()
        Assert.Equal("bob", gstrmuser)
        OpenForm(Of frmmode)().mnulogout.PerformClick()
        login = MultiUserLogin()
        login.cbousername.SelectedItem = "anna"
        Assert.NotEqual("pw1", login.txtpasswd.Text)
        Assert.True(login.chkrempass.Checked)
        login.cbousername.SelectedItem = "bob"
        Assert.Equal("", login.txtpasswd.Text)
        Assert.False(login.chkrempass.Checked)
        login.cbousername.SelectedItem = "anna"
        login.butenter.PerformClick()
        Assert.Equal("anna", gstrmuser)
    End Sub

    <Fact>
    Public Sub EachUserListsOnlyHisOwnResults()
        AddUser(1, "anna", "pw1")
        For Each name As String In {"anna", "bob", "anna"}
            ' CandidateName and UserName are the same for each row, so the check on column 1 holds
            ' whichever of the two it shows. Two of the three rows belong to anna.
            Rows("INSERT INTO Muser_ResultsBrief (CandidateName, UserName, Email_id, FileName) VALUES (?, ?, ?, ?)", name, name, name & "@mail.com", name)
        Next
        Dim mode As frmmode = AnnaLogsIn()
        mode.rdoprevreport.Checked = True
        mode.butnext.PerformClick()
        Dim grid As DataGridView = OpenForm(Of frmcandresults)().dgcandres
        Assert.Equal({"anna", "anna"}, grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)))
    End Sub

    <Fact>
    Public Sub AMultiUserStartsExamTwoFromTheExamPanelWhichLearnModeGreys()
        AddUser(1, "anna", "pw1")
        Dim mode As frmmode = AnnaLogsIn()
        ' The exam buttons are found by caption in panelselexam. Learn mode disables them, and
        ' exam mode enables them again.
        Dim exam2 As RadioButton = mode.panelselexam.Controls.OfType(Of RadioButton)().First(Function(r) r.Text = "Exam2")
        mode.rdoexammode.PerformClick()
        Assert.True(exam2.Enabled)
        Assert.True(mode.panelselexam.Controls.OfType(Of RadioButton)().First(Function(r) r.Text = "Final Exam").Enabled)
        mode.rdolearnmode.PerformClick()
        Assert.False(exam2.Enabled)
        mode.rdoexammode.PerformClick()
        exam2.PerformClick()
        mode.butnext.PerformClick()
        ' Exam2 is the second block of nine, so the session holds QIds 10 to 18.
        Assert.Equal(Enumerable.Range(10, 9), Rows("SELECT QId FROM QuestIds ORDER BY QId").Select(Function(r) CInt(r(0))))
    End Sub

    <Fact>
    Public Sub LogoutReturnsToTheFirstScreen()
        AddUser(1, "anna", "pw1")
        AnnaLogsIn().mnulogout.PerformClick()
        ' Logging out closes the mode screen and shows the single-user screen again.
        Assert.Null(OpenForm(Of frmmode)())
        Assert.True(OpenForm(Of frmsingleuser)().Visible)
    End Sub
End Class
