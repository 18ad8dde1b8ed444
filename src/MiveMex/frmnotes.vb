Public Class frmnotes
    ''' <summary>
    ''' The note of the current question (gintqid); "NA" is stored for no note. The default instance
    ''' is reused, so everything is set again on every open. Result and review modes only read.
    ''' </summary>
    Private Sub frmnotes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtnotes.ReadOnly = gblnResOpen Or gblnrevbutclk
        butsave.Visible = Not txtnotes.ReadOnly
        lbltime.Visible = Not txtnotes.ReadOnly
        txtnotes.Text = ""
        Dim cmd As New OleDbCommand("select notesfor_ques from User_Notes where Qid=?", con)
        cmd.Parameters.AddWithValue("@Qid", gintqid)
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        If dr.Read() Then
            If dr(0) <> "NA" Then txtnotes.Text = dr(0)
        End If
        dr.Close()
    End Sub

    Private Sub butsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butsave.Click
        Dim strnote As String = IIf(Trim(txtnotes.Text) = "", "NA", txtnotes.Text)
        Dim cmd As New OleDbCommand("delete * from User_Notes where Qid=?", con)
        cmd.Parameters.AddWithValue("@Qid", gintqid)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("INSERT INTO User_Notes(notesfor_ques,Qid) VALUES (?,?)", con)
        cmd.Parameters.AddWithValue("@notesfor_ques", strnote)
        cmd.Parameters.AddWithValue("@Qid", gintqid)
        cmd.ExecuteNonQuery()
        frmexam.fetch_usernotes()
        Me.Close()
    End Sub

    Public Sub butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcancel.Click
        Me.Close()
    End Sub
End Class
