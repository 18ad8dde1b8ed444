''' <summary>
''' The program's shared state: the one database connection, the globals the forms pass between them,
''' the control arrays frmexam and frmsimlet share, and the routines that pick an exam's questions.
''' </summary>
Public Module modcon

    Public con As OleDbConnection

    Public gintqid As Short
    Public gblnrevbutclk As Boolean
    Public gblnResOpen As Boolean
    Public gintExTotQues As Short
    Public gintDerMaxScore As Short
    Public gintExamTime As Integer
    Public gblnExamMode As Boolean
    Public gblnFullExam As Boolean
    Public gblnmuser As Boolean
    Public gblndislmode As Boolean
    Public gblnenafexam As Boolean
    Public gblndisexconf As Boolean
    Public gblndisares As Boolean
    Public gblndisreview As Boolean
    Public gblncruser As Boolean
    Public gblnedituser As Boolean
    Public gblncandres As Boolean
    Public gblncandres1 As Boolean
    Public gblnrevbookmarkques As Boolean
    Public gblnrevunans As Boolean
    Public gblnrevincorrectques As Boolean
    Public gstrExamName As String
    Public gstrexamcode As String
    Public gstrExamDate As String
    Public gstrExamTime As String
    Public gstrscreenmode As String = ""
    Public gstrfontcolor As String = ""
    Public gintfontsize As Integer = 10
    Public mywindowstate As String = "0"
    Public gintcid As Integer
    Public gstrcname As String
    Public gstrmuser As String
    Public gstrsuser As String
    Public gstremailid As String
    Public stredcr As String
    Public savedfile As String

    ' Answer controls of the testlet and simlet sub-questions and of the S/M questions.
    Public rdotestsim() As RadioButton
    Public chktestsim() As CheckBox
    Public buttestsimques() As Button
    Public lbltestsimsubques As Label
    Public rdomcsa() As RadioButton
    Public chkmcma() As CheckBox
    Public lblmcsaans() As Label
    Public lblmcsaques As Label
    Public lbltestletques As Label
    Public lbltestletquesdes As Label
    Public lblexplnrev As Label
    Public lblcoransrev As Label
    Public lbldragtype2qus() As Label
    Public lbldragtype2ans() As Label
    Public lbldragtype2qusrev() As Label
    Public lbldragtype2ansrev() As Label

    Private rnd As New Random

    ''' <summary>The per-machine data folder: the database, Simures, results and Reports live here.</summary>
    Public Function App_path() As String
        App_path = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\QuadeRen.com\ITESetup\SY0-201(Security+)\Security+"
    End Function

    ''' <summary>Opens the database once for the whole run and makes the data folders where missing.</summary>
    Public Sub open_connection()
        For Each strdir As String In New String() {"Simures", "results", "Reports"}
            Directory.CreateDirectory(App_path() & "\" & strdir)
        Next
        con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & App_path() & "\MiveMex.mdb")
        con.Open()
    End Sub

    ''' <summary>Questions intStartRec .. intStartRec+intNoQues-1 of strTable in QId order.</summary>
    Public Sub FetchQuest(ByVal strTable As String, ByVal intNoQues As Short, ByVal blnRandQues As Boolean, ByVal blnRandAns As Boolean, ByVal intStartRec As Short)
        Dim qids As List(Of Integer) = read_qids("SELECT QId FROM " & strTable & " ORDER BY QId")
        fill_questids(qids.Skip(intStartRec - 1).Take(intNoQues).ToList(), blnRandQues, blnRandAns)
    End Sub

    ''' <summary>intNoQues questions drawn at random from the whole of strTable.</summary>
    Public Sub Fetchquesfor_finalexam(ByVal strTable As String, ByVal intNoQues As Short, ByVal blnRandQues As Boolean, ByVal blnRandAns As Boolean, ByVal intStartRec As Short)
        Dim qids As List(Of Integer) = read_qids("SELECT QId FROM " & strTable & " ORDER BY QId")
        shuffle(qids)
        fill_questids(qids.Take(intNoQues).ToList(), blnRandQues, blnRandAns)
    End Sub

    ''' <summary>The questions of strTable (Cust_examques) in Slno order from Slno intStartRec.</summary>
    Public Sub Fetchquesfor_categoryexam(ByVal strTable As String, ByVal intNoQues As Short, ByVal blnRandQues As Boolean, ByVal blnRandAns As Boolean, ByVal intStartRec As Short)
        Dim qids As List(Of Integer) = read_qids("SELECT Qid FROM " & strTable & " WHERE Slno >= ? ORDER BY Slno", intStartRec)
        fill_questids(qids.Take(intNoQues).ToList(), blnRandQues, blnRandAns)
    End Sub

    ''' <summary>The question ids held in strTable (bookmarked, incorrect or customised questions).</summary>
    Public Sub fetch_custquest(ByVal strTable As String, ByVal intNoQues As Short, ByVal blnRandQues As Boolean, ByVal blnRandAns As Boolean)
        Dim qids As List(Of Integer) = read_qids("SELECT QId FROM " & strTable)
        fill_questids(qids.Take(intNoQues).ToList(), blnRandQues, blnRandAns)
    End Sub

    ''' <summary>
    ''' Mono keeps an AutoSize label one line high whatever its MaximumSize, so text meant to wrap is cut
    ''' off. This keeps lbl as high as its text wrapped at MaximumSize.Width, also after its text or font changes.
    ''' </summary>
    Public Sub wraplabel(ByVal lbl As Label)
        RemoveHandler lbl.TextChanged, AddressOf fitlabel
        RemoveHandler lbl.FontChanged, AddressOf fitlabel
        AddHandler lbl.TextChanged, AddressOf fitlabel
        AddHandler lbl.FontChanged, AddressOf fitlabel
        fitlabel(lbl, EventArgs.Empty)
    End Sub

    Private Sub fitlabel(ByVal sender As Object, ByVal e As EventArgs)
        Dim lbl As Label = sender
        lbl.MinimumSize = New Size(0, TextRenderer.MeasureText(lbl.Text, lbl.Font, New Size(lbl.MaximumSize.Width, 0), TextFormatFlags.WordBreak).Height)
    End Sub

    ''' <summary>Run on every exit: the database is closed so all that was written is kept.</summary>
    Public Sub procto_saveusercount()
        con.Close()
    End Sub

    Private Function read_qids(ByVal strsql As String, ByVal ParamArray values() As Object) As List(Of Integer)
        Return grade_rows(strsql, values).Cast(Of DataRow)().Select(Function(row) CInt(row(0))).ToList()
    End Function

    Private Sub shuffle(ByVal ids As List(Of Integer))
        For i As Integer = ids.Count - 1 To 1 Step -1
            Dim j As Integer = rnd.Next(i + 1)
            Dim tmp As Integer = ids(i)
            ids(i) = ids(j)
            ids(j) = tmp
        Next
    End Sub

    ''' <summary>
    ''' Writes the chosen questions to QuestIds with Index 1..N in display order, and the answer
    ''' options of each S and M question to AnsIds in display order.
    ''' </summary>
    Private Sub fill_questids(ByVal qids As List(Of Integer), ByVal blnRandQues As Boolean, ByVal blnRandAns As Boolean)
        Call New OleDbCommand("DELETE FROM QuestIds", con).ExecuteNonQuery()
        Call New OleDbCommand("DELETE FROM AnsIds", con).ExecuteNonQuery()
        If blnRandQues Then shuffle(qids)
        Dim intansind As Integer = 0
        For i As Integer = 0 To qids.Count - 1
            Dim cmd As New OleDbCommand("INSERT INTO QuestIds ([Index], QId) VALUES (?, ?)", con)
            cmd.Parameters.AddWithValue("@Index", i + 1)
            cmd.Parameters.AddWithValue("@QId", qids(i))
            cmd.ExecuteNonQuery()
            Dim ansids As List(Of Integer) = read_qids("SELECT Answers.[Index] FROM Answers INNER JOIN Questions ON Answers.QId = Questions.QId WHERE Answers.QId = ? AND Questions.QType IN ('S', 'M') ORDER BY Answers.[Index]", qids(i))
            If blnRandAns Then shuffle(ansids)
            For Each intansid As Integer In ansids
                intansind += 1
                cmd = New OleDbCommand("INSERT INTO AnsIds ([Index], AnsId, Qid) VALUES (?, ?, ?)", con)
                cmd.Parameters.AddWithValue("@Index", intansind)
                cmd.Parameters.AddWithValue("@AnsId", intansid)
                cmd.Parameters.AddWithValue("@Qid", qids(i))
                cmd.ExecuteNonQuery()
            Next
        Next
    End Sub

    ''' <summary>A user's password as multiuser_login keeps it: a random salt and the password's PBKDF2 hash, "salt:hash" in Base64.</summary>
    Public Function hash_passwd(ByVal strpass As String) As String
        Dim salt(15) As Byte
        Using rng As New Security.Cryptography.RNGCryptoServiceProvider
            rng.GetBytes(salt)
        End Using
        Using kdf As New Security.Cryptography.Rfc2898DeriveBytes(strpass, salt, 10000)
            Return Convert.ToBase64String(salt) & ":" & Convert.ToBase64String(kdf.GetBytes(32))
        End Using
    End Function

    ''' <summary>True when strpass is the password that hash_passwd stored as strstored.</summary>
    Public Function check_passwdhash(ByVal strpass As String, ByVal strstored As String) As Boolean
        Dim parts() As String = strstored.Split(":"c)
        If parts.Length <> 2 Then Return False
        Using kdf As New Security.Cryptography.Rfc2898DeriveBytes(strpass, Convert.FromBase64String(parts(0)), 10000)
            Return Convert.ToBase64String(kdf.GetBytes(32)) = parts(1)
        End Using
    End Function
End Module
