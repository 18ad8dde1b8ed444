Public Class frmEmail
    Inherits System.Windows.Forms.Form

    ' Order reference numbers hold digits, letters and hyphens only.
    Public Function ValidateString(ByVal s As String) As Boolean
        Return Not (s Like "*[!0-9A-Za-z-]*")
    End Function

    ' How many times ch occurs in s.
    Public Function CountChars(ByVal s As String, ByVal ch As String) As Integer
        Return Len(s) - Len(Replace(s, ch, ""))
    End Function

    ' The rule of MiveMex's frmsendfeedback.IsValidEmail: digits, letters and ". @ _ -" only, exactly one @,
    ' a dot after the character following it, no "@.", ".@", no ".." after the @, no trailing dot.
    Public Function IsValidEmail(ByVal email As String) As Boolean
        Dim iAtPos As Integer = InStr(email, "@")
        Return Not (email Like "*[!0-9A-Za-z.@_-]*") AndAlso iAtPos > 0 AndAlso iAtPos = InStrRev(email, "@") AndAlso
            InStr(iAtPos + 2, email, ".") > 0 AndAlso InStr(iAtPos + 2, email, "..") = 0 AndAlso
            InStr(email, "@.") = 0 AndAlso InStr(email, ".@") = 0 AndAlso Not email.EndsWith(".")
    End Function

    ' Replaces the file's text, making its folder where missing.
    Public Sub writefile(ByVal path As String, ByVal text As String)
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        IO.File.WriteAllText(path, text)
    End Sub
End Class
