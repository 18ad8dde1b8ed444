' Handles question navigation and answer review on the exam form. Next and Previous save the
' current answer and bookmark unless review or result mode is on, clear the old question's
' controls, and ask QuestIds for the nearest Index in the chosen direction, optionally limited to
' bookmarked, unattempted or incorrect questions. For drag-and-drop questions, the review and
' result helpers build a column of correct-match labels from DragNdrop or DragNDrop1 below the
' question area. The question column must be built before the answer column, which lines up
' against it. The remaining handlers route mouse-wheel scrolling, pause the timer, reset answers
' and open the exhibit, flash card, notes and review dialogs.
Imports System.Data.OleDb
Imports System.Management
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Net.Mail
Imports Microsoft.VisualBasic.PowerPacks
Imports gCursorLib
Imports System.Drawing.Drawing2D

Partial Public Class frmexam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appearance settings for the gCursor type from gCursorLib; the enum fields are given raw
    ''' integers that convert to the library's own enum types.
    ''' </summary>
    Dim HotSpot As System.Drawing.ContentAlignment = ContentAlignment.MiddleCenter
    Dim TextAlign As System.Drawing.ContentAlignment = ContentAlignment.MiddleCenter

    Dim TextAutoFit As gCursor.eTextAutoFit = 2
    Dim TextType As gCursor.eType = 2
    Dim TextFill As gCursor.eTextFade = 0
    Dim TextColor As System.Drawing.Color = Color.Black
    Dim TextShadowColor As System.Drawing.Color = Color.Black
    Dim TextBoxColor As System.Drawing.Color = Color.LightGray
    Dim TextBorderColor As System.Drawing.Color = Color.Black
    Dim ImageBoxColor As System.Drawing.Color = Color.Green
    Dim ImageBorderColor As System.Drawing.Color = Color.Black
    Dim TextFont As Font = New Font("Microsoft Sans Serif", 10)
    Dim tmpmaxquslen As Integer = 0
    Dim tmpmaxanslen As Integer = 0
    Dim temp As String = ""

    ''' <summary>
    ''' InitializeComponent must run before any handler here uses the designer-created panels,
    ''' buttons and timer.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Builds the review-mode answer display for a drag type 2 question. It counts the visible
    ''' question and answer labels among the first ten, places a caption below the longer column and
    ''' then builds the correct-answer columns under that caption.
    ''' </summary>
    Private Sub show_dragtype2ansinrevmode()
        Dim noofqus As Integer
        Dim noofans As Integer

        noofqus = 0

        ' The count is later used as the index of the last visible label, so visible labels are
        ' expected to fill indices 0 to count-1 with no gaps.
        For i = 0 To 9
            If lbldragtype2qus(i).Visible Then
                noofqus = noofqus + 1
            End If
        Next

        noofans = 0

        For i = 0 To 9
            If lbldragtype2ans(i).Visible Then
                noofans = noofans + 1
            End If
        Next

        If gblnrevbutclk = True Then
            lblcoransrev = New Label
            lblcoransrev.Visible = True
            lblcoransrev.AutoSize = True
            ' With AutoSize on, a maximum width of the panel width minus 50 makes long text wrap;
            ' a height of 0 leaves the height unlimited.
            lblcoransrev.MaximumSize = New Size(panelques.Width - 50, 0)
            lblcoransrev.Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, _
                    System.Drawing.FontStyle.Regular)
            panelques.Controls.Add(lblcoransrev)
            lblcoransrev.Text = "The correct answer for this particular question is displayed on the left"
            ' The caption starts at the same left edge as the question column.
            lblcoransrev.Left = lbldragtype2qus(noofqus - 1).Left
        End If

        ' This compares label counts, not heights. With 4 visible questions and 6 visible answers,
        ' the caption goes 10 pixels below lbldragtype2ans(5). Top is set whether or not the label
        ' was created above, so lblcoransrev must already refer to a label when gblnrevbutclk is
        ' False.
        If noofans > noofqus Then
            lblcoransrev.Top = lbldragtype2ans(noofans - 1).Top + lbldragtype2ans(noofans - 1).Height + 10
        Else
            lblcoransrev.Top = lbldragtype2qus(noofqus - 1).Top + lbldragtype2qus(noofqus - 1).Height + 10
        End If

        ' The question column must be built first, because the answer builder places its first
        ' label relative to lbldragtype2qusrev(0).
        create_labeltodispques_inrevmode()
        create_labeltodispans_inrevmode()

    End Sub
    ''' <summary>
    ''' Works like show_dragtype2ansinrevmode and still counts the lbldragtype2qus and
    ''' lbldragtype2ans labels, but fills the columns from DragNDrop1 through the drag type 3
    ''' builders.
    ''' </summary>
    Private Sub show_dragtype3ansinrevmode()
        Dim noofqus As Integer
        Dim noofans As Integer

        noofqus = 0

        For i = 0 To 9
            If lbldragtype2qus(i).Visible Then
                noofqus = noofqus + 1
            End If
        Next

        noofans = 0

        For i = 0 To 9
            If lbldragtype2ans(i).Visible Then
                noofans = noofans + 1
            End If
        Next

        If gblnrevbutclk = True Then
            lblcoransrev = New Label
            lblcoransrev.Visible = True
            lblcoransrev.AutoSize = True
            lblcoransrev.MaximumSize = New Size(panelques.Width - 50, 0)
            lblcoransrev.Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, _
                    System.Drawing.FontStyle.Regular)
            panelques.Controls.Add(lblcoransrev)
            lblcoransrev.Text = "The correct answer for this particular question is displayed on the left"
            lblcoransrev.Left = lbldragtype2qus(noofqus - 1).Left
        End If

        If noofans > noofqus Then
            lblcoransrev.Top = lbldragtype2ans(noofans - 1).Top + lbldragtype2ans(noofans - 1).Height + 10
        Else
            lblcoransrev.Top = lbldragtype2qus(noofqus - 1).Top + lbldragtype2qus(noofqus - 1).Height + 10
        End If

        create_labeltodispdragtype3ques_inrevmode()
        create_labeltodispdragtype3ans_inrevmode()

    End Sub

    ''' <summary>
    ''' Works like the review-mode version, but the caption is created only when gblnResOpen is set,
    ''' for viewing results.
    ''' </summary>
    Private Sub show_dragtype2ansinresmode()
        Dim noofqus As Integer
        Dim noofans As Integer

        noofqus = 0

        For i = 0 To 9
            If lbldragtype2qus(i).Visible Then
                noofqus = noofqus + 1
            End If
        Next

        noofans = 0

        For i = 0 To 9
            If lbldragtype2ans(i).Visible Then
                noofans = noofans + 1
            End If
        Next

        If gblnResOpen = True Then
            lblcoransrev = New Label
            lblcoransrev.Visible = True
            lblcoransrev.AutoSize = True
            lblcoransrev.MaximumSize = New Size(panelques.Width - 50, 0)
            lblcoransrev.Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, _
                    System.Drawing.FontStyle.Regular)
            panelques.Controls.Add(lblcoransrev)
            lblcoransrev.Text = "The correct answer for this particular question is displayed on the left"
            lblcoransrev.Left = lbldragtype2qus(noofqus - 1).Left
        End If

        If noofans > noofqus Then
            lblcoransrev.Top = lbldragtype2ans(noofans - 1).Top + lbldragtype2ans(noofans - 1).Height + 10
        Else
            lblcoransrev.Top = lbldragtype2qus(noofqus - 1).Top + lbldragtype2qus(noofqus - 1).Height + 10
        End If

        create_labeltodispques_inrevmode()
        create_labeltodispans_inrevmode()

    End Sub
    ''' <summary>
    ''' Works like show_dragtype3ansinrevmode, but it is gated on gblnResOpen.
    ''' </summary>
    Private Sub show_dragtype3ansinresmode()
        Dim noofqus As Integer
        Dim noofans As Integer

        noofqus = 0

        For i = 0 To 9
            If lbldragtype2qus(i).Visible Then
                noofqus = noofqus + 1
            End If
        Next

        noofans = 0

        For i = 0 To 9
            If lbldragtype2ans(i).Visible Then
                noofans = noofans + 1
            End If
        Next

        If gblnResOpen = True Then
            lblcoransrev = New Label
            lblcoransrev.Visible = True
            lblcoransrev.AutoSize = True
            lblcoransrev.MaximumSize = New Size(panelques.Width - 50, 0)
            lblcoransrev.Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, _
                    System.Drawing.FontStyle.Regular)
            panelques.Controls.Add(lblcoransrev)
            lblcoransrev.Text = "The correct answer for this particular question is displayed on the left"
            lblcoransrev.Left = lbldragtype2qus(noofqus - 1).Left
        End If

        If noofans > noofqus Then
            lblcoransrev.Top = lbldragtype2ans(noofans - 1).Top + lbldragtype2ans(noofans - 1).Height + 10
        Else
            lblcoransrev.Top = lbldragtype2qus(noofqus - 1).Top + lbldragtype2qus(noofqus - 1).Height + 10
        End If

        create_labeltodispdragtype3ques_inrevmode()
        create_labeltodispdragtype3ans_inrevmode()

    End Sub
    ''' <summary>
    ''' Creates ten hidden, bordered labels stacked under lblcoransrev, then shows one per correct
    ''' DragNdrop row with that row's Question text. Because each label is mxqusht high with a 10
    ''' pixel gap, label i sits at caption bottom + 10 + i*(mxqusht+10). For a caption ending at 200
    ''' and mxqusht 30, the tops are 210, 250 and 290.
    ''' </summary>
    Private Sub create_labeltodispques_inrevmode()
        Dim i As Integer
        Dim noofqusdisp As Integer
        ' Without Preserve, ReDim replaces the array with eleven empty slots. Only slots 0 to 9
        ' get labels below.
        ReDim lbldragtype2qusrev(10)
        noofqusdisp = 0


        For i = 0 To 9
            If lbldragtype2qus(i).Visible Then
                noofqusdisp = noofqusdisp + 1
            End If
        Next

        For i = 0 To 9
            lbldragtype2qusrev(i) = New Label
            ' Names are numbered from 1, so slot 0 is lbldragtype2qusrev1.
            lbldragtype2qusrev(i).Name = "lbldragtype2qusrev" & i + 1
            lbldragtype2qusrev(i).Visible = False
            lbldragtype2qusrev(i).Size = New Size(mxquswt, mxqusht)
            lbldragtype2qusrev(i).BorderStyle = BorderStyle.FixedSingle
            lbldragtype2qusrev(i).Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, _
                    System.Drawing.FontStyle.Regular)
            If i = 0 Then
                lbldragtype2qusrev(i).Left = lblcoransrev.Left
                lbldragtype2qusrev(i).Top = lblcoransrev.Top + lblcoransrev.Height + 10
            Else
                lbldragtype2qusrev(i).Left = lbldragtype2qusrev(i - 1).Left
                lbldragtype2qusrev(i).Top = lbldragtype2qusrev(i - 1).Top + lbldragtype2qusrev(i - 1).Height + 10
            End If
            lbldragtype2qusrev(i).BackColor = Color.LightGray
            panelques.Controls.Add(lbldragtype2qusrev(i))
        Next

        ' OleDb parameters are positional, so the "?" name is ignored and gintqid binds to the
        ' single placeholder. Yes is the Access boolean literal.
        Dim CMD As OleDbCommand = New OleDbCommand("select Question from DragNdrop where Qid=? and AnsCor=Yes order by AnsSrno", con)
        CMD.Parameters.AddWithValue("?", gintqid)
        Dim CMDrd As OleDbDataReader = CMD.ExecuteReader()
        ' Rows fill labels in order from index 0, and labels with no matching row stay hidden.
        i = 0
        While CMDrd.Read
            lbldragtype2qusrev(i).Visible = True
            lbldragtype2qusrev(i).Text = CMDrd("Question")
            i = i + 1
        End While
        CMDrd.Close()

    End Sub
    ''' <summary>
    ''' This is the drag type 3 form of the question column: twelve labels are created and filled
    ''' from DragNDrop1.
    ''' </summary>
    Private Sub create_labeltodispdragtype3ques_inrevmode()
        Dim i As Integer
        Dim noofqusdisp As Integer
        ' Twelve labels are created, so slots 0 to 11 are filled and slot 12 stays empty.
        ReDim lbldragtype2qusrev(12)
        noofqusdisp = 0


        For i = 0 To 11
            If lbldragtype2qus(i).Visible Then
                noofqusdisp = noofqusdisp + 1
            End If
        Next

        For i = 0 To 11
            lbldragtype2qusrev(i) = New Label
            lbldragtype2qusrev(i).Name = "lbldragtype2qusrev" & i + 1
            lbldragtype2qusrev(i).Visible = False
            lbldragtype2qusrev(i).Size = New Size(mxquswt, mxqusht)
            lbldragtype2qusrev(i).BorderStyle = BorderStyle.FixedSingle
            lbldragtype2qusrev(i).Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, _
                    System.Drawing.FontStyle.Regular)
            If i = 0 Then
                lbldragtype2qusrev(i).Left = lblcoransrev.Left
                lbldragtype2qusrev(i).Top = lblcoransrev.Top + lblcoransrev.Height + 10
            Else
                lbldragtype2qusrev(i).Left = lbldragtype2qusrev(i - 1).Left
                lbldragtype2qusrev(i).Top = lbldragtype2qusrev(i - 1).Top + lbldragtype2qusrev(i - 1).Height + 10
            End If
            lbldragtype2qusrev(i).BackColor = Color.LightGray
            panelques.Controls.Add(lbldragtype2qusrev(i))
        Next

        ' Rows whose Question is 'NA' are skipped, and ordering by AnsInd sets the display order.
        ' Only the Question column is read, even though all columns are selected.
        Dim CMD As OleDbCommand = New OleDbCommand("select * from DragNDrop1 where Qid=? and Question<>'NA'  order by AnsInd", con)
        CMD.Parameters.AddWithValue("?", gintqid)
        Dim CMDrd As OleDbDataReader = CMD.ExecuteReader()
        i = 0
        While CMDrd.Read
            lbldragtype2qusrev(i).Visible = True
            lbldragtype2qusrev(i).Text = CMDrd("Question")
            i = i + 1
        End While
        CMDrd.Close()

    End Sub
    ''' <summary>
    ''' Builds the drag type 3 answer column, which starts 100 pixels to the right of the first
    ''' question label and at the same top.
    ''' </summary>
    Private Sub create_labeltodispdragtype3ans_inrevmode()
        Dim i As Integer
        Dim noofqusdisp As Integer
        ReDim lbldragtype2ansrev(12)
        noofqusdisp = 0

        For i = 0 To 11
            If lbldragtype2qus(i).Visible Then
                noofqusdisp = noofqusdisp + 1
            End If
        Next

        For i = 0 To 11
            lbldragtype2ansrev(i) = New Label
            lbldragtype2ansrev(i).Name = "lbldragtype2ansrev" & i + 1
            lbldragtype2ansrev(i).Visible = False
            lbldragtype2ansrev(i).Size = New Size(mxquswt, mxqusht)
            lbldragtype2ansrev(i).BorderStyle = BorderStyle.FixedSingle
            lbldragtype2ansrev(i).Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, _
                    System.Drawing.FontStyle.Regular)
            If i = 0 Then
                ' This reads lbldragtype2qusrev(0), so create_labeltodispdragtype3ques_inrevmode
                ' must have run first.
                lbldragtype2ansrev(i).Left = lbldragtype2qusrev(0).Left + lbldragtype2qusrev(0).Width + 100
                lbldragtype2ansrev(i).Top = lblcoransrev.Top + lblcoransrev.Height + 10
            Else
                lbldragtype2ansrev(i).Left = lbldragtype2ansrev(i - 1).Left
                lbldragtype2ansrev(i).Top = lbldragtype2ansrev(i - 1).Top + lbldragtype2ansrev(i - 1).Height + 10
            End If
            lbldragtype2ansrev(i).BackColor = Color.LightGray
            panelques.Controls.Add(lbldragtype2ansrev(i))
        Next

        ' Question and Answer are each filtered on 'NA' separately, so the two columns can list
        ' different numbers of entries.
        Dim CMD As OleDbCommand = New OleDbCommand("select Answer from DragNdrop1 where Qid=? and Answer<>'NA' order by AnsInd", con)
        CMD.Parameters.AddWithValue("?", gintqid)
        Dim CMDrd As OleDbDataReader = CMD.ExecuteReader()
        i = 0
        While CMDrd.Read
            lbldragtype2ansrev(i).Visible = True
            lbldragtype2ansrev(i).Text = CMDrd("Answer")
            i = i + 1
        End While
        CMDrd.Close()
    End Sub
    ''' <summary>
    ''' Builds the drag type 2 answer column beside the question column, with the same sizes and
    ''' gaps.
    ''' </summary>
    Private Sub create_labeltodispans_inrevmode()
        Dim i As Integer
        Dim noofqusdisp As Integer
        ReDim lbldragtype2ansrev(10)
        noofqusdisp = 0


        For i = 0 To 9
            If lbldragtype2qus(i).Visible Then
                noofqusdisp = noofqusdisp + 1
            End If
        Next

        For i = 0 To 9
            lbldragtype2ansrev(i) = New Label
            lbldragtype2ansrev(i).Name = "lbldragtype2ansrev" & i + 1
            lbldragtype2ansrev(i).Visible = False
            lbldragtype2ansrev(i).Size = New Size(mxquswt, mxqusht)
            lbldragtype2ansrev(i).BorderStyle = BorderStyle.FixedSingle
            lbldragtype2ansrev(i).Font = New System.Drawing.Font("Microsoft Sans Serif", intfontsize, _
                    System.Drawing.FontStyle.Regular)
            If i = 0 Then
                lbldragtype2ansrev(i).Left = lbldragtype2qusrev(0).Left + lbldragtype2qusrev(0).Width + 100
                lbldragtype2ansrev(i).Top = lblcoransrev.Top + lblcoransrev.Height + 10
            Else
                lbldragtype2ansrev(i).Left = lbldragtype2ansrev(i - 1).Left
                lbldragtype2ansrev(i).Top = lbldragtype2ansrev(i - 1).Top + lbldragtype2ansrev(i - 1).Height + 10
            End If
            lbldragtype2ansrev(i).BackColor = Color.LightGray
            panelques.Controls.Add(lbldragtype2ansrev(i))

        Next

        ' The same Qid, AnsCor filter and AnsSrno order are used as in the question query, so
        ' answer label i lines up with question label i on the same row.
        Dim CMD As OleDbCommand = New OleDbCommand("select Answer from DragNdrop where Qid=? and AnsCor=Yes order by AnsSrno", con)
        CMD.Parameters.AddWithValue("?", gintqid)
        Dim CMDrd As OleDbDataReader = CMD.ExecuteReader()

        i = 0
        While CMDrd.Read
            lbldragtype2ansrev(i).Visible = True
            lbldragtype2ansrev(i).Text = CMDrd("Answer")
            i = i + 1
        End While
        CMDrd.Close()
    End Sub
    ''' <summary>
    ''' CStr of the enum stores its numeric value as text, for example "2" when the form is
    ''' maximized.
    ''' </summary>
    Private Sub frmexam_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        mywindowstate = CStr(Me.WindowState)
    End Sub
    ''' <summary>
    ''' Mouse-wheel events go to the focused control, so focusing the panel on hover lets its
    ''' MouseWheel handler scroll it.
    ''' </summary>
    Private Sub panelques_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelques.MouseEnter
        panelques.Focus()
    End Sub

    ''' <summary>
    ''' Each notch scrolls exactly 2 units whatever the size of Delta, and the value is clamped at
    ''' the ends. For example, a value of 1 scrolled up gives -1, which is below Minimum, so the
    ''' value is set to Minimum instead.
    ''' </summary>
    Private Sub panelques_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelques.MouseWheel
        If e.Delta > 0 Then
            If Not panelques.VerticalScroll.Value - 2 < panelques.VerticalScroll.Minimum Then
                panelques.VerticalScroll.Value -= 2
            Else
                panelques.VerticalScroll.Value = panelques.VerticalScroll.Minimum
            End If
        Else
            If Not panelques.VerticalScroll.Value + 2 > panelques.VerticalScroll.Maximum Then
                panelques.VerticalScroll.Value += 2
            Else
                panelques.VerticalScroll.Value = panelques.VerticalScroll.Maximum
            End If
        End If

    End Sub

    ''' <summary>
    ''' Gives the answer panel focus on hover so that it gets wheel events.
    ''' </summary>
    Private Sub panelansoption_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelansoption.MouseEnter
        panelansoption.Focus()
    End Sub

    ''' <summary>
    ''' Uses the same clamped 2-unit steps as panelques_MouseWheel.
    ''' </summary>
    Private Sub panelansoption_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelansoption.MouseWheel

        If e.Delta > 0 Then
            If Not panelansoption.VerticalScroll.Value - 2 < panelansoption.VerticalScroll.Minimum Then
                panelansoption.VerticalScroll.Value -= 2
            Else
                panelansoption.VerticalScroll.Value = panelansoption.VerticalScroll.Minimum
            End If
        Else
            If Not panelansoption.VerticalScroll.Value + 2 > panelansoption.VerticalScroll.Maximum Then
                panelansoption.VerticalScroll.Value += 2
            Else
                panelansoption.VerticalScroll.Value = panelansoption.VerticalScroll.Maximum
            End If
        End If

    End Sub
    Public Sub butexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butexit.Click
        Close()
    End Sub

    ''' <summary>
    ''' mblnExhClk is true only while the exhibit dialog is open.
    ''' </summary>
    Private Sub butexhibit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mblnExhClk = True
        frmexhibit.Text = "Exhibit"
        frmexhibit.ShowDialog()
        mblnExhClk = False
    End Sub

    ''' <summary>
    ''' A new flash card form is made on each click. ShowDialog does not dispose a form when it
    ''' closes, so Dispose releases it here after it closes.
    ''' </summary>
    Private Sub butflashcard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butflashcard.Click
        mblnFlashClk = True
        Dim frmflash = New frmsimletflashcard
        frmflash.Text = "Flash Card"
        frmflash.ShowDialog()
        frmflash.Dispose()

    End Sub


    ''' <summary>
    ''' Moves to the next question in the active filter. When none is left, it shows a message and
    ''' redraws the current question through the retry path.
    ''' </summary>
    Private Sub butnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butnext.Click
        Dim CMD As OleDbCommand
        Dim rdCMD As OleDbDataReader
        Dim blnretry As Boolean = False

        ' Runs before the CheckPoint label, so a retry does not repeat it.
        setdefaultin_navmode()

CheckPoint:

        ' Previous is turned back on when moving forward, unless blnprevdisabled is set.
        If butprev.Enabled = False And blnprevdisabled = False Then
            butprev.Enabled = True
        End If
        mintPrevQuesInd = mintCurQuesInd
        If gblnrevbutclk = False And gblnResOpen = False Then
            ' The bookmark and answer are saved only outside review and result modes, so browsing
            ' in those modes does not change stored answers. strQuestType still holds the old
            ' question's type here, because the new question is loaded further down.
            insert_bookmarktable()
        End If
        remove_controls(strQuestType)
        If gblnrevbutclk = False And gblnResOpen = False Then
            insertupdatetables(strQuestType)
        End If

        ' The first matching flag wins: retry (no filter), then bookmarked, unattempted and
        ' incorrect, then the review button, which also limits the list to incorrect questions.
        ' For example, with gblnrevunans set and a current Index of 5, the first row with
        ' Attempted = No and Index > 5, such as Index 8, is shown.
        If blnretry = True Then
            CMD = New OleDbCommand("SELECT QId,[Index] FROM QuestIds where [Index] > ? ORDER BY [Index] ", con)
        ElseIf gblnrevbookmarkques = True Then
            CMD = New OleDbCommand("SELECT QId,[Index] FROM QuestIds where Bookmarked = Yes and [Index] > ? ORDER BY [Index] ", con)
        ElseIf gblnrevunans = True Then
            CMD = New OleDbCommand("SELECT QId,[Index] FROM QuestIds where Attempted = No and [Index] > ? ORDER BY [Index] ", con)
        ElseIf gblnrevincorrectques = True Then
            CMD = New OleDbCommand("SELECT QId,[Index] FROM QuestIds where Incorrect = Yes and [Index] > ? ORDER BY [Index] ", con)
        ElseIf gblnrevbutclk = True Then
            CMD = New OleDbCommand("SELECT QId,[Index] FROM QuestIds where Incorrect = Yes and [Index] > ? ORDER BY [Index] ", con)
        Else
            CMD = New OleDbCommand("SELECT QId,[Index] FROM QuestIds where [Index] > ? ORDER BY [Index] ", con)
        End If
        CMD.Parameters.AddWithValue("?", mintCurQuesInd)

        rdCMD = CMD.ExecuteReader()

        ' Only the first row is read, which is the nearest higher Index because of the ascending
        ' order. Column 1 becomes the current Index and column 0, the QId, is passed to the
        ' display routine.
        If rdCMD.HasRows Then

            rdCMD.Read()
            mintCurQuesInd = rdCMD(1)
            mintrevquessno = mintrevquessno + 1
            procto_dispquesandansoption(rdCMD(0))
        Else

            ' At the end of the list, the index is lowered by one and the whole step is repeated
            ' with no filter, so the "[Index] > ?" query finds the current question again even when
            ' it no longer matches the filter, and redraws it, with Next left disabled. For example, if the current Index is 12, the retry searches for
            ' Index > 11. mintrevquessno is lowered here and raised again on the retry, so the net
            ' change is zero.
            mintPrevQuesInd = mintCurQuesInd
            butnext.Enabled = False


            MsgBox("You are at the Last Question", MsgBoxStyle.Information, "Exam Questions")
            mintCurQuesInd = mintPrevQuesInd - 1
            mintrevquessno = mintrevquessno - 1
            rdCMD.Close()
            blnretry = True
            GoTo CheckPoint
        End If

        ' Refreshes the bookmark and notes state for the question now on screen.
        disp_bookmarkedques()
        fetch_usernotes()
        rdCMD.Close()

        ' The controls of the new question are restyled to match the current scheme of the panel.
        ' Black applies the dark scheme, Snow the light one, and any other color leaves them
        ' unchanged.
        If panelques.BackColor = Color.Black Then
            changefrom_whitetoblack()
        ElseIf panelques.BackColor = Color.Snow Then
            changefrom_blacktowhite()
        End If

    End Sub
    ''' <summary>
    ''' mblnnotesclk is True only while the modal notes dialog is open.
    ''' </summary>
    Private Sub butnotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butnotes.Click
        mblnnotesclk = True
        frmnotes.ShowDialog()
        mblnnotesclk = False
    End Sub
    ''' <summary>
    ''' Toggles the exam timer and swaps the button caption to match. The &amp; marks the access
    ''' key, so Alt+A pauses and Alt+R restarts.
    ''' </summary>
    Private Sub butpausetime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butpausetime.Click
        If tmrexamtime.Enabled = False Then
            tmrexamtime.Enabled = True
            butpausetime.Text = "P&ause Timer"
        Else
            tmrexamtime.Enabled = False
            butpausetime.Text = "&Restart Timer"
        End If
    End Sub
    ''' <summary>
    ''' Mirrors butnext_Click in the other direction. It searches for a lower Index in descending
    ''' order, so the first row is the nearest earlier question, and it lowers mintrevquessno
    ''' instead of raising it.
    ''' </summary>
    Private Sub butprev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butprev.Click
        Dim CMD As OleDbCommand
        Dim rdCMD As OleDbDataReader
        Dim blnretry As Boolean = False

        setdefaultin_navmode()

CheckPoint:

        ' Next is always turned back on here. There is no flag like blnprevdisabled that keeps it
        ' off.
        If butnext.Enabled = False Then
            butnext.Enabled = True
        End If

        mintPrevQuesInd = mintCurQuesInd
        If gblnrevbutclk = False And gblnResOpen = False Then
            insert_bookmarktable()
        End If

        remove_controls(strQuestType)
        If gblnrevbutclk = False And gblnResOpen = False Then
            insertupdatetables(strQuestType)
        End If
        If blnretry = True Then
            ' All six queries use "[Index] < ?" with descending order, and the flags take priority
            ' in the same order as in butnext_Click.
            CMD = New OleDbCommand("SELECT QId,[Index] FROM QuestIds where [Index] < ? ORDER BY [Index] desc", con)
        ElseIf gblnrevbookmarkques = True Then
            CMD = New OleDbCommand("SELECT QId,[Index] FROM QuestIds where Bookmarked=yes and [Index] < ? ORDER BY [Index] desc", con)
        ElseIf gblnrevunans = True Then
            CMD = New OleDbCommand("SELECT QId,[Index] FROM QuestIds where Attempted = No and [Index] < ? ORDER BY [Index] desc", con)
        ElseIf gblnrevincorrectques = True Then
            CMD = New OleDbCommand("SELECT QId,[Index] FROM QuestIds where Incorrect = Yes and [Index] < ? ORDER BY [Index] desc", con)
        ElseIf gblnrevbutclk = True Then
            CMD = New OleDbCommand("SELECT QId,[Index] FROM QuestIds where Incorrect = Yes and [Index] < ? ORDER BY [Index] desc", con)
        Else
            CMD = New OleDbCommand("SELECT QId,[Index] FROM QuestIds where [Index] < ? ORDER BY [Index] desc", con)
        End If
        CMD.Parameters.AddWithValue("?", mintCurQuesInd)

        rdCMD = CMD.ExecuteReader()

        If rdCMD.HasRows Then

            rdCMD.Read()
            mintCurQuesInd = rdCMD(1)
            mintrevquessno = mintrevquessno - 1
            procto_dispquesandansoption(rdCMD(0))
        Else

            ' This mirrors the end-of-list handling in butnext_Click. The index is raised by one
            ' so that the unfiltered "[Index] < ?" matches the current question again. For example, Index 1
            ' becomes 2, and the search for Index < 2 returns Index 1.
            mintPrevQuesInd = mintCurQuesInd
            butprev.Enabled = False

            MsgBox("You are at the First Question", MsgBoxStyle.Information, "Exam Questions")
            mintCurQuesInd += 1
            mintrevquessno = mintrevquessno + 1
            rdCMD.Close()
            blnretry = True
            GoTo CheckPoint
        End If

        rdCMD.Close()
        disp_bookmarkedques()
        fetch_usernotes()


        If panelques.BackColor = Color.Black Then
            changefrom_whitetoblack()
        ElseIf panelques.BackColor = Color.Snow Then
            changefrom_blacktowhite()
        End If
    End Sub
    ''' <summary>
    ''' Asks for confirmation and then clears the current answer using the routine for the
    ''' question's type. An answer to No leaves everything as it is.
    ''' </summary>
    Private Sub butreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butreset.Click
        If MsgBox("Do you want to reset the answer?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' A white show-answer button is set back to the standard control color.
        If butshowans.BackColor = Color.White Then
            butshowans.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If

        ' Only the type codes S, M, TL, DT2 and DT3 are handled. Any other code resets nothing.
        Select Case strQuestType

            Case "S"
                procto_unchecksingtypans()

            Case "M"
                procto_uncheckmultipletypans()

            Case "TL"
                procto_unchecktestlettypans()

            Case "DT2"
                dispdefaultansfor_dragtype2ques()

            Case "DT3"
                dispdefaultansfor_dragtype3ques()
        End Select

    End Sub
    ''' <summary>
    ''' Opens the review list after saving the current state. mblnRevClk stays True until the dialog
    ''' closes and the display is refreshed.
    ''' </summary>
    Private Sub butreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butreview.Click
        mblnRevClk = True

        If butnext.Enabled = False Then
            butnext.Enabled = True
        End If

        If butprev.Enabled = False Then
            butprev.Enabled = True
        End If

        ' The bookmark, unanswered and incorrect filters are cleared, so later Next and Previous
        ' clicks use the gblnrevbutclk or unfiltered query unless one of these flags is set again.
        gblnrevbookmarkques = False
        gblnrevincorrectques = False
        gblnrevunans = False

        setdefaultin_navmode()

        ' Unlike Next and Previous, this saves the answer and bookmark without checking review or
        ' result mode.
        insertupdatetables(strQuestType)
        insert_bookmarktable()

        ' ShowDialog blocks, so the refresh below runs only after the review list is closed.
        frmreview.ShowDialog()
        ' Whichever question the list leaves on screen gets its own bookmark box and notes icon (the
        ' icon was cleared above).
        disp_bookmarkedques()
        fetch_usernotes()
        ' Restyles the controls of whichever question is now shown to match the panel's current
        ' scheme.
        If panelques.BackColor = Color.Black Then
            changefrom_whitetoblack()
        ElseIf panelques.BackColor = Color.Snow Then
            changefrom_blacktowhite()
        End If
        mblnRevClk = False
    End Sub


End Class
