''' <summary>
''' Collects an order reference number and an e-mail id, checks them, and writes an activation-key
''' request to ProductCode.txt under a fixed subfolder of the common application data folder. Checks
''' and the file write go through helpers on frmEmail. The user may then open the file in Notepad.
''' Leaving by the Exit button or by closing the form brings frmReg back.
''' </summary>
Public Class frmPrint
    
    Private Function App_path1()
        ' The path is rebuilt on every call and has no trailing backslash, so callers append
        ' "\User\ProductCode.txt" themselves.
        App_path1 = (System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)) + "\QuadeRen.com" + "\ITESetup\SK0-005(Server+)"
    End Function
    Private Sub cmdPrintFile_Click(sender As Object, e As EventArgs) Handles cmdPrintFile.Click
        Dim myText As String = TextBox1.Text
        Dim myText1 As String = TextBox2.Text
        ' The checks run in order and stop at the first failure. Only a truly empty string fails
        ' here, so "   " passes and its trimmed length of 0 also passes the 30-character check.
        If myText = "" Then
            MsgBox("Please enter the Order reference Number", , "Enter Order Reference Number")
        ElseIf Len(Trim(myText)) > 30 Then
            MsgBox("Order Reference Number cannot be greater than 30 digits", , "Invalid Order reference Number")
        ElseIf lblPid.Text = myText Then
            MsgBox("Product id and Order Reference Number cannot be same", , "Invalid Order Reference Number")
        ElseIf frmEmail.ValidateString(myText) = False Then
            MsgBox("Please check the Order Reference Number", , "Invalid Order Reference Number")
        Else
            ' The trimmed length is compared with CountChars for the first character. For "AAAA"
            ' both are 4, so the entry is rejected. For "AAB" they are 3 and 2, so it passes.
            Dim len7 As Integer = Len(Trim(myText))
            Dim ch7 As String = Mid(myText, 1, 1)
            Dim i7 As Integer = frmEmail.CountChars(myText, ch7)
            If len7 = i7 Then
                MsgBox("All characters in Order Reference Number cannot be same", , "Invalid order Reference Number")
            ElseIf myText1 = "" Then
                MsgBox("Please enter the E-mail id", , "Enter E-mail id")
            ElseIf Len(Trim(myText1)) < 8 Then
                MsgBox("E-mail id cannot be less than 8 characters", , "Invalid E-mail id")
            ElseIf Len(Trim(myText1)) > 60 Then
                MsgBox("E-mail id cannot be greater than 60 characters", , "Invalid E-mail")
            ElseIf frmEmail.IsValidEmail(myText1) = False Then
                MsgBox("Please check the E-mail id", , "Invalid E-mail id")
            Else
                Dim culture As System.Globalization.CultureInfo
                culture = System.Globalization.CultureInfo.CurrentCulture
                Dim str_Country As String = culture.DisplayName
                ' Both values come from culture.DisplayName, so the Country and Locale Language
                ' lines in the file show the same text.
                Dim str_lang = culture.DisplayName
                Dim myText3 As String
                Dim myText4 As String
                Dim myText5 As String
                Dim filepath1 As String
                myText3 = "Please copy and paste the information below in to the e-mail body." + "Please mention the Subject of the mail as Request for Activation Key For Server+ Exam Simulator"
                myText4 = "and send the e-mail to cs@keyorders.example"
                myText5 = "You will receive activation key in your e-mail id within 24 hours."
                ' The path is written into the file's own content as its last line.
                filepath1 = App_path1() & "\User\ProductCode.txt"
                frmEmail.writefile(App_path1() & "\User\ProductCode.txt", myText3 + vbNewLine + myText4 + vbNewLine + myText5 + vbNewLine + vbNewLine + "E-mail ID:" + myText1 + vbNewLine + "Order Reference Number:" + myText + vbNewLine + "Product ID:" + lblPid.Text + vbNewLine + "Country: " + str_Country + vbNewLine + "Locale Language: " + str_lang + vbNewLine + "File Path: " + filepath1)
                If MsgBox("Details written to file " + vbNewLine & App_path1() & "\User\ProductCode.txt" & vbNewLine & "Do you want to open file to view?", vbYesNo, "Print To File") = vbYes Then
                    Dim programName As String
                    Dim fileName As String
                    fileName = App_path1() & "\User\ProductCode.txt"
                    ' Notepad opens only after the user answers Yes. The file stays written either
                    ' way.
                    programName = "notepad " + fileName
                    Dim retVal As Boolean
                    retVal = Shell(programName, vbNormalFocus)
                Else
                End If
            End If
        End If
    End Sub
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        frmReg.Show()
        Me.Close()
    End Sub
    Private Sub frmPrint_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' This runs on every close, including the title-bar button, so frmReg is shown again.
        ' After cmdExit it is shown a second time.
        frmReg.Show()
    End Sub
End Class
