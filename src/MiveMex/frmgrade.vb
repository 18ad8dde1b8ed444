''' <summary>
''' The grade of the exam in QuestIds: shown when an exam ends, when frmexam's review closes and when frmsavedres opens
''' a saved result (gblnResOpen). Load grades every time, since it is opened again for the same exam; the result is
''' saved once, after an exam in exam mode, and never for a saved result.
''' </summary>
Public Class frmgrade
    ''' <summary>True once this exam's result is saved; cleared when the grade is left for the mode screen.</summary>
    Friend Shared blnsaved As Boolean

    ''' <summary>What each question type writes to the results file, as pairs of a line format and the query whose
    ''' columns fill it: the lines frmsavedres.fetchfilecontent reads back into the working tables.</summary>
    Private Shared ReadOnly resultlines As New Dictionary(Of String, String()) From {
        {"S", {"ansid:{0}", "SELECT AnsId FROM AnsIds WHERE Qid = ? ORDER BY [Index]", "selansid:{0}", "SELECT Answer FROM AnsSelected WHERE QId = ?"}},
        {"M", {"ansid:{0}", "SELECT AnsId FROM AnsIds WHERE Qid = ? ORDER BY [Index]", "selansid:{0}", "SELECT Answer FROM AnsSelected WHERE QId = ?"}},
        {"TL", {"testansid:{0}#subqid:{1}#anssel:{2}", "SELECT AnsId, SubQid, AnsSel FROM Testlet_ScAns WHERE QId = ? AND AnsSel <> 0"}},
        {"SML", {"simletansid:{0}#subqid:{1}#anssel:{2}", "SELECT AnsId, SubQid, AnsSel FROM Simlet_Ans WHERE QId = ? AND AnsSel <> 0"}},
        {"SIM", {"simucmdind:{0}", "SELECT [Index] FROM Simulator_commands WHERE QId = ? AND CmdTyped = Yes"}},
        {"DT1", {"dt1ansSno:{0}#anssel:{1}#ansrnd:{2}", "SELECT AnsSrNo, AnsSel, AnsRnd FROM DragDropType1 WHERE QID = ?"}},
        {"DT2", {"dtanssno:{0}#anssel:{1}#ansrand:{2}", "SELECT AnsSrno, AnsSel, AnsRand FROM DragNDrop WHERE QID = ?"}},
        {"DT3", {"dt3ansind:{0}#anssel:{1}", "SELECT AnsInd, AnsSel FROM DragNDrop1 WHERE QId = ? AND AnsSel <> ''"}}}

    Private Sub frmgrade_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intscore As Integer = 0
        Dim questions As DataRowCollection = grade_rows("SELECT QuestIds.QId, Questions.QType FROM QuestIds INNER JOIN Questions ON QuestIds.QId = Questions.QId ORDER BY QuestIds.[Index]")
        For Each ques As DataRow In questions
            Dim blncorrect As Boolean = ques_correct(ques(0), ques(1))
            Dim cmd As New OleDbCommand("UPDATE QuestIds SET Attempted = ?, Incorrect = ? WHERE QId = ?", con)
            cmd.Parameters.AddWithValue("@Attempted", ques_attempted(ques(0), ques(1)))
            cmd.Parameters.AddWithValue("@Incorrect", Not blncorrect)
            cmd.Parameters.AddWithValue("@QId", ques(0))
            cmd.ExecuteNonQuery()
            If blncorrect Then
                intscore += 1
            ElseIf Not gblnResOpen Then
                ' The questions to take again: "Incorrect Questions only" of exam mode (frmmode) or learn mode (frmsettings).
                Dim strtable As String = If(gblnExamMode, "incorrectquesexam", "incorrectques")
                If grade_rows("SELECT count(*) FROM " & strtable & " WHERE QId = ?", ques(0))(0)(0) = 0 Then
                    cmd = New OleDbCommand("INSERT INTO " & strtable & " (QId) VALUES (?)", con)
                    cmd.Parameters.AddWithValue("@QId", ques(0))
                    cmd.ExecuteNonQuery()
                End If
            End If
        Next

        Dim intmaxscore As Integer = questions.Count
        Dim intpassscore As Integer = Math.Ceiling(intmaxscore * grade_rows("SELECT PassPercent FROM AdminConfig WHERE [Index] = 1")(0)(0) / 100)
        Dim intpercent As Integer = If(intmaxscore = 0, 0, intscore * 100 \ intmaxscore)
        lblcandname.Text = If(gblnmuser, gstrmuser, gstrsuser)
        lblexamname.Text = gstrExamName
        lblexamcode.Text = gstrexamcode
        lbldate.Text = gstrExamDate
        lbltime.Text = gstrExamTime
        lblmaxscore.Text = intmaxscore
        lblpassscore.Text = intpassscore
        lblscore.Text = intscore
        lblpercentage.Text = intpercent & " %"
        lblresult.Text = If(intscore >= intpassscore, "Pass", "Fail")
        If gblnExamMode And Not gblnResOpen And Not blnsaved Then
            save_result(questions, intscore, intpassscore, intmaxscore, intpercent)
            blnsaved = True
        End If
    End Sub

    ''' <summary>One ResultsBrief row (Muser_ResultsBrief for a multi-user) and its answers file in App_path()\results.</summary>
    Private Sub save_result(ByVal questions As DataRowCollection, ByVal intscore As Integer, ByVal intpassscore As Integer, ByVal intmaxscore As Integer, ByVal intpercent As Integer)
        Dim strfile As String = "res" & Now.ToString("yyyyMMddHHmmssfff") & ".txt"
        Dim sw As New IO.StreamWriter(App_path() & "\results\" & strfile)
        For Each ques As DataRow In questions
            sw.WriteLine("qid:" & ques(0))
            sw.WriteLine("qtype:" & ques(1))
            ' The note is one line, and the reader keeps it only up to a ':'.
            Dim notes As DataRowCollection = grade_rows("SELECT notesfor_ques FROM User_Notes WHERE Qid = ?", ques(0))
            sw.WriteLine("unotes:" & If(notes.Count = 0, "NA", Replace(Replace(Replace(notes(0)(0) & "", ":", " "), vbCr, " "), vbLf, " ")))
            If resultlines.ContainsKey(ques(1)) Then
                Dim lines() As String = resultlines(ques(1))
                For i As Integer = 0 To UBound(lines) Step 2
                    For Each row As DataRow In grade_rows(lines(i + 1), ques(0))
                        sw.WriteLine(String.Format(lines(i), row.ItemArray))
                    Next
                Next
            End If
        Next
        sw.Close()

        Dim cmd As OleDbCommand
        If gblnmuser Then
            cmd = New OleDbCommand("INSERT INTO Muser_ResultsBrief (CandidateName, UserName, Email_id, ExamNum, ExamName, ExDate, ExTime, Score, PassScore, MaxScore, Percentage, Result, FileName) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", con)
            cmd.Parameters.AddWithValue("@CandidateName", gstrmuser)
            cmd.Parameters.AddWithValue("@UserName", gstrmuser)
            cmd.Parameters.AddWithValue("@Email_id", gstremailid)
            cmd.Parameters.AddWithValue("@ExamNum", gstrexamcode)
        Else
            cmd = New OleDbCommand("INSERT INTO ResultsBrief (CandidateName, UserName, ExamName, ExDate, ExTime, Score, PassScore, MaxScore, Percentage, Result, FileName) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", con)
            cmd.Parameters.AddWithValue("@CandidateName", gstrsuser)
            cmd.Parameters.AddWithValue("@UserName", gstrsuser)
        End If
        For Each value As Object In New Object() {gstrExamName, CDate(gstrExamDate), CDate(gstrExamTime), intscore, intpassscore, intmaxscore, intpercent, lblresult.Text, strfile}
            cmd.Parameters.AddWithValue("@p", value)
        Next
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' frmexam shows the answers: after a live exam only the incorrect ones (gblnrevbutclk), for a saved result all of
    ''' them. Closing it opens a new grade.
    ''' </summary>
    Private Sub butreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butreview.Click
        gblnrevbutclk = Not gblnResOpen
        Me.Dispose()
        frmexam.Show()
    End Sub

    Private Sub butmode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butmode.Click
        Me.Close()
    End Sub

    Private Sub butexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butexit.Click
        procto_saveusercount()
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Mode Screen and [X] go back to the mode screen (a saved result was opened from one that is still open), and the
    ''' next exam is a new one.
    ''' </summary>
    Private Sub frmgrade_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        blnsaved = False
        gblnResOpen = False
        Dim frm As frmmode = Application.OpenForms.OfType(Of frmmode)().FirstOrDefault()
        If frm Is Nothing Then frm = New frmmode
        frm.Show()
        frm.BringToFront()
    End Sub
End Class
