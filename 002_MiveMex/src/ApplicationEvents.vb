Namespace My
    ''' <summary>
    ''' The start: the database is opened once, the first screen is frmsingleuser, and the program
    ''' runs on while any of its forms is open (frmmode is disposed and made anew on every move).
    ''' </summary>
    Partial Friend Class MyApplication
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            ' GDI+ text: under Mono's GDI text a bordered AutoSize label leaves out its border and shows no text.
            System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(True)
            modcon.open_connection()
            Me.MainForm = New frmsingleuser
        End Sub
    End Class
End Namespace
