Public Class frmReg
    Private Sub frmReg_Load(sender As Object, e As EventArgs) Handles Me.Load
        lblPid.Text = ProductId()
    End Sub

    ' This machine's name, system and processor count hashed into four groups of hex digits. Not a key.
    Private Function ProductId() As String
        Dim data() As Byte = System.Text.Encoding.UTF8.GetBytes(Environment.MachineName & Environment.OSVersion.ToString() & Environment.ProcessorCount)
        Dim id As String = BitConverter.ToString(System.Security.Cryptography.MD5.Create().ComputeHash(data), 0, 8).Replace("-", "")
        Return id.Insert(12, "-").Insert(8, "-").Insert(4, "-")
    End Function

    ' frmPrint shows the default frmReg again when it closes, so this window (modal or not) closes here.
    Private Sub cmdManual_Click(sender As Object, e As EventArgs) Handles cmdManual.Click
        frmPrint.lblPid.Text = lblPid.Text
        frmPrint.Show()
        Me.Close()
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
End Class
