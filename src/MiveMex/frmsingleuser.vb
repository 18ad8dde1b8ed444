''' <summary>
''' The start screen: Enter needs a non-blank name, keeps it trimmed as the single user and opens
''' the mode screen, while the multi-user button sets the multi-user flags and opens the login
''' screen. Either way the next screen is shown before this one is disposed. Exit and the window's
''' close box both ask first, then close the database through procto_saveusercount and end the
''' program.
''' </summary>
Public Class frmsingleuser
    ''' <summary>The first screen: a session's leftovers from a logout are cleared here.</summary>
    Private Sub frmsingleuser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gblnResOpen = False
        gblnrevbutclk = False
        gblncandres = False
        gblncandres1 = False
        gstrmuser = ""
        gstrsuser = ""
    End Sub

    Private Sub butenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butenter.Click
        ' Trim makes a name of only spaces count as blank.
        If Trim(txtusername.Text) = "" Then
            MsgBox("Please enter your name")
            txtusername.Focus()
        Else
            gblnmuser = False
            gstrsuser = Trim(txtusername.Text)
            Dim frm As New frmmode
            frm.Show()
            Me.Dispose()
        End If
    End Sub

    Private Sub butmultiuser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butmultiuser.Click
        gblnmuser = True
        gblncruser = True
        gblnedituser = True
        Dim frm As New frmmultiuserlogin
        frm.Show()
        Me.Dispose()
    End Sub

    Private Sub butexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butexit.Click
        If MsgBox("Do you want to exit?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' procto_saveusercount closes con, so it runs before Application.Exit.
            modcon.procto_saveusercount()
            Application.Exit()
        End If
    End Sub

    ''' <summary>[X] ends the program as Exit does, also when a hidden mode screen is still open.</summary>
    Private Sub frmsingleuser_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Application.Exit raises this event with another reason, so only a user's close asks and
        ' the question isn't repeated.
        If e.CloseReason = CloseReason.UserClosing Then
            If MsgBox("Do you want to exit?", MsgBoxStyle.YesNo, "Exit") = MsgBoxResult.Yes Then
                modcon.procto_saveusercount()
                Application.Exit()
            Else
                e.Cancel = True
            End If
        End If
    End Sub
End Class
