' Routes the main form's tab, toolbar and menu events to three text documents (generated LISP
' code, generated DCL code and a rich-text notes page) and to the tile attribute view. Switching
' the right-hand tab to the attribute page finds the selected tile in DCLObjectArray and shows it
' either in the single-line tb_codeline box or in the attribute grid. The form-level fields
' initializeFlag and DCLObjectCurrent tie that tab switch to tb_codeline_TextChanged, which writes
' edits back to the array. parenIndex and braceIndex hold the current bracket position for the
' LISP and DCL step commands. Each document's Save asks for a file only while its FileAndPathStr
' is empty, and each Save As stores the chosen path first and then calls that Save.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class form_main
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only indices 0 and 1 are handled, so selecting any other tab leaves the toolbar and
    ''' workspace as they were.
    ''' </summary>
    Private Sub tab_right_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tab_right.SelectedIndexChanged
        Dim elementIndex1 As Short
        Dim newElement As Short
        Dim keyname As String
        Select Case tab_right.SelectedIndex
            ' The first tab turns the toolbar back on, since leaving it for the attribute tab
            ' (case 1) turns it off.
            Case 0
                ToolBar.Enabled = True
                fgDataCellLeft()
                tvDisplayLarge.tvDisplayLargeSub()
                initializeWorkSpace()
            Case 1
				' Any exception while reading the selected tile's key, such as when nothing is
				' selected, shows the message and leaves before any form state is changed.
				Try 
					keyname = DefInstance.tvTiles.SelectedItem.Key
				Catch 
					MsgBox("You must select a tile to see Attributes...", MsgBoxStyle.OkOnly, "Tile Selection Required")
					Exit Sub
				End Try
				
                ' Linear search of the 1-based array up to DCLObjectQty; the first matching key
                ' wins. If no key matches, newElement keeps its default of 0 and index 0 is what
                ' the following lines read.
                For elementIndex1 = 1 To DCLObjectQty
                    If DCLObjectArray(elementIndex1).KeyName = keyname Then
                        newElement = elementIndex1
                        Exit For
                    End If
                Next

                ' Raised before tb_codeline.Text is assigned, because that assignment fires
                ' tb_codeline_TextChanged. At that moment DCLObjectCurrent still points at the
                ' previously shown element, so without the flag the new text would be written into
                ' the wrong element.
                initializeFlag = True
                ' Elements of type "codeline" hold a single text value and are edited in the text
                ' box laid over the grid; every other type is edited through the attribute grid.
                If DCLObjectArray(newElement).ComponentType = "codeline" Then
                    'Display codeline textbox
                    tb_codeline.Visible = True
                    tb_codeline.BringToFront()
                    'Fill codeline textbox
                    tb_codeline.Text = DCLObjectArray(newElement).value
                Else
                    'hide codeline textbox
                    tb_codeline.Visible = False
                    tb_codeline.SendToBack()
                    'FillAttributegrid
                    FillAttributeList(DCLObjectArray(newElement))
                End If
                ' Set only after the display is filled, so from here on text edits in tb_codeline
                ' go to this element.
                DCLObjectCurrent = newElement
                ToolBar.Enabled = False
                initializeWorkSpace()
                ' Cleared only after initializeWorkSpace, so change events raised while the
                ' workspace is rebuilt are also kept out of the array.
                initializeFlag = False
                DisplayInfoClass.SetDCLCodeInfo(False)
        End Select
    End Sub
	
	Private Sub mnuLispGenerate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLispGenerate.Click
		' The LISP is built first, then written into the rich text box; reversing the calls would
		' display the previous build.
		Build.BuildLISP()
		mod_richtext.writeRTB_LISP()
	End Sub
	
	Private Sub mnuBuildSaveDCL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBuildSaveDCL.Click
		SaveDCLFile()
	End Sub

    Private Sub mnuLispSaveLisp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLispSaveLisp.Click
        SaveLispFile()
    End Sub


    Private Sub mnuLispParanStart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLispParanStart.Click
        ' Restarts bracket stepping at index 0 and highlights that pair; the Next command below
        ' steps on from here.
        parenIndex = 0
        mod_richtext.ParanthesisCheck(rtb_lispcode, parenIndex, False, 1)
    End Sub

    Private Sub mnuLispParanNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLispParanNext.Click
        ' The current index is passed with True before the index changes, and the new index is
        ' passed with False afterwards. The toolbar's back and forward commands use the same
        ' order. LISP calls pass 1 as the last argument, while DCL brace calls pass 2.
        mod_richtext.ParanthesisCheck(rtb_lispcode, parenIndex, True, 1)
        parenIndex = parenIndex + 1
        mod_richtext.ParanthesisCheck(rtb_lispcode, parenIndex, False, 1)
    End Sub

    Private Sub rtb_lispcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtb_lispcode.TextChanged
        Dim ReturnValue As Integer
        ' The whole text is rescanned on every change, including each keystroke and each paste
        ' from insertLispCommand. A return value of 0 sets the LISP status to True; any other
        ' value sets it to False.
        ReturnValue = ParanStateClass.UpdateParanState(rtb_lispcode.Text, display_paraninfo)
        If ReturnValue = 0 Then
            DisplayInfoClass.SetLISPCodeInfo(True)
        Else
            DisplayInfoClass.SetLISPCodeInfo(False)
        End If
    End Sub

    Private Sub cmb_commands_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_commands.SelectedIndexChanged
        ' The help text is taken from CommandTips at the combo's SelectedIndex, so CommandTips
        ' must be kept in the same order as the combo's items. The text is laid out as
        ' description, "Syntax:" line, then the long description.
        tb_q_context_help.Text = CommandTips(cmb_commands.SelectedIndex).DescriptionStr & vbCrLf & "Syntax: " & CommandTips(cmb_commands.SelectedIndex).CommandSyntax & vbCrLf & CommandTips(cmb_commands.SelectedIndex).LengthyDescription
    End Sub

    Private Sub tb_alisp_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tb_alisp.ButtonClick
        Dim myprint As cls_printing
        ' Buttons are told apart by their Tag, lowercased; a tag that matches no case does
        ' nothing.
        Select Case LCase(e.Button.Tag)
            Case "insertcmd"
                insertLispCommand()
            Case "clearformatting"
                clearLispFormatting()
            Case "paranstart"

                parenIndex = 0
                mod_richtext.ParanthesisCheck(rtb_lispcode, parenIndex, False, 1)

            Case "parannext"
                mod_richtext.ParanthesisCheck(rtb_lispcode, parenIndex, True, 1)
                parenIndex = parenIndex + 1
                mod_richtext.ParanthesisCheck(rtb_lispcode, parenIndex, False, 1)
            Case "paranback"
                ' The index is decremented with no lower bound here, so stepping back from 0
                ' passes -1 to ParanthesisCheck.
                mod_richtext.ParanthesisCheck(rtb_lispcode, parenIndex, True, 1)
                parenIndex = parenIndex - 1
                mod_richtext.ParanthesisCheck(rtb_lispcode, parenIndex, False, 1)
            Case "printlisp"
                ' A new printer object is created for each print request; none is kept on the
                ' form.
                myprint = New cls_printing
                myprint.GoPrint(rtb_lispcode)
            Case "savelisp"
                SaveLispFile()
            Case "generatelisp"
                BuildLISP()
                mod_richtext.writeRTB_LISP()
            Case "openlisp"
                OpenLispFile()
        End Select
    End Sub


    Private Sub tb_DCLTiles_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tb_DCLTiles.ButtonClick
        ' Each tile edit button passes straight to the matching routine in add; this handler holds
        ' no tile state of its own.
        Select Case LCase(e.Button.Tag)
            Case "copytile"
                add.TileEditCopy()
            Case "deletetile"
                add.TileEditDelete()
            Case "pastetile"
                add.TileEditPaste()
            Case "movetileleft"
                add.tileEditMoveLeft()
            Case "movetileright"
                add.tileEditMoveRight()
            Case "movetileup"
                add.TileEditMoveUp()
            Case "movetiledown"
                add.tileEditMoveDown()
        End Select
    End Sub

    Private Sub tb_codeline_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_codeline.TextChanged
        Try
            ' Every change is copied into the current element while initializeFlag is False, so
            ' the array stays in step with the box on each keystroke. An exception from that
            ' write, for example when DCLObjectCurrent does not index a valid element, is reported
            ' as no tile being selected.
            If Not initializeFlag Then
                DCLObjectArray(DCLObjectCurrent).value = tb_codeline.Text
            End If
        Catch
            MsgBox("No Current Tile Selected.", MsgBoxStyle.OkOnly, "No Tile Selected")
        End Try
    End Sub


    Private Sub tb_codeline_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb_codeline.KeyPress
        ' Carriage returns are swallowed because one codeline element holds exactly one line;
        ' typing Enter would otherwise put a line break into the element's value.
        If e.KeyChar = ControlChars.Cr Then
            MsgBox("Returns are not allowed.  Use another 'codeline' element for another line.", MsgBoxStyle.OkOnly, "No Returns Allowed")
            e.Handled = True
        End If
    End Sub

    Private Sub mnuInsertCodeline_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertCodeline.Click
        add.addTile("codeline")
    End Sub


    ''' <summary>
    ''' The formatting cases each create a formatter and apply one FormatOptions value to rtb_todo.
    ''' </summary>
    Private Sub tb_todo_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tb_todo.ButtonClick
        Dim myprint As cls_printing
        Dim bold As cls_format_rtb
        Dim italic As cls_format_rtb
        Dim strike As cls_format_rtb
        Dim under As cls_format_rtb
        Dim normaltxt As cls_format_rtb
        Select Case LCase(e.Button.Tag)
            Case "newdoc"
                newJNotes()

            Case "opendoc"
                OpenJNotesFile()

            Case "savedoc"
                saveJNotesFile()

            Case "printdoc"
                myprint = New cls_printing
                myprint.GoPrint(rtb_todo)


            Case "formatbold"
                bold = New cls_format_rtb
                bold.FormatRTB(rtb_todo, cls_format_rtb.FormatOptions.FormatBold)
            Case "formatitalic"
                italic = New cls_format_rtb
                italic.FormatRTB(rtb_todo, cls_format_rtb.FormatOptions.FormatItalic)

            Case "formatstrike"
                strike = New cls_format_rtb
                strike.FormatRTB(rtb_todo, cls_format_rtb.FormatOptions.FormatStrike)

            Case "formatnone"
                normaltxt = New cls_format_rtb
                normaltxt.FormatRTB(rtb_todo, cls_format_rtb.FormatOptions.FormatNone)

            Case "formatunder"
                under = New cls_format_rtb
                under.FormatRTB(rtb_todo, cls_format_rtb.FormatOptions.FormatUnder)

        End Select
    End Sub


    Private Sub SaveLispFile()
        ' The first save of a LISP document asks for a name. After that, FileAndPathStr is set and
        ' later saves write over the same file without a dialog.
        Dim fileSaver As New SaveFileDialog
        fileSaver.Filter = "AutoLISP Files (*.lsp)|*.lsp|All Files (*.*)|*.*" 'Parameters for saving file dialog
        fileSaver.DefaultExt = ".lsp"  'the default file extension
        If LispFileInfo.FileAndPathStr = "" Then
            ' Cancelling, or a dialog that returns an empty name, ends the save with nothing
            ' written and the file info unchanged.
            If fileSaver.ShowDialog() = DialogResult.OK And Len(fileSaver.FileName) <> 0 Then
                Dim myfile As String
                myfile = fileSaver.FileName
                LispFileInfo.FileNameStr = getFileNameFromFullPath(myfile)

                LispFileInfo.FileAndPathStr = myfile
                LispFileInfo.PathStr = getFilePathFromFullPath(myfile)
                ' The status display is updated as soon as a name is chosen, before the file is
                ' written.
                DisplayInfoClass.SetLISPFIleInfo(LispFileInfo.FileNameStr)
            Else
                Exit Sub
            End If
        End If

        Try
            ' The text is saved as plain text, so any highlighting from the bracket stepping is
            ' not written to the file.
            rtb_lispcode.SaveFile(LispFileInfo.FileAndPathStr, RichTextBoxStreamType.PlainText)
        Catch
            ' Errors are passed to ErrorClass instead of being shown here; ErrIntSource combines
            ' the form's Name with this routine's name so the report shows where it failed.
            ErrorClass.ErrDescription = Err.Description
            ErrorClass.ErrIntSource = Me.Name & ":saveLispFile"
            ErrorClass.ErrNumber = Err.Number
            ErrorClass.ErrSource = Err.Source
            ErrorClass.ThrowError()
            Exit Sub
        End Try
    End Sub

    Private Sub SaveDCLFile()
        ' Same flow as SaveLispFile but for rtb_code and DCLFileInfo, and it also stores plain
        ' text.
        Dim fileSaver As New SaveFileDialog
        fileSaver.Filter = "DCL Files (*.dcl)|*.dcl|All Files (*.*)|*.*" 'Parameters for saving file dialog
        fileSaver.DefaultExt = ".dcl"  'the default file extension
        If DCLFileInfo.FileAndPathStr = "" Then
            If fileSaver.ShowDialog() = DialogResult.OK And Len(fileSaver.FileName) <> 0 Then
                Dim myFile As String
                myFile = fileSaver.FileName
                DCLFileInfo.FileNameStr = getFileNameFromFullPath(myFile)

                DCLFileInfo.FileAndPathStr = myFile
                DCLFileInfo.PathStr = getFilePathFromFullPath(myFile)
                DisplayInfoClass.SetDCLFileInfo(DCLFileInfo.FileNameStr)
            Else
                Exit Sub
            End If
        End If

        Try
            rtb_code.SaveFile(DCLFileInfo.FileAndPathStr, RichTextBoxStreamType.PlainText)
        Catch
            ErrorClass.ErrDescription = Err.Description
            ErrorClass.ErrIntSource = Me.Name & ":SaveDCLFile"
            ErrorClass.ErrNumber = Err.Number
            ErrorClass.ErrSource = Err.Source
            ErrorClass.ThrowError()
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as the other saves, except that rtb_todo is written as RichText, so bold, italic,
    ''' strike and underline formatting is kept in the file.
    ''' </summary>
    Private Sub saveJNotesFile()
        Dim fileSaver As New SaveFileDialog
        fileSaver.Filter = "RichText Files (*.rtf)|*.rtf|All Files (*.*)|*.*" 'Parameters for saving file dialog
        fileSaver.DefaultExt = ".rtf"  'the default file extension
        If JNotesFileInfo.FileAndPathStr = "" Then
            If fileSaver.ShowDialog() = DialogResult.OK And Len(fileSaver.FileName) <> 0 Then
                Dim myfile As String
                myfile = fileSaver.FileName
                JNotesFileInfo.FileNameStr = getFileNameFromFullPath(myfile)

                JNotesFileInfo.FileAndPathStr = myfile
                JNotesFileInfo.PathStr = getFilePathFromFullPath(myfile)
                DisplayInfoClass.SetJNotesFileInfo(JNotesFileInfo.FileNameStr)
            Else
                Exit Sub
            End If
        End If

        Try
            rtb_todo.SaveFile(JNotesFileInfo.FileAndPathStr, RichTextBoxStreamType.RichText)
        Catch
            ErrorClass.ErrDescription = Err.Description
            ErrorClass.ErrIntSource = Me.Name & ":saveJNotesFile"
            ErrorClass.ErrNumber = Err.Number
            ErrorClass.ErrSource = Err.Source
            ErrorClass.ThrowError()
            Exit Sub
        End Try
    End Sub

    Private Sub mnuJNotesSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuJNotesSave.Click
        saveJNotesFile()
    End Sub

    Private Sub tb_dclcode_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tb_dclcode.ButtonClick
        Dim myprint As cls_printing
        Select Case LCase(e.Button.Tag)
            Case "pastecommand"
                insertDCLCommand()
            Case "bracestart"
                ' braceIndex is separate from parenIndex, so the DCL and LISP views each keep
                ' their own step position.
                braceIndex = 0
                ParanthesisCheck(rtb_code, braceIndex, False, 2)
            Case "bracenext"
                ParanthesisCheck(rtb_code, braceIndex, True, 2)
                braceIndex = braceIndex + 1
                ParanthesisCheck(rtb_code, braceIndex, False, 2)
            Case "braceback"
                ParanthesisCheck(rtb_code, braceIndex, True, 2)
                braceIndex = braceIndex - 1
                ParanthesisCheck(rtb_code, braceIndex, False, 2)
            Case "braceclear"
                clearDCLFormatting()
            Case "builddcl"
                ' The DCL is built before it is written into rtb_code; this mirrors the LISP
                ' generate command.
                buildDCL()
                writeRTB_DCL()
            Case "savedclcode"
                SaveDCLFile()
            Case "printdclcode"
                myprint = New cls_printing
                myprint.GoPrint(rtb_code)
            Case "opendclfile"
                OpenDCLFile()
        End Select
    End Sub


    Private Sub mnuBuildPrintDCL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBuildPrintDCL.Click
        Dim myprint As cls_printing
        myprint = New cls_printing
        myprint.GoPrint(rtb_code)
    End Sub

    Private Sub mnuLispPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLispPrint.Click
        Dim myprint As cls_printing
        myprint = New cls_printing
        myprint.GoPrint(rtb_lispcode)
    End Sub

    Private Sub insertLispCommand()
        Dim toinsert As String
        ' Text that is empty or only whitespace is ignored.
        toinsert = cmb_commands.Text
        If Trim(toinsert) <> "" Then
            ' The command is put on the system clipboard and pasted at the caret, replacing any
            ' selection. Afterwards the clipboard holds the command instead of its earlier
            ' contents.
            Clipboard.SetDataObject(toinsert)
            rtb_lispcode.Paste()
        End If
    End Sub

    Private Sub insertDCLCommand()
        Dim toinsert As String
        ' Same clipboard-and-paste insertion as insertLispCommand, taking its text from the DCL
        ' command combo and pasting into rtb_code.
        toinsert = cmb_dclcommands.Text
        If Trim(toinsert) <> "" Then
            Clipboard.SetDataObject(toinsert)
            rtb_code.Paste()
        End If
    End Sub


    Private Sub tb_main_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tb_main.ButtonClick
        ' These buttons act on the whole project file rather than on one of the three text
        ' documents.
        Select Case LCase(e.Button.Tag)
            Case "newvdcl"
                FileNew()
            Case "savevdcl"
                FileSave()
            Case "openvdcl"
                FileOpenProject()
        End Select
    End Sub
    Private Sub mnuJNotesNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuJNotesNew.Click
        newJNotes()
    End Sub

    Private Sub mnuJNotesPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuJNotesPrint.Click
        Dim myprint As cls_printing
        myprint = New cls_printing
        myprint.GoPrint(rtb_todo)
    End Sub


    Private Sub mnuEditTextFormatBold_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditTextFormatBold.Click
        Dim myformat As cls_format_rtb
        myformat = New cls_format_rtb
        myformat.FormatRTB(rtb_todo, cls_format_rtb.FormatOptions.FormatBold)
    End Sub

    Private Sub mnuEditTextFormatItalic_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditTextFormatItalic.Click
        Dim myformat As cls_format_rtb
        myformat = New cls_format_rtb
        myformat.FormatRTB(rtb_todo, cls_format_rtb.FormatOptions.FormatItalic)
    End Sub

    Private Sub mnuEditTextFormatStrike_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditTextFormatStrike.Click
        Dim myformat As cls_format_rtb
        myformat = New cls_format_rtb
        myformat.FormatRTB(rtb_todo, cls_format_rtb.FormatOptions.FormatStrike)
    End Sub

    Private Sub mnuEditTextFormatNormal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditTextFormatNormal.Click
        Dim myformat As cls_format_rtb
        myformat = New cls_format_rtb
        myformat.FormatRTB(rtb_todo, cls_format_rtb.FormatOptions.FormatNone)
    End Sub

    Private Sub mnuEditTextFormatUnderline_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditTextFormatUnderline.Click
        Dim myformat As cls_format_rtb
        myformat = New cls_format_rtb
        myformat.FormatRTB(rtb_todo, cls_format_rtb.FormatOptions.FormatUnder)
    End Sub

    ''' <summary>
    ''' Starts an empty notes document with no file, so its next Save asks for a file name.
    ''' </summary>
    Private Sub newJNotes()
        rtb_todo.Clear()
        JNotesFileInfo.FileNameStr = ""
        JNotesFileInfo.FileAndPathStr = ""
        JNotesFileInfo.PathStr = ""
        ' The empty name is passed on, so the status display shows no notes file.
        DisplayInfoClass.SetJNotesFileInfo(JNotesFileInfo.FileNameStr)
    End Sub

    Private Sub cmnuFGDataDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuFGDataDelete.Click
        ' Removes every choice from the drop-down editor, leaving its list empty.
        textDropDown.Items.Clear()
    End Sub

    Private Sub cmnuFGDataOverride_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuFGDataOverride.Click
        ' The free-text box is placed exactly where the drop-down sits. Its height comes from the
        ' grid's CellHeight, which is converted from twips to pixels so that the two sizes use the
        ' same unit.
        textInput.Left = textDropDown.Left
        textInput.Width = textDropDown.Width
        textInput.Top = textDropDown.Top
        textInput.Height = VB6.TwipsToPixelsY(fgData.CellHeight)

        textDropDown.Visible = False
        textInput.Visible = True
        ' dropDownFlag is lowered along with the swap, so the drop-down is no longer the active
        ' editor for the cell.
        dropDownFlag = False
    End Sub


    Private Sub mnuLispInsertCmd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLispInsertCmd.Click
        insertLispCommand()
    End Sub

    Private Sub mnuBuildSaveAsDCL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBuildSaveAsDCL.Click
        SaveAsDCLFile()
    End Sub


    ''' <summary>
    ''' The chosen path is stored before SaveDCLFile is called. Because FileAndPathStr is then
    ''' non-empty, that routine skips its own dialog and writes straight to the new file.
    ''' </summary>
    Private Sub SaveAsDCLFile()
        Dim fileSaver As New SaveFileDialog
        fileSaver.Filter = "DCL Files (*.dcl)|*.dcl|All Files (*.*)|*.*" 'Parameters for saving file dialog
        fileSaver.DefaultExt = ".dcl"  'the default file extension
        ' Cancelling leaves the previous path in DCLFileInfo, so the next plain Save still goes to
        ' the old file.
        If fileSaver.ShowDialog() = DialogResult.OK And Len(fileSaver.FileName) <> 0 Then
            DCLFileInfo.FileAndPathStr = fileSaver.FileName
            DCLFileInfo.FileNameStr = getFileNameFromFullPath(fileSaver.FileName)
            DCLFileInfo.PathStr = getFilePathFromFullPath(fileSaver.FileName)
            DisplayInfoClass.SetDCLFileInfo(DCLFileInfo.FileNameStr)
            SaveDCLFile()
        End If
    End Sub

    Private Sub mnuLispSaveAsLisp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLispSaveAsLisp.Click
        SaveAsLispFile()
    End Sub

    ''' <summary>
    ''' Unlike SaveLispFile, this always shows the dialog, even when a path is already known. It
    ''' then hands the write to SaveLispFile, so errors are reported the same way.
    ''' </summary>
    Private Sub SaveAsLispFile()
        Dim fileSaver As New SaveFileDialog
        Dim myFile As String
        fileSaver.Filter = "AutoLISP Files (*.lsp)|*.lsp|All Files (*.*)|*.*" 'Parameters for saving file dialog
        fileSaver.DefaultExt = ".lsp"  'the default file extension

        If fileSaver.ShowDialog() = DialogResult.OK And Len(fileSaver.FileName) <> 0 Then
            myFile = fileSaver.FileName
            LispFileInfo.FileNameStr = getFileNameFromFullPath(myFile)

            LispFileInfo.FileAndPathStr = myFile
            LispFileInfo.PathStr = getFilePathFromFullPath(myFile)
            DisplayInfoClass.SetLISPFIleInfo(LispFileInfo.FileNameStr)

            SaveLispFile()
        End If

    End Sub

    Private Sub mnuJNotesSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuJNotesSaveAs.Click
        SaveAsJNotesFile()
    End Sub

    ''' <summary>
    ''' Always asks for a name and records it before saveJNotesFile runs. This lets the rich-text
    ''' write reuse that routine's single error-reporting path; a cancelled dialog changes nothing.
    ''' </summary>
    Private Sub SaveAsJNotesFile()
        Dim myFile As String
        Dim fileSaver As New SaveFileDialog
        fileSaver.Filter = "RichText Files (*.rtf)|*.rtf|All Files (*.*)|*.*" 'Parameters for saving file dialog
        fileSaver.DefaultExt = ".rtf"  'the default file extension

        If fileSaver.ShowDialog() = DialogResult.OK And Len(fileSaver.FileName) <> 0 Then
            myFile = fileSaver.FileName
            JNotesFileInfo.FileNameStr = getFileNameFromFullPath(myFile)

            JNotesFileInfo.FileAndPathStr = myFile
            JNotesFileInfo.PathStr = getFilePathFromFullPath(myFile)
            DisplayInfoClass.SetJNotesFileInfo(JNotesFileInfo.FileNameStr)

            saveJNotesFile()
        End If

    End Sub

    Private Sub mnuLispOpenLisp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLispOpenLisp.Click
        OpenLispFile()
    End Sub
End Class
