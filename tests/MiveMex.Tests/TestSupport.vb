Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>What the tests share: a fresh database and a way through the program's message boxes.</summary>
Public Module TestSupport

    ''' <summary>Deletes the data file and opens it again as the start does, so it is rebuilt from the shipped script.</summary>
    Public Sub FreshDatabase()
        If modcon.con IsNot Nothing Then modcon.con.Close()
        File.Delete(modcon.App_path() & "\MiveMex.mdb")
        modcon.open_connection()
    End Sub

    ''' <summary>
    ''' Runs action on this thread; every message box it shows is answered with answer, and its
    ''' text is returned in order.
    ''' </summary>
    Public Function Answering(ByVal answer As DialogResult, ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                     If frm.GetType().Name = "MessageBoxForm" Then
                                         Dim fld = frm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                         texts.Add(CStr(fld.GetValue(frm)))
                                         frm.DialogResult = answer
                                     End If
                                 Next
                             End Sub
        tmr.Start()
        Try
            action()
            Application.DoEvents()
        Finally
            tmr.Stop()
            tmr.Dispose()
        End Try
        Return texts
    End Function

    ''' <summary>The rows a query gives on the program's database, read through a second SQLite connection.</summary>
    Public Function Rows(ByVal sql As String, ByVal ParamArray values() As Object) As List(Of Object())
        Dim result As New List(Of Object())
        Using db As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & (modcon.App_path() & "\MiveMex.mdb").Replace("\", "/"))
            db.Open()
            Dim cmd As New Mono.Data.Sqlite.SqliteCommand(sql, db)
            For Each value As Object In values
                cmd.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter With {.Value = value})
            Next
            Using dr = cmd.ExecuteReader()
                While dr.Read()
                    Dim row(dr.FieldCount - 1) As Object
                    dr.GetValues(row)
                    result.Add(row)
                End While
            End Using
        End Using
        Return result
    End Function

    ''' <summary>The open form of type T, or Nothing.</summary>
    Public Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault()
    End Function

    ''' <summary>
    ''' Closes every open form without their closing prompts and clears the session flags, so each
    ''' test starts clean whatever ran before it.
    ''' </summary>
    Public Sub CloseAll()
        Waiting.ForEach(Sub(tmr) tmr.Dispose())
        Waiting.Clear()
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            frm.Dispose()
        Next
        Application.DoEvents()
        For Each fld In GetType(modcon).GetFields().Where(Function(f) f.FieldType Is GetType(Boolean))
            fld.SetValue(Nothing, False)
        Next
    End Sub
End Module
