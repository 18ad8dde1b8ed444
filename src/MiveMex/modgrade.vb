''' <summary>What the grade and review screens need to know of each question of the exam.</summary>
Public Module modgrade

    ''' <summary>True when the working tables hold an answer to question qid of type qtype.</summary>
    Public Function ques_attempted(ByVal qid As Integer, ByVal qtype As String) As Boolean
        Dim strsql As String
        Select Case qtype
            Case "S", "M"
                strsql = "select count(*) from AnsSelected where QId = ?"
            Case "TL"
                strsql = "select count(*) from Testlet_ScAns where QId = ? and AnsSel <> 0"
            Case "SML"
                strsql = "select count(*) from Simlet_Ans where QId = ? and AnsSel <> 0"
            Case "SIM"
                strsql = "select count(*) from Simulator_commands where QId = ? and CmdTyped = Yes"
            Case "DT1"
                strsql = "select count(*) from DragDropType1 where QID = ? and AnsSel <> 0"
            Case "DT2"
                strsql = "select count(*) from DragNDrop where QID = ? and AnsSel <> 0"
            Case "DT3"
                strsql = "select count(*) from DragNDrop1 where QId = ? and AnsSel <> ''"
            Case Else
                Return False
        End Select
        Dim cmd As New OleDbCommand(strsql, con)
        cmd.Parameters.AddWithValue("@QId", qid)
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        dr.Read()
        ques_attempted = dr.Item(0) > 0
        dr.Close()
    End Function

    ''' <summary>
    ''' True when question qid of type qtype is answered correctly; an unanswered question is not. Each type is judged
    ''' by the rule its answering form already has (those rules read gintqid, which is set for the call and put back):
    ''' S the first correct answer is the one chosen; M every chosen answer is a correct one and as many are chosen as
    ''' are correct; TL and SML every sub-question scores 1; SIM every command typed; DT1, DT2 and DT3 every place
    ''' filled rightly. SIM1 has no rule and is never correct.
    ''' </summary>
    Public Function ques_correct(ByVal qid As Integer, ByVal qtype As String) As Boolean
        If Not ques_attempted(qid, qtype) Then Return False
        Dim intoldqid As Short = gintqid
        gintqid = qid
        ' The forms are made only to call their rules and are never shown; frmexam's clock starts with it, so it is stopped.
        Dim exam As New frmexam
        exam.tmrexamtime.Enabled = False
        Try
            Select Case qtype
                Case "S"
                    Return exam.checksingtypeansin_resmode(grade_rows("SELECT Answer FROM AnsSelected WHERE QId = ?", qid)(0)(0))
                Case "M"
                    Dim chosen As DataRowCollection = grade_rows("SELECT Answer FROM AnsSelected WHERE QId = ?", qid)
                    If chosen.Count <> grade_rows("SELECT count(*) FROM Answers WHERE QId = ? AND CorrectAns = Yes", qid)(0)(0) Then Return False
                    Return chosen.Cast(Of DataRow)().All(Function(row) exam.checkmultipletypeansin_resmode(row(0)))
                Case "TL"
                    For Each row As DataRow In grade_rows("SELECT SubQid, SQtype FROM Testlet_ScsubQus WHERE QId = ?", qid)
                        exam.scsubqid = row(0)
                        exam.subqtype = row(1)
                        exam.calculate_testletscore()
                    Next
                    Return grade_rows("SELECT count(*) FROM Testlet_ScsubQus WHERE QId = ? AND score <> 1", qid)(0)(0) = 0
                Case "SML"
                    For Each row As DataRow In grade_rows("SELECT SubQid, SQtype FROM Simlet_SubQus WHERE QId = ?", qid)
                        exam.simsubqid = row(0)
                        exam.simsubqtyp = row(1)
                        exam.calculate_simletscore()
                    Next
                    Return grade_rows("SELECT count(*) FROM Simlet_SubQus WHERE QId = ? AND score <> 1", qid)(0)(0) = 0
                Case "SIM"
                    Using simu As New frmsimulator
                        Return simu.checkansfor_simulatortypeques(qid)
                    End Using
                Case "DT1"
                    Using dragimg As New frmDragandDropImage
                        Return dragimg.checkanscor()
                    End Using
                Case "DT2"
                    Return exam.checkansfor_dragdroptype2ques()
                Case "DT3"
                    Return exam.checkansfor_dragdroptype3ques()
            End Select
            Return False
        Finally
            exam.Dispose()
            gintqid = intoldqid
        End Try
    End Function

    ''' <summary>The rows a query gives; its ? placeholders take values in order.</summary>
    Friend Function grade_rows(ByVal strsql As String, ByVal ParamArray values() As Object) As DataRowCollection
        Dim adp As New OleDbDataAdapter(strsql, con)
        For Each value As Object In values
            adp.SelectCommand.Parameters.AddWithValue("@p", value)
        Next
        Dim dt As New DataTable
        adp.Fill(dt)
        Return dt.Rows
    End Function
End Module
