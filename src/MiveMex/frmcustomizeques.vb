''' <summary>
''' Lets the user pick how many questions to take from each category and from which position, then
''' rewrites Cust_Ques with exactly that choice. Load builds one grid row for each category that has
''' at least one question. OK checks every row first, then clears Cust_Ques and inserts the chosen
''' run of questions for each category. Grid cells are read by column index, and the category index
''' travels in the Tag of the first cell, which the OK handler reads back.
''' </summary>
Public Class frmcustomizeques
    ''' <summary>
    ''' One row per category that has questions, as frmmode's "Select by Category" grid: S.No (Tag =
    ''' category index), Category, Total Ques, Select No. of ques, Starting from, Select All.
    ''' </summary>
    Private Sub frmcustomizeques_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cmd As New OleDbCommand("select [Index],CatName from Categories order by [Index]", con)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        Do While dr.Read
            cmd = New OleDbCommand("select count(Qid) from Questions where CatInd=?", con)
            cmd.Parameters.AddWithValue("@CatInd", dr(0))
            Dim dr1 As OleDbDataReader = cmd.ExecuteReader
            dr1.Read()
            ' Categories with no questions get no row, so S.No, taken from the row count, stays
            ' consecutive.
            If dr1(0) > 0 Then
                Dim i As Integer = datagrdcustomize.Rows.Add(datagrdcustomize.Rows.Count + 1, dr(1), dr1(0), 0, 1, False)
                datagrdcustomize.Rows(i).Cells(0).Tag = dr(0)
            End If
            dr1.Close()
        Loop
        dr.Close()
    End Sub

    ''' <summary>
    ''' Leaves exactly the chosen questions in Cust_Ques, each with its Slno within its category as
    ''' frmmode numbers them.
    ''' </summary>
    Private Sub butok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butok.Click
        Dim i, j As Integer
        Dim intstart, intno, inttotal As Integer
        ' EndEdit commits a cell that is still being edited, so its value is read below.
        datagrdcustomize.EndEdit()
        For i = 0 To datagrdcustomize.Rows.Count - 1
            With datagrdcustomize.Rows(i)
                ' Select All takes the whole category without the range check; otherwise a
                ' positive count must fit, so with Total 10, a count of 4 from 8 reaches question
                ' 11 and the row is refused.
                If CBool(.Cells(5).Value) Then
                    inttotal += .Cells(2).Value
                ElseIf Val(.Cells(3).Value) > 0 Then
                    If Val(.Cells(4).Value) < 1 Or Val(.Cells(3).Value) + Val(.Cells(4).Value) - 1 > .Cells(2).Value Then
                        MsgBox("Sufficient questions are not available check row " & i + 1 & " of column 4 and 5", MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    inttotal += Val(.Cells(3).Value)
                End If
            End With
        Next
        If inttotal = 0 Then
            MsgBox("Total Question cannot be zero, select question from at least one category", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' Clearing happens only after every row has passed, so a refused choice leaves the earlier
        ' Cust_Ques contents in place.
        Dim cmd As New OleDbCommand("delete from Cust_Ques", con)
        cmd.ExecuteNonQuery()
        For i = 0 To datagrdcustomize.Rows.Count - 1
            With datagrdcustomize.Rows(i)
                If CBool(.Cells(5).Value) Then
                    intstart = 1
                    intno = .Cells(2).Value
                Else
                    intstart = Val(.Cells(4).Value)
                    intno = Val(.Cells(3).Value)
                End If
                cmd = New OleDbCommand("select QId from Questions where CatInd=?", con)
                cmd.Parameters.AddWithValue("@CatInd", .Cells(0).Tag)
                Dim dr As OleDbDataReader = cmd.ExecuteReader
                ' j numbers the category's questions from 1 in reader order; start 3 with count 2
                ' keeps j 3 and 4, and a count of 0 keeps none.
                j = 0
                While dr.Read
                    j = j + 1
                    If j >= intstart And j < intstart + intno Then
                        cmd = New OleDbCommand("insert into Cust_Ques(Qid,catind,Slno) values(?,?,?)", con)
                        cmd.Parameters.AddWithValue("@Qid", dr(0))
                        cmd.Parameters.AddWithValue("@catind", .Cells(0).Tag)
                        cmd.Parameters.AddWithValue("@Slno", j)
                        cmd.ExecuteNonQuery()
                    End If
                End While
                dr.Close()
            End With
        Next
        Me.Close()
    End Sub

    Private Sub butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcancel.Click
        Me.Close()
    End Sub
End Class
