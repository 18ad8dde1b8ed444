Imports System.Data.OleDb
''' <summary>
''' Loads every row of the multiuser_login table into an editable grid and writes changes back
''' through the shared connection modcon.con. On load, the grid is filled once. The edit button
''' walks every grid row, checks the three text columns, and runs one parameterized UPDATE per row
''' keyed by candid. The delete button removes each selected row from the table and then from the
''' grid. Both buttons read cells by column position, so they rely on the column order set by the
''' SELECT in populate_datagrid.
''' </summary>
Public Class frmeditremoveuseract


    Private Sub frmeditremoveuseract_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        populate_datagrid()

    End Sub

    Private Sub populate_datagrid()
        ' The grid builds its columns in SELECT order, so index 0 is candid, 1 candname, 2 emailid
        ' and 3 passwd. The edit and delete handlers read cells by these indexes.
        Dim da As OleDbDataAdapter = New OleDbDataAdapter("SELECT candid,candname,emailid,passwd from multiuser_login order by candid", modcon.con)
        Dim ds As DataSet = New DataSet()
        da.Fill(ds, "multiuser_login")
        dgeditremuseract.DataSource = ds.Tables("multiuser_login").DefaultView
        dgeditremuseract.Columns.Item(0).HeaderText = "S.No."
        dgeditremuseract.Columns.Item(0).Width = 50
        ' candid is the key used in the WHERE clauses of both UPDATE and DELETE, so it is kept out
        ' of editing.
        dgeditremuseract.Columns.Item(0).ReadOnly = True
        dgeditremuseract.Columns.Item(1).HeaderText = "Candidate Name"
        dgeditremuseract.Columns.Item(1).Width = 150
        dgeditremuseract.Columns.Item(2).HeaderText = "Email-ID"
        dgeditremuseract.Columns.Item(2).Width = 150
        dgeditremuseract.Columns.Item(3).HeaderText = "Password"

        ' Selected cells keep the normal window colors, so a selection does not show as a
        ' highlight.
        dgeditremuseract.DefaultCellStyle.SelectionBackColor = _
   Color.FromKnownColor(KnownColor.Window)
        dgeditremuseract.DefaultCellStyle.SelectionForeColor = _
            Color.FromKnownColor(KnownColor.ControlText)
        dgeditremuseract.EditMode = DataGridViewEditMode.EditProgrammatically
        ' The later assignment is the one in force, so a cell enters edit mode as soon as it
        ' becomes current.
        dgeditremuseract.EditMode = DataGridViewEditMode.EditOnEnter
        If dgeditremuseract.Rows.Count > 0 Then
            dgeditremuseract.CurrentCell = dgeditremuseract.Rows(0).Cells(1)
        End If

    End Sub

    Private Sub butclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butclose.Click
        Me.Close()
        Me.Dispose(False)
    End Sub

    Private Sub getconn()

    End Sub

    Private Sub butedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butedit.Click
        Dim cmd As OleDbCommand
        Dim i As Integer
        Dim candname As String, emailid As String, passwd As String
        Dim candid As Integer

        For i = 0 To dgeditremuseract.Rows.Count - 1
            candid = CInt(dgeditremuseract.Rows(i).Cells(0).Value)
            ' On a blank cell, focus moves to that cell and editing opens. Rows before i have
            ' already been written and stay updated.
            If IsDBNull(dgeditremuseract.Rows(i).Cells(1).Value) Then
                MsgBox("Candidate name cannot be blank")
                dgeditremuseract.CurrentCell = dgeditremuseract(1, i)
                dgeditremuseract.BeginEdit(False)
                Exit Sub
            End If
            candname = CStr(dgeditremuseract.Rows(i).Cells(1).Value)
            If IsDBNull(dgeditremuseract.Rows(i).Cells(2).Value) Then
                MsgBox("email id cannot be blank")
                dgeditremuseract.CurrentCell = dgeditremuseract(2, i)
                dgeditremuseract.BeginEdit(False)
                Exit Sub
            End If
            emailid = CStr(dgeditremuseract.Rows(i).Cells(2).Value)
            If IsDBNull(dgeditremuseract.Rows(i).Cells(3).Value) Then
                MsgBox("Password cannot be blank")
                dgeditremuseract.CurrentCell = dgeditremuseract(3, i)
                dgeditremuseract.BeginEdit(False)
                Exit Sub
            End If
            passwd = CStr(dgeditremuseract.Rows(i).Cells(3).Value)
            ' The grid holds the stored hash; a password typed over it is hashed before it is kept.
            If passwd <> CStr(CType(dgeditremuseract.Rows(i).DataBoundItem, DataRowView).Row(3, DataRowVersion.Original)) Then passwd = hash_passwd(passwd)
            ' OleDb binds ? placeholders by position, not by name, so the parameters must be added
            ' in the same order as the placeholders. Each row is written as soon as its checks
            ' pass.
            cmd = New OleDbCommand("update multiuser_login set candname=?, emailid=?,passwd=? where candid=?", modcon.con)
            cmd.Parameters.AddWithValue("@candname", candname)
            cmd.Parameters.AddWithValue("@emailid", emailid)
            cmd.Parameters.AddWithValue("@passwd", passwd)
            cmd.Parameters.AddWithValue("@candid", candid)
            cmd.ExecuteNonQuery()
        Next
        ' The message depends only on whether the grid has rows, not on how many rows the UPDATE
        ' statements changed.
        If dgeditremuseract.Rows.Count > 0 Then
            MsgBox("User account updated successfully")
        Else
            MsgBox("No records to update")

        End If

    End Sub

    Private Sub butdelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butdelete.Click
        Dim i As Integer
        Dim j As Integer
        Dim cmd As OleDbCommand
        Dim row As Integer = -1

        ' Answering No ends the handler before anything is deleted.
        If MsgBox("Do you want to delete a row", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' From the last row up, so removing row i moves none of the rows still to be checked.
        For i = dgeditremuseract.Rows.Count - 1 To 0 Step -1
            ' Checks that the index is still within the grid's current row count before the row is
            ' read.
            If i < dgeditremuseract.Rows.Count Then
                If dgeditremuseract.Rows(i).Selected Then
                    j = dgeditremuseract.CurrentRow.Index
                    row = i
                    ' The database row is deleted first. The grid row is removed only after
                    ' ExecuteNonQuery returns, so a failing command leaves that row in the grid.
                    cmd = New OleDbCommand("delete from multiuser_login where candid=?", modcon.con)
                    cmd.Parameters.AddWithValue("@candid", dgeditremuseract.Rows(i).Cells(0).Value)

                    cmd.ExecuteNonQuery()
                    dgeditremuseract.Rows.Remove(dgeditremuseract.Rows(i))
                End If
            End If
        Next i
        ' row stays -1 only when the loop found no selected row.
        If row = -1 Then
            MsgBox("Please select a row to delete")

        Else

        End If
    End Sub
End Class
