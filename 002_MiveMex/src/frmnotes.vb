Public Class frmnotes
    Inherits System.Windows.Forms.Form
    Friend lbltime As New Label
    Public Sub butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
End Class
