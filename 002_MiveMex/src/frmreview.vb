Public Class frmreview
    Inherits System.Windows.Forms.Form
    Friend lbltime As New Label
    Public Sub butclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
End Class
