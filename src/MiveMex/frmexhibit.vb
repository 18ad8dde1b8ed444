Public Class frmexhibit
    ''' <summary>The exhibit file, relative to the program folder; set before Show. Empty: the current question's ExhibitPath.</summary>
    Friend exhibitpath As String = ""

    Private Sub frmexhibit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strpath As String = exhibitpath
        If strpath = "" Then
            Dim cmd As New OleDbCommand("select ExhibitPath from Questions where QId=?", con)
            cmd.Parameters.AddWithValue("@QId", gintqid)
            Dim dr As OleDbDataReader = cmd.ExecuteReader()
            dr.Read()
            strpath = dr(0)
            dr.Close()
        End If
        ' "NA" means no exhibit. A copy is shown: Mono draws nothing of a JPEG straight from Image.FromFile.
        If strpath <> "NA" Then
            picexhibit.Image = New Bitmap(Image.FromFile(My.Application.Info.DirectoryPath & "/" & strpath))
        End If
    End Sub

    Public Sub butclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butclose.Click
        Me.Close()
    End Sub
End Class
