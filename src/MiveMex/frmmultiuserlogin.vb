Imports System.Data.OleDb

Public Class frmmultiuserlogin
    Private Sub butexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butexit.Click
        If MsgBox("Do you want to exit?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Application.Exit()
        Else
        End If
    End Sub

    Private Sub frmmultiuserlogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call getconn()
        ' Cleared on load so no create or edit mode is left over from earlier; the two admin
        ' buttons set it to "cr" or "ed" just before showing the admin dialog.
        stredcr = ""
        If gblncruser Then
            butcruseract.Enabled = True
        Else
            butcruseract.Enabled = False
        End If

        If gblnedituser Then
            butedituseract.Enabled = True
        Else
            butedituseract.Enabled = False
        End If

        ' Names are listed in candid order, not by name.
        Call populate_cbouser()
    End Sub

    Private Sub getconn()

    End Sub

    ''' <summary>
    ''' Appends to whatever the list already holds, so callers that refill it must clear it first,
    ''' as the GotFocus handler does.
    ''' </summary>
    Private Sub populate_cbouser()
        Dim cmduser As New OleDbCommand("select candname from multiuser_login order by candid", con)
        Dim drduser As OleDbDataReader = cmduser.ExecuteReader
        While drduser.Read
            Me.cbousername.Items.Add(drduser(0))
        End While
        ' The reader is closed before any other command runs on the same connection.
        drduser.Close()
    End Sub

    Private Sub butenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butenter.Click
        ' The checks run in order, so the database is queried only once both a user name other
        ' than the "[SELECT]" placeholder and a non-empty password are present.
        If cbousername.Text = "[SELECT]" Then
            MsgBox("Please select the user name from dropdown list to login")
            cbousername.Focus()
        ElseIf txtpasswd.Text = "" Then
            MsgBox("Please enter the password")
            txtpasswd.Focus()
        ElseIf check_passwd(txtpasswd.Text) = False Then 'password is wrong
            MsgBox("Enter correct password of a user")
            txtpasswd.Text = ""
            txtpasswd.Focus()
        Else
            gstrmuser = cbousername.Text 'to be used in other forms

            'code to store rem_passwd
            Dim cmdrempass As OleDbCommand
            ' The checkbox state is written back to that user's row on every successful login, so
            ' unticking it clears a previously remembered password for the next time the name is
            ' picked.
            If Me.chkrempass.Checked = True Then
                cmdrempass = New OleDbCommand("update multiuser_login set rempasswd=Yes where candname=?", con)
                cmdrempass.Parameters.AddWithValue("@candname", cbousername.Text)
                cmdrempass.ExecuteNonQuery()
            ElseIf Me.chkrempass.Checked = False Then
                cmdrempass = New OleDbCommand("update multiuser_login set rempasswd=No where candname=?", con)
                cmdrempass.Parameters.AddWithValue("@candname", cbousername.Text)
                cmdrempass.ExecuteNonQuery()
            End If

            ' The next form is shown before this one is disposed, so the user name stored above is
            ' already in place when it opens.
            Dim frm As New frmmode
            frm.Show()
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Returns False when no row matches the chosen name, because the result is then never
    ''' assigned; the email address is stored for that user even when the password turns out wrong.
    ''' </summary>
    Private Function check_passwd(ByVal strpass As String) As Boolean
        Dim cmdpass As New OleDbCommand("select passwd,emailid,rempasswd from multiuser_login where candname=?", con)
        cmdpass.Parameters.AddWithValue("@candname", cbousername.Text)
        Dim drdpass As OleDbDataReader = cmdpass.ExecuteReader
        If drdpass.HasRows Then
            drdpass.Read()
            gstremailid = CStr(drdpass(1))
            ' Only the password's hash is kept; a remembered password stands in the box as that hash.
            If check_passwdhash(strpass, drdpass(0)) Or (drdpass(2) = True And strpass = drdpass(0)) Then
                check_passwd = True
            Else
                check_passwd = False
            End If
        End If
        drdpass.Close()
    End Function

    ''' <summary>
    ''' Same as the edit button except for the mode value; ShowDialog blocks until the admin form
    ''' closes, and only then is it disposed.
    ''' </summary>
    Private Sub butcruseract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcruseract.Click
        stredcr = "cr"
        Dim frmadmin As New frmadminlogin
        frmadmin.StartPosition = FormStartPosition.CenterScreen
        frmadmin.ShowDialog()
        frmadmin.Dispose()
    End Sub

    ''' <summary>
    ''' Reloading on each focus lets users added through the admin dialog appear without reopening
    ''' this form.
    ''' </summary>
    Private Sub cbousername_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbousername.GotFocus
        cbousername.Items.Clear()
        Call populate_cbouser()
    End Sub

    Private Sub butedituseract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butedituseract.Click
        stredcr = "ed"
        Dim frmadmin As New frmadminlogin
        frmadmin.StartPosition = FormStartPosition.CenterScreen
        frmadmin.ShowDialog()
        frmadmin.Dispose()
    End Sub

    Private Sub frmmultiuserlogin_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only a close started by the user asks for confirmation; other close reasons pass through
        ' unchanged.
        Select Case e.CloseReason
            Case CloseReason.UserClosing
                If MsgBox("Do you want to exit?", MsgBoxStyle.YesNo, "Exit") = MsgBoxResult.Yes Then
                    Me.Dispose(False)
                    Application.Exit()
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
        End Select
    End Sub

    Private Sub cbousername_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbousername.SelectedIndexChanged
        Call proctorempasswd()
    End Sub

    ''' <summary>
    ''' Box and checkbox are reset first so a remembered password from the previously selected user
    ''' never carries over to one without it.
    ''' </summary>
    Private Sub proctorempasswd()
        txtpasswd.Text = ""
        chkrempass.CheckState = CheckState.Unchecked

        Dim cmdpass As New OleDbCommand("select passwd,rempasswd from multiuser_login where candname=?", con)
        cmdpass.Parameters.AddWithValue("@candname", cbousername.Text)
        Dim drdpass As OleDbDataReader = cmdpass.ExecuteReader
        If drdpass.HasRows Then
            drdpass.Read()
            ' When the flag is set, the stored value goes straight into the box, which
            ' check_passwd then accepts through its direct-equality branch.
            If drdpass(1) = True Then
                Me.txtpasswd.Text = CStr(drdpass(0))
                Me.chkrempass.CheckState = CheckState.Checked
            End If
        End If
        drdpass.Close()
    End Sub
End Class
