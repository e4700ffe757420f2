' Edits the attributes of the current object, DCLObjectArray(DCLObjectCurrent), through the fgData
' grid, with one attribute on each row from row 1 on. Entering a cell shows that row's tip. If the
' object's component type does not take the attribute, an overlay covers the cell; otherwise a
' text box or a drop-down list is placed over the cell, and dropDownFlag records which one.
' Leaving the cell copies the editor's text back to the grid, adds or removes quote marks, stores
' the value in the object field for that row, and hides the editors. Key presses move between
' rows, scrolling hides the floating controls, and toolbar buttons add tiles or dialogs. While
' initializeFlag is set, both cell handlers do nothing.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class form_main
	Inherits System.Windows.Forms.Form

#Region "form_main events"
    ''' <summary>
    ''' Finds the current object's column in DCLComponents, decides whether the row applies to that
    ''' object, and shows the row's tip. It then opens the editor kind chosen by the row number. The
    ''' editor stays over the cell until fgDataCellLeft copies its text back.
    ''' </summary>
    Private Sub fgData_EnterCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fgData.EnterCell
        If initializeFlag Then Return
        ' Entry into column 0 is moved to column 1; fgDataCellLeft also ignores column 0, so only
        ' column 1 is ever edited or stored.
        If fgData.Col = 0 Then
            fgData.Col = 1
        End If
        ' A click on header row 0 lands on row 1.
        If fgData.Row = 0 Then
            fgData.Row = 1
        End If
        Dim rowCounter As Int16
        Dim columnCounter As Int16
        Dim componentCounter As Int16 = 0
        ' The row is read only after the column and row redirects, so every later step uses the
        ' adjusted row.
        rowCounter = fgData.Row
        'determine the type of object based on the DCL Objects Array at current pointer
        columnCounter = 1
        ' Row 0 of DCLComponents holds one component type per column. Columns 1 to 31 are checked
        ' in order, and the first match is the column whose later rows flag which attributes
        ' apply. If nothing matches, componentCounter stays 0, so column 0 is the one consulted
        ' below.
        Do
            If DCLObjectArray(DCLObjectCurrent).ComponentType = DCLComponents(columnCounter, 0) Then
                componentCounter = columnCounter
                Exit Do
            End If
            columnCounter = columnCounter + 1
        Loop While columnCounter <= 31
        ' AttributeTipsArray is zero-based, and grid row r uses entry r - 1, so rows with tips run
        ' from 1 to UBound + 1. Example: with UBound 35, rows 1 to 36 have tips and row 37 is past
        ' them.
        If rowCounter > UBound(AttributeTipsArray) + 1 Then
            ' The spare row under the last attribute shows no tip, and no editor opens for it below.
            displayTip.Text = ""
        ElseIf rowCounter > 0 Then
            ' Row 1, the name, applies to every tile. From row 2 on, a False flag at index r - 1 of the
            ' tile's column marks the attribute not applicable.
            ' The cell is covered, the editors are emptied, focus goes back to the grid, and no
            ' editor opens.
            If rowCounter > 1 AndAlso DCLComponents(componentCounter, rowCounter - 1) = False Then
                textInput.Text = ""
                textDropDown.Items.Clear()
                ' Places the overlay on the cell. The grid's pixel position is turned into twips,
                ' the cell's twip offset is added, and the sum is turned back into pixels. Each
                ' editor below is placed the same way.
                displayNA.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fgData.Top) + fgData.CellTop)
                displayNA.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(fgData.Left) + fgData.CellLeft)
                displayNA.Height = VB6.TwipsToPixelsY(fgData.CellHeight)
                displayNA.Width = VB6.TwipsToPixelsX(fgData.CellWidth)
                displayNA.Visible = True
                displayTip.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0E0FF)
                displayTip.Text = "NOT APPLICABLE to this tile" & vbNewLine & AttributeTipsArray(rowCounter - 1).Tip
                ' The early return skips the editor placement, so the overlay stays shown and
                ' focus remains on the grid.
                fgData.Focus()
                Return
            Else
                ' The tooltip background system colour (OLE &H80000018). This undoes the tint set for
                ' not-applicable rows.
                displayTip.BackColor = System.Drawing.SystemColors.Info
                ' Example: with Example "5" and DefaultStr "0", the tip reads example: 5
                ' (default: 0), followed by the tip text on a new line.
                displayTip.Text = "example: " & AttributeTipsArray(rowCounter - 1).Example & "  (default: " & AttributeTipsArray(rowCounter - 1).DefaultStr & ")" & vbNewLine & AttributeTipsArray(rowCounter - 1).Tip
            End If
        End If
        ' Reached for applicable rows and for rows past the tips; it hides any overlay left from
        ' an earlier not-applicable cell.
        displayNA.Visible = False
        ' The row number alone picks the editor: either a free-text box or a drop-down with fixed
        ' choices. Rows that match no Case get no editor.
        Select Case rowCounter
            ' Free-text rows. The box is hidden while it is moved and sized to the cell, filled
            ' with the cell's text, then shown and focused. Setting dropDownFlag to False makes
            ' fgDataCellLeft read textInput.
            Case 1, 2, 5, 6, 11, 12, 16, 17, 23, 24, 26, 27, 28, 29, 31, 32, 33, 35, 36
                textInput.Text = ""
                textInput.Visible = False
                textInput.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fgData.Top) + fgData.CellTop)
                textInput.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(fgData.Left) + fgData.CellLeft)
                textInput.Width = VB6.TwipsToPixelsX(fgData.CellWidth)
                textInput.Height = VB6.TwipsToPixelsY(fgData.CellHeight)
                textInput.Text = fgData.Text
                textInput.Visible = True
                textInput.Focus()
                dropDownFlag = False
            ' Rows 3 and 7, which fgDataCellLeft stores as alignment and children_alignment, offer
            ' the alignment words.
            Case 3, 7
                'MSDN:  ms-help://MS.MSDNQTR.v70.en/MS.MSDN.v70/MS.VisualStudio.v70.VS-Voyager.VBSTREF.ComboBoxClass.Clear.htm
                textDropDown.Visible = False
                textDropDown.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fgData.Top) + fgData.CellTop)
                textDropDown.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(fgData.Left) + fgData.CellLeft)
                textDropDown.Width = VB6.TwipsToPixelsX(fgData.CellWidth)
                ' Item 0 is always the cell's current text, so the existing value stays in the
                ' list beside the fixed choices. If that text equals one of the choices, the
                ' choice appears twice.
                textDropDown.Items.Clear()
                textDropDown.Items.Insert(0, fgData.Text)
                textDropDown.Items.Insert(1, "left")
                textDropDown.Items.Insert(2, "right")
                textDropDown.Items.Insert(3, "centered")
                textDropDown.Items.Insert(4, "top")
                textDropDown.Items.Insert(5, "bottom")
                textDropDown.Visible = True
                textDropDown.Focus()
                dropDownFlag = True
                ' Item 0 is the cell's own text, so the first pass, at index 0, already matches
                ' and selects the current value. For an empty cell no index is set.
                Dim dropDownText As String = fgData.Text
                If dropDownText <> "" Then
                    Dim number As Int16
                    For number = 0 To 4
                        textDropDown.SelectedIndex = number
                        If textDropDown.Text = dropDownText Then
                            Exit For
                        End If
                    Next number
                End If
            ' These rows hold the fields fgDataCellLeft stores as flags, such as allow_accept,
            ' fixed_height, is_bold, multiple_select and tab_truncate, and they take true or
            ' false.
            Case 4, 8, 9, 13, 14, 15, 18, 19, 20, 21, 22, 30, 34
                textDropDown.Visible = False
                textDropDown.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fgData.Top) + fgData.CellTop)
                textDropDown.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(fgData.Left) + fgData.CellLeft)
                textDropDown.Width = VB6.TwipsToPixelsX(fgData.CellWidth)
                textDropDown.Items.Clear()
                textDropDown.Items.Insert(0, fgData.Text)
                textDropDown.Items.Insert(1, "true")
                textDropDown.Items.Insert(2, "false")
                textDropDown.Visible = True
                textDropDown.Focus()
                dropDownFlag = True
                Dim dropDownText As String = fgData.Text
                If dropDownText <> "" Then
                    Dim number As Int16
                    For number = 0 To 1
                        textDropDown.SelectedIndex = number
                        If textDropDown.Text = dropDownText Then
                            Exit For
                        End If
                    Next number
                End If
            ' Row 10, stored as color, offers the dialog and graphics colour names followed by the
            ' plain colour names.
            Case 10
                textDropDown.Visible = False
                textDropDown.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fgData.Top) + fgData.CellTop)
                textDropDown.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(fgData.Left) + fgData.CellLeft)
                textDropDown.Width = VB6.TwipsToPixelsX(fgData.CellWidth)
                textDropDown.Items.Clear()
                textDropDown.Items.Insert(0, fgData.Text)
                textDropDown.Items.Insert(1, "dialog_line")
                textDropDown.Items.Insert(2, "dialog_foreground")
                textDropDown.Items.Insert(3, "dialog_background")
                textDropDown.Items.Insert(4, "graphics_foreground")
                textDropDown.Items.Insert(5, "graphics_background")
                textDropDown.Items.Insert(6, "black")
                textDropDown.Items.Insert(7, "red")
                textDropDown.Items.Insert(8, "yellow")
                textDropDown.Items.Insert(9, "green")
                textDropDown.Items.Insert(10, "cyan")
                textDropDown.Items.Insert(11, "blue")
                textDropDown.Items.Insert(12, "magenta")
                textDropDown.Items.Insert(13, "white")
                textDropDown.Visible = True
                textDropDown.Focus()
                dropDownFlag = True
                Dim dropDownText As String = fgData.Text
                If dropDownText <> "" Then
                    Dim number As Int16
                    For number = 0 To 12
                        textDropDown.SelectedIndex = number
                        If textDropDown.Text = dropDownText Then
                            Exit For
                        End If
                    Next number
                End If
            ' Row 25, stored as layout, offers horizontal or vertical.
            Case 25
                'MSDN:  ms-help://MS.MSDNQTR.v70.en/MS.MSDN.v70/MS.VisualStudio.v70.VS-Voyager.VBSTREF.ComboBoxClass.Clear.htm
                textDropDown.Visible = False
                textDropDown.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fgData.Top) + fgData.CellTop)
                textDropDown.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(fgData.Left) + fgData.CellLeft)
                textDropDown.Width = VB6.TwipsToPixelsX(fgData.CellWidth)
                textDropDown.Items.Clear()
                textDropDown.Items.Insert(0, fgData.Text)
                textDropDown.Items.Insert(1, "horizontal")
                textDropDown.Items.Insert(2, "vertical")
                textDropDown.Visible = True
                textDropDown.Focus()
                dropDownFlag = True
                Dim dropDownText As String = fgData.Text
                If dropDownText <> "" Then
                    Dim number As Int16
                    For number = 0 To 1
                        textDropDown.SelectedIndex = number
                        If textDropDown.Text = dropDownText Then
                            Exit For
                        End If
                    Next number
                End If
        End Select
    End Sub
    ''' <summary>
    ''' All write-back work happens in fgDataCellLeft.
    ''' </summary>
    Private Sub fgData_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fgData.LeaveCell
        fgDataCellLeft()
    End Sub

    ''' <summary>
    ''' Commits the last opened editor's text to the grid cell and to the matching field of the
    ''' current object, then empties and hides both editors. It reads fgData.Row and fgData.Text as
    ''' the cell being left, so it depends on being called before the grid's current cell moves on.
    ''' </summary>
    Private Sub fgDataCellLeft()
        If initializeFlag Then Return
        ' An error while reading Col ends the method quietly, with nothing written.
        Try
            If fgData.Col = 0 Then
                Exit Sub
            End If
        Catch
            Exit Sub
        End Try
        ' dropDownFlag, set in fgData_EnterCell, says which editor was opened last. The text box
        ' copy is skipped on header row 0.
        If dropDownFlag = False Then
            If fgData.Row > 0 Then fgData.Text = textInput.Text
        ElseIf dropDownFlag = True Then
            fgData.Text = textDropDown.Text
        End If
        ' myRow - 1 indexes AttributeTipsArray, matching the row-to-tip mapping in
        ' fgData_EnterCell; row 1 uses entry 0.
        Dim myRow As Int16 = fgData.Row
        ' An empty value skips the quote handling and is stored empty.
        If fgData.Text = vbNullString Then

        Else
            'add quotes if needed
            If AttributeTipsArray(myRow - 1).Paranthesis = True Then
                'make sure that field is paranthesized
                Dim qPos As Int16 = InStr(fgData.Text, ControlChars.Quote)
                If qPos <> 0 Then
                Else
                    'missing quote, add to data
                    fgData.Text = ControlChars.Quote & fgData.Text & ControlChars.Quote
                End If
            Else
                'make sure that field is not paranthesized
                Dim qPos As Int16 = InStr(fgData.Text, ControlChars.Quote)
                ' For rows that must not be quoted, every quote character is removed, wherever it
                ' sits.
                If qPos <> 0 Then
                    'is quote
                    Dim tempPos As Integer = qPos 'position of current quote character
                    Dim lPos As Int16 'position of Last Character
                    Dim strWork As String = fgData.Text
                    ' Each pass drops the first quote left, and only that character. Example: "abc"
                    ' (5 chars) has a quote at 1, leaving abc" (4 chars); its quote at 4 is last and
                    ' goes, leaving abc. In ab"c only the quote goes, leaving abc.
                    Do While tempPos <> 0
                        ' The length is measured again on each pass because the string shrinks by
                        ' one character.
                        lPos = Len(strWork)
                        If tempPos = lPos Then
                            'quote is at end of string, delete it
                            strWork = Strings.Left(strWork, lPos - 1) 'take string leaving off last character
                        Else
                            'quote is not at end of string, join the text on either side of it
                            strWork = Strings.Left(strWork, tempPos - 1) & Strings.Right(strWork, lPos - tempPos)
                        End If
                        ' The search starts again from the beginning; the loop ends once no quote
                        ' is left.
                        tempPos = InStr(strWork, ControlChars.Quote)
                    Loop
                    fgData.Text = strWork
                End If
            End If
        End If
        ' Any failure while storing the value is passed to ErrorClass, with this form and method
        ' named as the internal source.
        Try
            'depending on which row this is, assign to appropriate part of DCL Object Table
            Select Case myRow
                Case 1
                    DCLObjectArray(DCLObjectCurrent).Name = fgData.Text
                Case 2
                    DCLObjectArray(DCLObjectCurrent).action = fgData.Text
                Case 3
                    DCLObjectArray(DCLObjectCurrent).alignment = fgData.Text
                Case 4
                    DCLObjectArray(DCLObjectCurrent).allow_accept = fgData.Text
                Case 5
                    DCLObjectArray(DCLObjectCurrent).aspect_ratio = fgData.Text
                Case 6
                    DCLObjectArray(DCLObjectCurrent).big_increment = fgData.Text
                Case 7
                    DCLObjectArray(DCLObjectCurrent).children_alignment = fgData.Text
                Case 8
                    DCLObjectArray(DCLObjectCurrent).children_fixed_height = fgData.Text
                Case 9
                    DCLObjectArray(DCLObjectCurrent).children_fixed_width = fgData.Text
                Case 10
                    DCLObjectArray(DCLObjectCurrent).color = fgData.Text
                Case 11
                    DCLObjectArray(DCLObjectCurrent).edit_limit = fgData.Text
                Case 12
                    DCLObjectArray(DCLObjectCurrent).edit_width = fgData.Text
                Case 13
                    DCLObjectArray(DCLObjectCurrent).fixed_height = fgData.Text
                Case 14
                    DCLObjectArray(DCLObjectCurrent).fixed_width = fgData.Text
                Case 15
                    DCLObjectArray(DCLObjectCurrent).fixed_width_font = fgData.Text
                Case 16
                    DCLObjectArray(DCLObjectCurrent).height = fgData.Text
                Case 17
                    DCLObjectArray(DCLObjectCurrent).initial_focus = fgData.Text
                Case 18
                    DCLObjectArray(DCLObjectCurrent).is_bold = fgData.Text
                Case 19
                    DCLObjectArray(DCLObjectCurrent).is_cancel = fgData.Text
                Case 20
                    DCLObjectArray(DCLObjectCurrent).is_default = fgData.Text
                Case 21
                    DCLObjectArray(DCLObjectCurrent).is_enabled = fgData.Text
                Case 22
                    DCLObjectArray(DCLObjectCurrent).is_tab_stop = fgData.Text
                Case 23
                    DCLObjectArray(DCLObjectCurrent).key = fgData.Text
                Case 24
                    DCLObjectArray(DCLObjectCurrent).label = fgData.Text
                Case 25
                    DCLObjectArray(DCLObjectCurrent).layout = fgData.Text
                Case 26
                    DCLObjectArray(DCLObjectCurrent).list = fgData.Text
                Case 27
                    DCLObjectArray(DCLObjectCurrent).max_value = fgData.Text
                Case 28
                    DCLObjectArray(DCLObjectCurrent).min_value = fgData.Text
                Case 29
                    DCLObjectArray(DCLObjectCurrent).mnemonic = fgData.Text
                Case 30
                    DCLObjectArray(DCLObjectCurrent).multiple_select = fgData.Text
                Case 31
                    DCLObjectArray(DCLObjectCurrent).password_char = fgData.Text
                Case 32
                    DCLObjectArray(DCLObjectCurrent).small_increment = fgData.Text
                Case 33
                    DCLObjectArray(DCLObjectCurrent).tabs = fgData.Text
                Case 34
                    DCLObjectArray(DCLObjectCurrent).tab_truncate = fgData.Text
                Case 35
                    DCLObjectArray(DCLObjectCurrent).value = fgData.Text
                Case 36
                    DCLObjectArray(DCLObjectCurrent).width = fgData.Text
            End Select
        Catch
            'technical error, notify
            ErrorClass.ErrDescription = Err.Description
            ErrorClass.ErrIntSource = Me.Name & ":fgDataCellLeft"
            ErrorClass.ErrNumber = Err.Number
            ErrorClass.ErrSource = Err.Source
            ErrorClass.ThrowError()
        End Try
        ' Both editors are emptied and hidden whatever the row, so the next cell entry starts with
        ' fresh editors.
        textInput.Text = ""
        textDropDown.Items.Clear()
        textInput.Visible = False
        textDropDown.Visible = False
    End Sub

    ''' <summary>
    ''' The editors and the overlay sit at fixed pixel positions over one cell, so after a scroll
    ''' they would cover the wrong cell; they are hidden instead.
    ''' </summary>
    Private Sub fgdata_scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fgData.Scroll
        textInput.Visible = False
        textDropDown.Visible = False

        displayNA.Visible = False
    End Sub

    ''' <summary>
    ''' Character code 13 (Enter) or 19 typed in the text box moves the grid down one row. It stops
    ''' at the last row, Rows - 1.
    ''' </summary>
    Private Sub textInput_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles textInput.KeyPress
        Dim KeyAscii As Int16 = Asc(eventArgs.KeyChar)
        Select Case KeyAscii
            Case 13, 19
                'move down one tile
                Dim myRow As Int16 = fgData.Row
                'data pane
                If myRow < fgData.Rows - 1 Then
                    fgData.Row = myRow + 1
                End If
        End Select
        ' KeyAscii is never reassigned, so the key is marked handled only when the typed character
        ' itself has code 0.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Gives the drop-down the same row movement as textInput_KeyPress.
    ''' </summary>
    Private Sub textDropDown_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles textDropDown.KeyPress
        Dim KeyAscii As Int16 = Asc(eventArgs.KeyChar)
        Select Case KeyAscii
            Case 13, 19
                'move down one tile
                Dim myRow As Int16 = fgData.Row
                'data pane
                If myRow < fgData.Rows - 1 Then
                    fgData.Row = myRow + 1
                End If
        End Select
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Handles keys typed while the grid itself has focus. Code 13 or 19 moves down as the editors
    ''' do, and code 18 moves up but never above row 1, so header row 0 is never reached.
    ''' </summary>
    Private Sub fgdata_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles fgData.KeyPressEvent
        Select Case eventArgs.keyAscii
            Case 13, 19
                'move down one tile
                Dim myRow As Int16 = fgData.Row
                'data pane
                If myRow < fgData.Rows - 1 Then
                    fgData.Row = myRow + 1
                End If
            Case 18
                Dim myRow As Int16 = fgData.Row
                'data pane
                If myRow > 1 Then
                    fgData.Row = myRow - 1
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Each button's Tag names the tile kind and is passed to addTile unchanged; only "dialog"
    ''' calls addNewDialog instead. A Tag that matches no case does nothing. With Option Strict Off,
    ''' the Object Tag is compared with each string at run time.
    ''' </summary>
    Private Sub ToolBar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar.ButtonClick
        Select Case e.Button.Tag
            Case "codeline"
                addTile("codeline")
            Case "boxed_column"
                addTile("boxed_column")
            Case "boxed_radio_column"
                addTile("boxed_radio_column")
            Case "boxed_radio_row"
                addTile("boxed_radio_row")
            Case "boxed_row"
                addTile("boxed_row")
            Case "button"
                addTile("button")
            Case "column"
                addTile("column")
            Case "concatenation"
                addTile("concatenation")
            Case "dialog"
                addNewDialog()
            Case "edit_box"
                addTile("edit_box")
            Case "errtile"
                addTile("errtile")
            Case "image"
                addTile("image")
            Case "image_button"
                addTile("image_button")
            Case "list_box"
                addTile("list_box")
            Case "ok_only"
                addTile("ok_only")
            Case "ok_cancel"
                addTile("ok_cancel")
            Case "ok_cancel_help"
                addTile("ok_cancel_help")
            Case "ok_cancel_help_errtile"
                addTile("ok_cancel_help_errtile")
            Case "ok_cancel_help_info"
                addTile("ok_cancel_help_info")
            Case "paragraph"
                addTile("paragraph")
            Case "popup_list"
                addTile("popup_list")
            Case "radio_button"
                addTile("radio_button")
            Case "radio_column"
                addTile("radio_column")
            Case "radio_row"
                addTile("radio_row")
            Case "row"
                addTile("row")
            Case "slider"
                addTile("slider")
            Case "text"
                addTile("text")
            Case "text_part"
                addTile("text_part")
            Case "toggle"
                addTile("toggle")
            Case "spacer"
                addTile("spacer")
            Case "spacer_0"
                addTile("spacer_0")
            Case "spacer_1"
                addTile("spacer_1")
        End Select
    End Sub

#End Region

End Class
