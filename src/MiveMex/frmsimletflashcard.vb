Imports System.Data.OleDb
Public Class frmsimletflashcard

    Public Sub butclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butclose.Click
        Me.Close()
        Me.Dispose(False)
    End Sub

    Private Sub frmsimletflashcard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Either global flag being true retitles the form.
        If gblnResOpen = True Or gblnrevbutclk = True Then
            Me.Text = "Explanation"
        End If
        ' Reads the explanation for the question whose id is held in gintqid, using the shared
        ' connection con, which must already be open.
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT Expln FROM Questions where QId = ?", con)
        cmd.Parameters.AddWithValue("?", CInt(gintqid))
        Dim dtr As OleDbDataReader
        dtr = cmd.ExecuteReader()
        ' No row, no explanation or a stored "NA" leaves the box empty.
        If dtr.Read() AndAlso Not IsDBNull(dtr(0)) AndAlso dtr(0) <> "NA" Then
            txtexpln.Text = CStr(dtr(0))
        End If
        ' Closing the reader frees con for other commands.
        dtr.Close()
        ' Puts the caret at the start of the text.
        txtexpln.SelectionStart = 0
    End Sub
End Class
