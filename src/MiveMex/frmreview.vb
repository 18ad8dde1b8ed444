Public Class frmreview
    ''' <summary>
    ''' The default instance is shown modally again on every review, so the list is rebuilt each
    ''' time. Attempted and Bookmarked are brought up to date first: nothing keeps them during an
    ''' exam, and frmexam's bookmarked/unanswered filters read them.
    ''' </summary>
    Private Sub frmreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cmd As New OleDbCommand("select QuestIds.QId, Questions.QType from QuestIds inner join Questions on QuestIds.QId = Questions.QId", con)
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        Dim cmdupd As OleDbCommand
        While dr.Read()
            cmdupd = New OleDbCommand("update QuestIds set Attempted = ? where QId = ?", con)
            cmdupd.Parameters.AddWithValue("@Attempted", modgrade.ques_attempted(dr(0), dr(1)))
            cmdupd.Parameters.AddWithValue("@QId", dr(0))
            cmdupd.ExecuteNonQuery()
        End While
        dr.Close()
        cmd = New OleDbCommand("update QuestIds set Bookmarked = No", con)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("update QuestIds set Bookmarked = Yes where QId in (select QId from BookMarkExam)", con)
        cmd.ExecuteNonQuery()

        datagrdreview.Rows.Clear()
        cmd = New OleDbCommand("select [Index], Attempted, Bookmarked from QuestIds order by [Index]", con)
        dr = cmd.ExecuteReader()
        While dr.Read()
            datagrdreview.Rows.Add(dr(0), IIf(dr(1), "Yes", "No"), IIf(dr(2), "Yes", "No"))
        End While
        dr.Close()
    End Sub

    ''' <summary>The first column holds QuestIds.[Index], the position frmexam pages from.</summary>
    Private Sub datagrdreview_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles datagrdreview.CellClick
        If e.RowIndex < 0 Then Exit Sub
        frmexam.mintCurQuesInd = CShort(datagrdreview.Rows(e.RowIndex).Cells(0).Value)
        frmexam.procfor_datagrdreviewclk(frmexam.mintCurQuesInd)
        Me.Close()
    End Sub

    Private Sub butbookmark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butbookmark.Click
        gblnrevbookmarkques = True
        frmexam.review_bookmarkquesonly()
        Me.Close()
    End Sub

    Private Sub butunans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butunans.Click
        gblnrevunans = True
        frmexam.review_unansquesonly()
        Me.Close()
    End Sub

    Public Sub butclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butclose.Click
        Me.Close()
    End Sub
End Class
