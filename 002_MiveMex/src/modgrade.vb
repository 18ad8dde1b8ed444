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
End Module
