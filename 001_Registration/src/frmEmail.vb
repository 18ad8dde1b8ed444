Public Class frmEmail
    Inherits System.Windows.Forms.Form
    Public Function ValidateString(ByVal s As String) As Boolean
    End Function
    Public Function CountChars(ByVal s As String, ByVal ch As String) As Integer
    End Function
    Public Function IsValidEmail(ByVal email As String) As Boolean
    End Function
    Public Sub writefile(ByVal path As String, ByVal text As String)
    End Sub
End Class
