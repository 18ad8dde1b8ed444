''' <summary>
''' Fills the about box title from the ExamName of the first AdminConfig row and the version from
''' the assembly, then closes on OK.
''' </summary>
Public Class frmabout
    Private Sub frmabout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The product title as frmmode shows it.
        Dim cmd As New OleDbCommand("SELECT ExamName FROM AdminConfig ", con)
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        ' With no AdminConfig row, the title keeps its designer text.
        If dr.Read() Then
            lbltitle.Text = "Sim-Ex™ Practice Exams for " & dr.Item(0)
        End If
        dr.Close()
        lblversion.Text = "Version " & My.Application.Info.Version.ToString()
    End Sub

    Private Sub butok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butok.Click
        Me.Close()
    End Sub
End Class
