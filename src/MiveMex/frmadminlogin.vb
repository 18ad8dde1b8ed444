Public Class frmadminlogin
    ''' <summary>
    ''' The administrator password (AdminConfig.AdminPassword) opens the account form stredcr names;
    ''' the login screen underneath stays open, so closing that form goes back to it.
    ''' </summary>
    Private Sub butok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butok.Click
        Dim cmd As New OleDbCommand("select AdminPassword from AdminConfig where [Index] = 1", con)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        dr.Read()
        If txtpasswd.Text = "" Then
            MsgBox("Please enter the administrator password")
            txtpasswd.Focus()
        ElseIf txtpasswd.Text <> CStr(dr(0)) Then
            MsgBox("Enter correct administrator password")
            txtpasswd.Text = ""
            txtpasswd.Focus()
        Else
            Me.Hide()
            If stredcr = "cr" Then
                Dim frm As New frmcreateuseracount
                frm.ShowDialog()
                frm.Dispose()
            Else
                Dim frm As New frmeditremoveuseract
                frm.ShowDialog()
                frm.Dispose()
            End If
            Me.Close()
        End If
        dr.Close()
    End Sub

    Private Sub butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcancel.Click
        Me.Close()
    End Sub
End Class
