Imports System.Data.oledb

''' <summary>
''' Form that collects a candidate name, email id and password, checks them, and adds one row to
''' multiuser_login.
''' </summary>
Public Class frmcreateuseracount

    ''' <summary>
    ''' Validation runs first; the insert happens only when every check passes.
    ''' </summary>
    Private Sub butcreateuseract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcreateuseract.Click
        If validate_useract() = False Then Return
        Call insert_muserlogintable()

    End Sub

    Private Sub getconn()
    End Sub

    Private Sub insert_muserlogintable()
        Dim candname, emailid, passwd As String
        Dim cmd As OleDbCommand
        Dim sdr As OleDbDataReader
        Dim sql As String
        Dim intmaxcandid As Short
        Dim intnewcandid As Short
        candname = txtcandname.Text
        emailid = txtemailid.Text
        passwd = txtpasswd.Text

        ' The new candid is the current maximum plus one. For example, a maximum of 7 gives 8.
        cmd = New OleDbCommand("select max(candid) from multiuser_login", con)
        sdr = cmd.ExecuteReader
        ' MAX over an empty table still returns one row, holding DBNull. That value becomes 0, so
        ' the first account gets id 1.
        If sdr.HasRows Then
            sdr.Read()
            ' intmaxcandid is a Short, so a stored maximum above 32767 cannot be assigned here.
            intmaxcandid = IIf(IsDBNull(sdr(0)), 0, sdr.Item(0))
        End If
        ' The reader is closed before the insert command runs on the same connection.
        sdr.Close()
        intnewcandid = intmaxcandid + 1
        ' OleDb binds the ? placeholders by position, not by parameter name, so the four
        ' AddWithValue calls must stay in the same order as the column list.
        sql = "insert into multiuser_login(candid,candname,emailid,passwd) values(?,?,?,?)"
        cmd = New OleDbCommand(sql, con)
        cmd.Parameters.AddWithValue("@candid", intnewcandid)
        cmd.Parameters.AddWithValue("@candname", candname)
        cmd.Parameters.AddWithValue("@emailid", emailid)
        ' The stored value is whatever hash_passwd returns, not the typed password.
        cmd.Parameters.AddWithValue("@passwd", hash_passwd(passwd))
        cmd.ExecuteNonQuery()
        Dim retvalue As Short
        retvalue = MsgBox("User account created successfully" & vbCrLf & "Do you want to create one more user account?", MsgBoxStyle.YesNo)
        ' Yes clears all three boxes so another account can be entered. Any other answer closes
        ' this form.
        If retvalue = vbYes Then
            txtcandname.Text = ""
            txtemailid.Text = ""
            txtpasswd.Text = ""
            txtcandname.Focus()
        Else
            Dim frmobj As New frmmultiuserlogin
            frmobj.Activate()
            Me.Close()
            Me.Dispose(False)
        End If
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order: name, email, then password. The first failure shows a
    ''' message, focuses that box (clearing it on length or format errors) and returns False. True
    ''' is returned only when everything passes.
    ''' </summary>
    Private Function validate_useract() As Boolean
        Dim inc_email As Integer
        inc_email = 0
        validate_useract = True

        If txtcandname.Text = "" Then
            MsgBox("Candidate name cannot be blank")
            txtcandname.Focus()
            Return False
        ElseIf Len(txtcandname.Text) > 10 Then
            MsgBox("Candidate name cannot be more than 10 characters")
            txtcandname.Text = ""
            txtcandname.Focus()
            Return False
        ElseIf (txtemailid.Text = "") Then
            MsgBox("emailid cannot be blank")
            txtemailid.Focus()
            Return False
        Else
            Dim eml As String
            eml = Trim(txtemailid.Text)
            If InStr(1, eml, "@") = 0 Then
                MsgBox("@ symbol to be used atleast once")
                txtemailid.Text = ""
                txtemailid.Focus()
                Return False
            Else
                Dim index As Integer
                'InStr( MainString, searchingSubString )
                Do While InStr(1, eml, ".")
                    index = InStr(1, eml, ".", vbTextCompare)
                    eml = Mid(eml, index + 1)
                    inc_email = inc_email + 1
                Loop
                If inc_email > 2 Then
                    MsgBox("for email-id maximumm two dots are allowed")
                    txtemailid.Text = ""
                    txtemailid.Focus()
                    Return False
                End If
                ' The password is checked only after the email passes. The limit is 8 characters.
                If txtpasswd.Text = "" Then
                    MsgBox("Password cannot be blank")
                    txtpasswd.Focus()
                    Return False
                ElseIf Len(txtpasswd.Text) > 8 Then
                    MsgBox("Password cannot be more than 8 characters")
                    txtpasswd.Text = ""
                    txtpasswd.Focus()
                    Return False
                Else
                End If
            End If
        End If
    End Function

    Private Sub frmcreateuseracount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call getconn()
        txtcandname.Focus()
    End Sub

    Private Sub txtcandname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcandname.KeyPress
        ' Letters, digits and control keys such as Backspace are accepted. Any other key is
        ' dropped and a message is shown.
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or Char.IsLetter(e.KeyChar)) Then
            e.Handled = True
            MsgBox("Please enter valid name")
        End If
    End Sub

    Private Sub txtemailid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtemailid.KeyPress
        Dim o As TextBox
        o = CType(sender, TextBox)
        ' This first test allows letters, digits, control keys, and a "." or "@" only if the box
        ' does not already contain one.
        If Not ((Char.IsDigit(e.KeyChar) Or Char.IsLetter(e.KeyChar) Or Char.IsControl(e.KeyChar) Or _
                     (e.KeyChar = "." And o.Text.IndexOf(".") < 0) Or _
                     (e.KeyChar = "@" And o.Text.IndexOf("@") < 0))) Then
            e.Handled = True
        End If
        ' This test overrides the one above: a dot is accepted whenever the box is not empty, so
        ' repeated dots can be typed. validate_useract limits the count to two.
        If e.KeyChar = "." Then
            If o.TextLength > 0 Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If

        ' "@" is accepted only if it is not the first character and no "@" is present yet.
        If e.KeyChar = "@" Then
            If o.TextLength > 0 And (o.Text.IndexOf("@") < 0) Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtpasswd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpasswd.KeyPress
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or Char.IsLetter(e.KeyChar)) Then
            e.Handled = True
            MsgBox("Please enter valid password")
        End If
    End Sub

    ''' <summary>
    ''' Closes the form without saving anything.
    ''' </summary>
    Private Sub butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcancel.Click
        Me.Close()
    End Sub
End Class
