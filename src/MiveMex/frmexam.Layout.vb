' Re-lays out the exam form's question area when the window is maximized or restored, so wrapped
' labels and stacked answer rows follow the new panel width. WndProc lets the base class handle
' the message first. On a maximize or restore it scrolls the question panel to the top and picks a
' layout routine from the current question type code. The choice routines cap label widths to the
' panel and stack answer labels with their radio buttons or check boxes below the question or its
' exhibit picture. The drag routines give every visible tile one common size, stack the tiles in
' two columns, and, in review or result view, place a caption and a second pair of tile columns
' below them.
Option Explicit On

Imports System.Management
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D

Partial Public Class frmexam
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs for every window message, but only WM_SIZE with a minimized, maximized or restored code
    ''' leads to layout work. A minimize leaves the layout as it is.
    ''' </summary>
    Protected Overloads Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The base handler lays the form out at its new size first, so the panels below have their new widths.
        MyBase.WndProc(m)

        ' WParam of WM_SIZE carries the kind of resize. Reading it through ToInt64 makes the
        ' comparison work the same in 32-bit and 64-bit processes.
        If m.Msg = WM_SIZE Then
            If (m.WParam.ToInt64() = SIZE_MINIMIZED) Then

            ElseIf (m.WParam.ToInt64() = SIZE_MAXIMIZED) Then
                ' Scrolling to the top before moving controls keeps the Top values below measured
                ' from the panel's unscrolled origin. In a scrolled panel, child Top values are
                ' shifted by the scroll offset.
                panelques.VerticalScroll.Value = 0

                ' "S" and "M" get the choice layout, "TL" the testlet layout, the "SIM" codes only
                ' rewrap the question label, and "DT2"/"DT3" get the drag-tile layout. Any other
                ' code gets only the scroll reset.
                Select Case strQuestType

                    Case "S", "M"
                        setscreenfor_SandMinmaxmode()

                    Case "TL"
                        setscreenfor_testlettypeques()

                    Case "SIM", "SML", "SIM1"
                        ' A MaximumSize height of 0 leaves the height unbounded, so an AutoSize
                        ' label wraps at the panel width less 50 and grows downward.
                        lblmcsaques.MaximumSize = New Size(panelques.Width - 50, 0)

                    Case "DT2", "DT3"
                        setscreenfor_dragtype2questions()
                End Select

            ElseIf (m.WParam.ToInt64() = SIZE_RESTORED) Then
                ' This branch mirrors the maximize branch, except that S/M and TL call their
                ' restore-named routines.
                panelques.VerticalScroll.Value = 0

                Select Case strQuestType

                    Case "S", "M"
                        setscreenfor_SandMinrestoremode()

                    Case "TL"
                        setscreenfor_testletinrestoremode()

                    Case "SIM", "SML", "SIM1"
                        lblmcsaques.MaximumSize = New Size(panelques.Width - 50, 0)

                    Case "DT2", "DT3"
                        setscreenfor_dragtype2questions()
                End Select

            End If
        End If

    End Sub

    ''' <summary>
    ''' Tiles are placed relative to array slot lnii-1 whether or not that slot is visible, and
    ''' counts minus one are used as indexes. Both assume the visible tiles occupy the leading
    ''' slots.
    ''' </summary>
    Private Sub setscreenfor_dragtype2questions()

        ' These count the visible tiles in each column. The larger count decides which column's
        ' last tile the review caption goes under.
        Dim lnsaquescnt As Integer = 0
        Dim lnsaanscnt As Integer = 0
        Dim lnrevquescnt As Integer = 0
        Dim lnrevanscnt As Integer = 0
        Dim lnii As Integer

        lnsaquescnt = 0
        lnsaanscnt = 0
        panelques.VerticalScroll.Value = 0

        ' Sizing runs first because it fixes the tile heights that the stacking loops below add
        ' up. It also sets the Left positions, which these loops leave alone.
        assignwidthandheight_todragtype2ctls()

        ' The question label is rewrapped before its Height is read for the first tile's Top.
        lblmcsaques.MaximumSize = New Size(panelques.Width - 50, 0)

        For lnii = 0 To 9

            If lbldragtype2qus(lnii).Visible Then

                If lnii = 0 Then
                    ' The first tile sits 20 px below the question label, and each later tile sits
                    ' 10 px below the one before. Example: a label with Top 10 and Height 40 puts
                    ' tile 0 at 70, and with tile height 30, tile 1 goes to 110.
                    lbldragtype2qus(lnii).Top = lblmcsaques.Top + lblmcsaques.Height + 20
                Else
                    lbldragtype2qus(lnii).Top = lbldragtype2qus(lnii - 1).Top + lbldragtype2qus(lnii - 1).Height + 10
                End If
                lnsaquescnt = lnsaquescnt + 1
            End If

        Next

        For lnii = 0 To 9

            If lbldragtype2ans(lnii).Visible Then
                If lnii = 0 Then
                    ' The answer column starts on the same row as the first question tile.
                    lbldragtype2ans(lnii).Top = lbldragtype2qus(0).Top
                Else
                    lbldragtype2ans(lnii).Top = lbldragtype2ans(lnii - 1).Top + lbldragtype2ans(lnii - 1).Height + 10
                End If
                lnsaanscnt = lnsaanscnt + 1
            End If

        Next

        ' The review flag is checked before the result flag, so it wins when both are set.
        ' Example: 4 visible question tiles and 5 answer tiles put the caption under
        ' lbldragtype2ans(4). Equal counts use the question column.
        If gblnrevbutclk Then

            lblcoransrev.MaximumSize = New Size(panelques.Width - 50, 0)

            If lnsaanscnt > lnsaquescnt Then
                lblcoransrev.Top = lbldragtype2ans(lnsaanscnt - 1).Top + lbldragtype2ans(lnsaanscnt - 1).Height + 10
            Else
                lblcoransrev.Top = lbldragtype2qus(lnsaquescnt - 1).Top + lbldragtype2qus(lnsaquescnt - 1).Height + 10
            End If


            ' The review tiles stack under the caption with the same 10 px gaps. The review answer
            ' column starts level with the first review question tile.
            For lnii = 0 To 9

                If lbldragtype2qusrev(lnii).Visible Then

                    If lnii = 0 Then
                        lbldragtype2qusrev(lnii).Top = lblcoransrev.Top + lblcoransrev.Height + 10
                    Else
                        lbldragtype2qusrev(lnii).Top = lbldragtype2qusrev(lnii - 1).Top + lbldragtype2qusrev(lnii - 1).Height + 10
                    End If
                    lnrevquescnt = lnrevquescnt + 1
                End If

            Next

            For lnii = 0 To 9

                If lbldragtype2ansrev(lnii).Visible Then
                    If lnii = 0 Then
                        lbldragtype2ansrev(lnii).Top = lbldragtype2qusrev(0).Top
                    Else
                        lbldragtype2ansrev(lnii).Top = lbldragtype2ansrev(lnii - 1).Top + lbldragtype2ansrev(lnii - 1).Height + 10
                    End If
                    lnrevanscnt = lnrevanscnt + 1
                End If

            Next

        ElseIf gblnResOpen Then
            lnrevquescnt = 0
            lnrevanscnt = 0

            ' In result view the caption and result tiles are laid out only when the answer check
            ' returns False. On True the routine exits and the result controls keep their
            ' positions.
            If strQuestType = "DT2" Then

                If checkansfor_dragdroptype2ques() = False Then
                    lblcoransrev.MaximumSize = New Size(panelques.Width - 50, 0)
                    If lnsaanscnt > lnsaquescnt Then
                        lblcoransrev.Top = lbldragtype2ans(lnsaanscnt - 1).Top + lbldragtype2ans(lnsaanscnt - 1).Height + 10
                    Else
                        lblcoransrev.Top = lbldragtype2qus(lnsaquescnt - 1).Top + lbldragtype2qus(lnsaquescnt - 1).Height + 10
                    End If
                    ' arrange_dragtypectlsinresmode positions tiles from the caption's Top and
                    ' Height, so the caption must be placed first.
                    Call arrange_dragtypectlsinresmode()
                Else
                    Exit Sub
                End If

            ElseIf strQuestType = "DT3" Then

                If checkansfor_dragdroptype3ques() = False Then
                    lblcoransrev.MaximumSize = New Size(panelques.Width - 50, 0)
                    If lnsaanscnt > lnsaquescnt Then
                        lblcoransrev.Top = lbldragtype2ans(lnsaanscnt - 1).Top + lbldragtype2ans(lnsaanscnt - 1).Height + 10
                    Else
                        lblcoransrev.Top = lbldragtype2qus(lnsaquescnt - 1).Top + lbldragtype2qus(lnsaquescnt - 1).Height + 10
                    End If
                    Call arrange_dragtypectlsinresmode()
                Else
                    Exit Sub
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Gives each visible review tile the shared size mxquswt by mxqusht. Question review tiles
    ''' form a column left-aligned with the caption, starting 10 px below it. Answer review tiles
    ''' form a column 100 px right of the first question review tile, starting on its row.
    ''' </summary>
    Private Sub arrange_dragtypectlsinresmode()
        Dim lnii As Integer
        Dim lntot As Integer

        lntot = 0

        For lnii = 0 To 9

            If lbldragtype2qusrev(lnii).Visible Then
                lbldragtype2qusrev(lnii).Size = New Size(mxquswt, mxqusht)
                If lnii = 0 Then
                    lbldragtype2qusrev(lnii).Left = lblcoransrev.Left
                    lbldragtype2qusrev(lnii).Top = lblcoransrev.Top + lblcoransrev.Height + 10
                Else
                    lbldragtype2qusrev(lnii).Left = lbldragtype2qusrev(lnii - 1).Left
                    lbldragtype2qusrev(lnii).Top = lbldragtype2qusrev(lnii - 1).Top + lbldragtype2qusrev(lnii - 1).Height + 10
                End If
                lntot = lntot + 1
            End If

        Next

        For lnii = 0 To 9

            If lbldragtype2ansrev(lnii).Visible Then
                lbldragtype2ansrev(lnii).Size = New Size(mxquswt, mxqusht)
                If lnii = 0 Then
                    ' Example: review tile 0 with Left 20 and Width 200 puts the answer column at
                    ' Left 320.
                    lbldragtype2ansrev(lnii).Left = lbldragtype2qusrev(0).Left + lbldragtype2qusrev(0).Width + 100
                    lbldragtype2ansrev(lnii).Top = lbldragtype2qusrev(0).Top
                Else
                    lbldragtype2ansrev(lnii).Left = lbldragtype2ansrev(lnii - 1).Left
                    lbldragtype2ansrev(lnii).Top = lbldragtype2ansrev(lnii - 1).Top + lbldragtype2ansrev(lnii - 1).Height + 10
                End If
                lntot = lntot + 1
            End If

        Next

    End Sub


    ''' <summary>
    ''' Per-slot length checks run over the visible tiles before the merge below reads the mx size
    ''' fields. These fields then size every question and answer tile.
    ''' </summary>
    Private Sub assignwidthandheight_todragtype2ctls()
        Dim lnii As Integer
        Dim lnscnt As Integer = 0
        Dim lnacnt As Integer = 0
        Dim panelquestot As Integer = 0

        'get the height and width to be assigned

        For lnii = 0 To 9
            If lbldragtype2qus(lnii).Visible = True Then
                checkfordragtype2quslen(lnii)
                panelquestot = panelquestot + 1
            End If
        Next lnii


        ' For "DT3" the answer tiles are not measured here, so the merge uses the answer size
        ' fields as they already stand.
        If strQuestType = "DT2" Then

            'get the height and width to be assigned
            For lnii = 0 To 9
                If lbldragtype2ans(lnii).Visible = True Then
                    checkfordragtype2anslen(lnii)
                    lnacnt = lnacnt + 1
                End If
            Next lnii

        End If

        ' After the merge, mxquswt and mxqusht each hold the larger of the question and answer
        ' values. Example: question width 180 and answer width 240 give 240. Answer height 30 and
        ' question height 45 leave 45.
        If mxquswt > mxanswt Then
            mxquswt = mxquswt
        Else
            mxquswt = mxanswt
        End If

        If mxansht > mxqusht Then
            mxqusht = mxansht
        Else
            mxqusht = mxqusht
        End If

        'assign the max width and height
        For lnii = 0 To 9
            If lbldragtype2qus(lnii).Visible = True Then
                ' AutoSize is turned off so the fixed Size holds instead of the label resizing to
                ' fit its text.
                lbldragtype2qus(lnii).AutoSize = False
                lbldragtype2qus(lnii).Size = New Size(mxquswt, mxqusht)
                If lnii = 0 Then
                    ' The question column is left-aligned with the question label and starts 20 px
                    ' below it.
                    lbldragtype2qus(lnii).Left = lblmcsaques.Left
                    lbldragtype2qus(lnii).Top = lblmcsaques.Top + lblmcsaques.Height + 20
                Else
                    lbldragtype2qus(lnii).Left = lbldragtype2qus(lnii - 1).Left
                    lbldragtype2qus(lnii).Top = lbldragtype2qus(lnii - 1).Top + lbldragtype2qus(lnii - 1).Height + 10
                End If

            End If
        Next


        For lnii = 0 To 9
            If lbldragtype2ans(lnii).Visible = True Then
                lbldragtype2ans(lnii).AutoSize = False
                lbldragtype2ans(lnii).Size = New Size(mxquswt, mxqusht)

                ' An answer tile sits 100 px right of the question tile with the same index. When
                ' that question slot is hidden, tile 0 gives the offset instead.
                If lbldragtype2qus(lnii).Visible Then
                    lbldragtype2ans(lnii).Left = lbldragtype2qus(lnii).Left + lbldragtype2qus(lnii).Width + 100
                Else
                    lbldragtype2ans(lnii).Left = lbldragtype2qus(0).Left + lbldragtype2qus(0).Width + 100
                End If

                If lnii = 0 Then
                    lbldragtype2ans(lnii).Top = lbldragtype2qus(0).Top
                Else
                    lbldragtype2ans(lnii).Top = lbldragtype2ans(lnii - 1).Top + lbldragtype2ans(lnii - 1).Height + 10
                End If

            End If

        Next


    End Sub


    ''' <summary>
    ''' For "S" it stacks answer labels with their radio buttons, and for "M" with their check
    ''' boxes. The first label goes 10 px below the exhibit picture when it is visible, otherwise
    ''' below the question label. Later labels follow with 5 px gaps. The loop bound comes from the
    ''' modcon control arrays, so lblmcsaans needs at least as many slots.
    ''' </summary>
    Private Sub setscreenfor_SandMinmaxmode()
        Dim lnii As Integer

        lblmcsaques.MaximumSize = New Size(panelques.Width - 50, 0)

        If pictestletques.Visible = True Then
            ' The exhibit is positioned first because the first answer label's Top is read from
            ' the picture's Top and Height.
            setlocationforexhibit()
        End If

        If strQuestType = "S" Then
            For lnii = 0 To UBound(modcon.rdomcsa)
                If lnii = 0 Then
                    If pictestletques.Visible = True Then
                        lblmcsaans(lnii).Top = pictestletques.Top + pictestletques.Height + 10
                        ' Each button sits 2 px below the top of its label.
                        rdomcsa(lnii).Top = lblmcsaans(lnii).Top + 2
                    Else
                        lblmcsaans(lnii).Top = lblmcsaques.Top + lblmcsaques.Height + 10
                        rdomcsa(lnii).Top = lblmcsaans(lnii).Top + 2
                    End If
                Else
                    lblmcsaans(lnii).Top = lblmcsaans(lnii - 1).Top + lblmcsaans(lnii - 1).Height + 5
                    rdomcsa(lnii).Top = lblmcsaans(lnii).Top + 2
                End If
                ' This is set before the next pass reads this label's Height, so the next answer
                ' goes under the rewrapped text. Example: Top 100 and Height 34 put the next label
                ' at 139 and its button at 141.
                lblmcsaans(lnii).MaximumSize = New Size(panelques.Width - 80, 0)
            Next lnii
        ElseIf strQuestType = "M" Then

            For lnii = 0 To UBound(modcon.chkmcma)
                If lnii = 0 Then
                    If pictestletques.Visible = True Then
                        lblmcsaans(lnii).Top = pictestletques.Top + pictestletques.Height + 10
                        chkmcma(lnii).Top = lblmcsaans(lnii).Top + 2
                    Else
                        lblmcsaans(lnii).Top = lblmcsaques.Top + lblmcsaques.Height + 10
                        chkmcma(lnii).Top = lblmcsaans(lnii).Top + 2
                    End If
                Else
                    lblmcsaans(lnii).Top = lblmcsaans(lnii - 1).Top + lblmcsaans(lnii - 1).Height + 5
                    chkmcma(lnii).Top = lblmcsaans(lnii).Top + 2
                End If
                lblmcsaans(lnii).MaximumSize = New Size(panelques.Width - 80, 0)
            Next lnii
        End If


    End Sub


    ''' <summary>
    ''' Stacks the testlet description, question label and exhibit picture with no gaps, each
    ''' wrapping at the panel width less 50. The sub-question label wraps against panelansoption
    ''' instead.
    ''' </summary>
    Private Sub setscreenfor_testlettypeques()


        lbltestletquesdes.MaximumSize = New Size(panelques.Width - 50, 0)
        lbltestletques.MaximumSize = New Size(panelques.Width - 50, 0)
        ' Each label's MaximumSize is set before its Height is read, so the next control is placed
        ' under the wrapped text.
        lbltestletques.Top = lbltestletquesdes.Top + lbltestletquesdes.Height
        pictestletques.Top = lbltestletques.Top + lbltestletques.Height

        lbltestsimsubques.MaximumSize = New Size(panelansoption.Width - 50, 0)

    End Sub


    ''' <summary>
    ''' Restore-mode counterpart of the choice layout, with the same offsets, gaps and wrap widths.
    ''' </summary>
    Private Sub setscreenfor_SandMinrestoremode()
        Dim lnii As Integer

        lblmcsaques.MaximumSize = New Size(panelques.Width - 50, 0)

        If pictestletques.Visible = True Then
            setlocationforexhibit()
        End If

        If strQuestType = "S" Then
            For lnii = 0 To UBound(modcon.rdomcsa)
                If lnii = 0 Then
                    If pictestletques.Visible = True Then
                        lblmcsaans(lnii).Top = pictestletques.Top + pictestletques.Height + 10
                        rdomcsa(lnii).Top = lblmcsaans(lnii).Top + 2
                    Else
                        lblmcsaans(lnii).Top = lblmcsaques.Top + lblmcsaques.Height + 10
                        rdomcsa(lnii).Top = lblmcsaans(lnii).Top + 2
                    End If
                Else
                    lblmcsaans(lnii).Top = lblmcsaans(lnii - 1).Top + lblmcsaans(lnii - 1).Height + 5
                    rdomcsa(lnii).Top = lblmcsaans(lnii).Top + 2
                End If
                lblmcsaans(lnii).MaximumSize = New Size(panelques.Width - 80, 0)
            Next lnii
        ElseIf strQuestType = "M" Then

            For lnii = 0 To UBound(modcon.chkmcma)
                If lnii = 0 Then
                    If pictestletques.Visible = True Then
                        lblmcsaans(lnii).Top = pictestletques.Top + pictestletques.Height + 10
                    Else
                        lblmcsaans(lnii).Top = lblmcsaques.Top + lblmcsaques.Height + 10
                    End If
                    ' The button's offset is applied once after either first-label placement. It
                    ' is the same 2 px as in the other branches.
                    chkmcma(lnii).Top = lblmcsaans(lnii).Top + 2
                Else
                    lblmcsaans(lnii).Top = lblmcsaans(lnii - 1).Top + lblmcsaans(lnii - 1).Height + 5
                    chkmcma(lnii).Top = lblmcsaans(lnii).Top + 2
                End If
                lblmcsaans(lnii).MaximumSize = New Size(panelques.Width - 80, 0)
            Next lnii
        End If


    End Sub


    ''' <summary>
    ''' Restore-mode counterpart of the testlet layout, with the same stacking and wrap widths.
    ''' </summary>
    Private Sub setscreenfor_testletinrestoremode()

        lbltestletquesdes.MaximumSize = New Size(panelques.Width - 50, 0)
        lbltestletques.MaximumSize = New Size(panelques.Width - 50, 0)
        lbltestletques.Top = lbltestletquesdes.Top + lbltestletquesdes.Height
        pictestletques.Top = lbltestletques.Top + lbltestletques.Height

        lbltestsimsubques.MaximumSize = New Size(panelansoption.Width - 50, 0)

    End Sub


    ''' <summary>
    ''' Stacks the drag tiles the same way as setscreenfor_dragtype2questions. In review mode,
    ''' though, the caption always goes below the last question tile. In result view it hands the
    ''' visible question-tile count to arrange_dragtypectlsinresmode.
    ''' </summary>
    Private Sub setscreenfor_dragtype2quesinmaxmode()

        Dim lnii As Integer
        Dim lnsaquescnt As Integer = 0
        Dim lnsaanscnt As Integer = 0
        Dim lnrevquescnt As Integer = 0
        Dim lnrevanscnt As Integer = 0

        lnsaquescnt = 0
        lnsaanscnt = 0
        panelques.VerticalScroll.Value = 0

        assignwidthandheight_todragtype2ctls()

        lblmcsaques.MaximumSize = New Size(panelques.Width - 50, 0)

        For lnii = 0 To 9

            If lbldragtype2qus(lnii).Visible Then

                If lnii = 0 Then
                    lbldragtype2qus(lnii).Top = lblmcsaques.Top + lblmcsaques.Height + 20
                Else
                    lbldragtype2qus(lnii).Top = lbldragtype2qus(lnii - 1).Top + lbldragtype2qus(lnii - 1).Height + 10
                End If
                lnsaquescnt = lnsaquescnt + 1
            End If

        Next

        For lnii = 0 To 9

            If lbldragtype2ans(lnii).Visible Then
                If lnii = 0 Then
                    lbldragtype2ans(lnii).Top = lbldragtype2qus(0).Top
                Else
                    lbldragtype2ans(lnii).Top = lbldragtype2ans(lnii - 1).Top + lbldragtype2ans(lnii - 1).Height + 10
                End If
                lnsaanscnt = lnsaanscnt + 1
            End If

        Next

        If gblnrevbutclk Then

            lblcoransrev.MaximumSize = New Size(panelques.Width - 50, 0)
            ' Uses the question column's last visible tile whatever the answer column's length.
            lblcoransrev.Top = lbldragtype2qus(lnsaquescnt - 1).Top + lbldragtype2qus(lnsaquescnt - 1).Height + 10

            For lnii = 0 To 9

                If lbldragtype2qusrev(lnii).Visible Then

                    If lnii = 0 Then
                        lbldragtype2qusrev(lnii).Top = lblcoransrev.Top + lblcoransrev.Height + 10
                    Else
                        lbldragtype2qusrev(lnii).Top = lbldragtype2qusrev(lnii - 1).Top + lbldragtype2qusrev(lnii - 1).Height + 10
                    End If
                    lnrevquescnt = lnrevquescnt + 1
                End If

            Next

            ' This loop has no Visible check, so all ten review answer slots, hidden ones
            ' included, are given a Top.
            For lnii = 0 To 9

                If lnii = 0 Then
                    lbldragtype2ansrev(lnii).Top = lbldragtype2qusrev(0).Top
                Else
                    lbldragtype2ansrev(lnii).Top = lbldragtype2ansrev(lnii - 1).Top + lbldragtype2ansrev(lnii - 1).Height + 10
                End If

            Next

        ElseIf gblnResOpen Then

            If strQuestType = "DT2" Then
                If checkansfor_dragdroptype2ques() = False Then
                    ' Runs only when the DT2 answer check returns False, passing the number of
                    ' visible question tiles.
                    Call arrange_dragtypectlsinresmode(lnsaquescnt)
                End If

            ElseIf strQuestType = "DT3" Then
                If checkansfor_dragdroptype3ques() = False Then
                    Call arrange_dragtypectlsinresmode(lnsaquescnt)
                End If

            End If


        End If

    End Sub


    ''' <summary>
    ''' Restore-mode drag layout. It rewraps the question label before sizing the tiles, and it does
    ''' not count answer tiles, so the review caption is always placed from the question column.
    ''' </summary>
    Private Sub setscreenfor_dragtype2quesinrestoremode()

        Dim lnii As Integer
        Dim lnsaquescnt As Integer = 0
        Dim lnsaanscnt As Integer = 0
        Dim lnrevquescnt As Integer = 0
        Dim lnrevanscnt As Integer = 0

        lnsaquescnt = 0
        lnsaanscnt = 0
        panelques.VerticalScroll.Value = 0

        lblmcsaques.MaximumSize = New Size(panelques.Width - 50, 0)

        ' Runs after the rewrap, so the sizing helper reads the question label's new Height when
        ' it places the first tile.
        assignwidthandheight_todragtype2ctls()


        For lnii = 0 To 9

            If lbldragtype2qus(lnii).Visible Then

                If lnii = 0 Then
                    lbldragtype2qus(lnii).Top = lblmcsaques.Top + lblmcsaques.Height + 20
                Else
                    lbldragtype2qus(lnii).Top = lbldragtype2qus(lnii - 1).Top + lbldragtype2qus(lnii - 1).Height + 10
                End If
                lnsaquescnt = lnsaquescnt + 1
            End If

        Next

        For lnii = 0 To 9

            If lbldragtype2ans(lnii).Visible Then
                If lnii = 0 Then
                    lbldragtype2ans(lnii).Top = lbldragtype2qus(0).Top
                Else
                    lbldragtype2ans(lnii).Top = lbldragtype2ans(lnii - 1).Top + lbldragtype2ans(lnii - 1).Height + 10
                End If
            End If

        Next

        If gblnrevbutclk Then

            lblcoransrev.MaximumSize = New Size(panelques.Width - 50, 0)
            ' Needs at least one visible question tile, since its index is the count minus one.
            lblcoransrev.Top = lbldragtype2qus(lnsaquescnt - 1).Top + lbldragtype2qus(lnsaquescnt - 1).Height + 10

            For lnii = 0 To 9

                If lbldragtype2qusrev(lnii).Visible Then

                    If lnii = 0 Then
                        lbldragtype2qusrev(lnii).Top = lblcoransrev.Top + lblcoransrev.Height + 10
                    Else
                        lbldragtype2qusrev(lnii).Top = lbldragtype2qusrev(lnii - 1).Top + lbldragtype2qusrev(lnii - 1).Height + 10
                    End If
                    lnrevquescnt = lnrevquescnt + 1
                End If

            Next

            ' As in the max-mode routine, every review answer slot is positioned, visible or not.
            For lnii = 0 To 9

                If lnii = 0 Then
                    lbldragtype2ansrev(lnii).Top = lbldragtype2qusrev(0).Top
                Else
                    lbldragtype2ansrev(lnii).Top = lbldragtype2ansrev(lnii - 1).Top + lbldragtype2ansrev(lnii - 1).Height + 10
                End If

            Next

        ElseIf gblnResOpen Then

            If strQuestType = "DT2" Then
                If checkansfor_dragdroptype2ques() = False Then
                    Call arrange_dragtypectlsinresmode(lnsaquescnt)
                End If

            ElseIf strQuestType = "DT3" Then
                ' For DT3 the result layout likewise runs only on a False answer check.
                If checkansfor_dragdroptype3ques() = False Then
                    Call arrange_dragtypectlsinresmode(lnsaquescnt)
                End If

            End If

        End If

    End Sub

End Class
