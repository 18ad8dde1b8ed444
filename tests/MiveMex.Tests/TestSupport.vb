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

    ''' <summary>The open form of type T, or Nothing.</summary>
    Public Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault()
    End Function

    ''' <summary>Closes every open form without their closing prompts, so each test starts clean.</summary>
    Public Sub CloseAll()
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            frm.Dispose()
        Next
        Application.DoEvents()
    End Sub
End Module
