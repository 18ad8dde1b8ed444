''' <summary>
''' Loads the one AdminConfig row with Index 1 into three number boxes and six checkboxes. On Save,
''' it checks the entries against each other and against the Questions count, then writes them back.
''' Exams is not part of the UPDATE: it is passed to frmnext.validate_noofquesperexam after the
''' other settings are saved. Every close, whether by Save, Cancel or the window's X, shows frmnext
''' through FormClosed.
''' </summary>
Public Class frmexamconf
    ' The mode screen left behind: the caller hides itself once this dialog returns. Its Load reads
    ' the configuration as saved (or as it was, on Cancel).
    Private frmnext As New frmmode

    Private Sub frmexamconf_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The row with Index 1 must exist: if it does not, dr.Read returns False and dr(0) throws.
        Dim cmd As New OleDbCommand("select Exams,MaxTime,PassPercent,LearnMode,ExamMode,Previous,Review,BookmarkDef,Pausetimerdef from AdminConfig where [Index] = 1", con)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        dr.Read()
        ' Setting Value outside a box's Minimum..Maximum throws, so stored values must lie within
        ' those ranges.
        nudexams.Value = dr(0)
        nudtime.Value = dr(1)
        nudpass.Value = dr(2)
        chklearnmode.Checked = dr(3)
        chkexammode.Checked = dr(4)
        chkprevious.Checked = dr(5)
        chkreview.Checked = dr(6)
        chkbookmark.Checked = dr(7)
        chkpause.Checked = dr(8)
        dr.Close()
    End Sub

    Private Sub butsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butsave.Click
        ' Under Mono a box takes typed text only once it is validated: each box saves the number it shows.
        For Each nud As NumericUpDown In New NumericUpDown() {nudexams, nudtime, nudpass}
            ' Forces typed text into range. With Minimum 0 and Maximum 100, typing 250 saves 100.
            ' Text that is not numeric leaves Value as it was.
            If IsNumeric(nud.Text) Then nud.Value = Math.Min(Math.Max(CDec(nud.Text), nud.Minimum), nud.Maximum)
        Next
        Dim cmd As New OleDbCommand("select count(*) from Questions", con)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        dr.Read()
        Dim intques As Integer = dr(0)
        dr.Close()
        ' The first failing check stops Save, and the dialog stays open for correction.
        If Not chklearnmode.Checked And Not chkexammode.Checked Then
            MsgBox("Please select Learn Mode or Exam Mode or both")
        ElseIf nudexams.Value = 0 Then
            MsgBox("Number of exams cannot be zero")
            nudexams.Focus()
        ElseIf nudexams.Value > intques Then
            MsgBox("Number of exams cannot be more than the number of questions (" & intques & ")")
            nudexams.Focus()
        ElseIf nudtime.Value = 0 Then
            MsgBox("Please Specify the Time Properly", MsgBoxStyle.Information, "Exam TIme")
            nudtime.Focus()
        Else
            ' OleDb binds each ? by position, so the array below must keep the order of the SET
            ' list. With no WHERE clause, every AdminConfig row gets these values.
            cmd = New OleDbCommand("update AdminConfig set MaxTime=?, PassPercent=?, LearnMode=?, ExamMode=?, Previous=?, Review=?, BookmarkDef=?, Pausetimerdef=?", con)
            For Each value As Object In New Object() {CInt(nudtime.Value), CInt(nudpass.Value), chklearnmode.Checked, chkexammode.Checked, _
                                                        chkprevious.Checked, chkreview.Checked, chkbookmark.Checked, chkpause.Checked}
                cmd.Parameters.AddWithValue("@p", value)
            Next
            cmd.ExecuteNonQuery()
            ' Saves Exams and the questions per exam they leave.
            frmnext.validate_noofquesperexam(nudexams.Value)
            Me.Close()
        End If
    End Sub

    Private Sub butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every close path, so Cancel and the X also return to frmnext.
    ''' </summary>
    Private Sub frmexamconf_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmnext.Show()
    End Sub
End Class
