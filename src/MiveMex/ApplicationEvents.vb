Namespace My
    ''' <summary>
    ''' The start: the database is opened once, the first screen is frmsingleuser, and the program
    ''' runs on while any of its forms is open (no one form lasts: frmmode is disposed and made anew
    ''' on every move, so no form is the main form).
    ''' </summary>
    Partial Friend Class MyApplication
        Protected Overrides Sub OnRun()
            ' GDI+ text: under Mono's GDI text a bordered AutoSize label leaves out its border and shows no text.
            System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(True)
            modcon.open_connection()
            Dim frm As New frmsingleuser
            frm.Show()
            AddHandler System.Windows.Forms.Application.Idle, AddressOf exit_when_no_form
            System.Windows.Forms.Application.Run()
        End Sub

        Private Sub exit_when_no_form(ByVal sender As Object, ByVal e As EventArgs)
            If System.Windows.Forms.Application.OpenForms.Count = 0 Then System.Windows.Forms.Application.ExitThread()
        End Sub
    End Class
End Namespace
