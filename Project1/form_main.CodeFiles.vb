' Handles file opening and bracket checking for the main form's three editors. Each Open routine
' shows a filtered dialog and loads the chosen file into its RichTextBox, as plain text for Lisp
' and DCL and as RTF for JNotes. It then records the name and path in the matching shared
' file-info record and passes the name to DisplayInfoClass. The bracket-check menu items move a
' shared index, parenIndex for Lisp and braceIndex for DCL. They call ParanthesisCheck with True
' at the old index and with False at the new one. The clear items reset colours through
' cls_format_rtb.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class form_main
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Nothing changes if the dialog is cancelled or the chosen path no longer exists; the editor
    ''' and LispFileInfo keep their previous values.
    ''' </summary>
    Private Sub OpenLispFile()
        Dim sDir As String

        'Set up the open dialog
        Dim TheFileOpenDialog As New System.Windows.Forms.OpenFileDialog
        TheFileOpenDialog.Filter = "AutoLISP Files (*.lsp)|*.lsp|All Files (*.*)|*.*"
        TheFileOpenDialog.DefaultExt = ".lsp"


        'Display the open dialog.  This however dose not open the file.
        'The file is oppened only if you specify so in the subroutine
        'you call

        If (TheFileOpenDialog.ShowDialog = System.Windows.Forms.DialogResult.OK) And (Len(TheFileOpenDialog.FileName) <> 0) Then
            Dim nFile As String

            nFile = TheFileOpenDialog.FileName

            ' Dir returns an empty string when no file matches the path, and that skips the load.
            sDir = Dir(nFile)

            If sDir <> "" Then


                ' A failed load is copied from the Err object into ErrorClass and handed to
                ' ThrowError. If that call returns, the lines after the Try still record the file
                ' as opened.
                Try
                    rtb_lispcode.LoadFile(nFile, RichTextBoxStreamType.PlainText)
                Catch
                    ErrorClass.ErrDescription = Err.Description
                    ErrorClass.ErrIntSource = Me.Name & ":OpenLispFile"
                    ErrorClass.ErrNumber = Err.Number
                    ErrorClass.ErrSource = Err.Source
                    ErrorClass.ThrowError()
                End Try

                ' Only the name and path members are set here. SaveStr and ClassNameStr keep
                ' whatever they held before.
                LispFileInfo.FileNameStr = getFileNameFromFullPath(nFile)
                LispFileInfo.FileAndPathStr = nFile
                LispFileInfo.PathStr = getFilePathFromFullPath(nFile)

                ' The display gets the bare file name, not the full path.
                DisplayInfoClass.SetLISPFIleInfo(LispFileInfo.FileNameStr)
            End If
        End If

    End Sub

    Private Sub mnuJNotesOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJNotesOpen.Click
        OpenJNotesFile()
    End Sub

    ''' <summary>
    ''' Same flow as OpenLispFile, but the load uses RichText mode. A file picked through "All
    ''' Files" that is not valid RTF makes LoadFile throw, which lands in the Catch below.
    ''' </summary>
    Private Sub OpenJNotesFile()
        Dim sDir As String

        'Set up the open dialog
        Dim TheFileOpenDialog As New System.Windows.Forms.OpenFileDialog
        TheFileOpenDialog.Filter = "Richtext Files (*.rtf)|*.rtf|All Files (*.*)|*.*"
        TheFileOpenDialog.DefaultExt = ".rtf"

        'Display the open dialog.  This however dose not open the file.
        'The file is oppened only if you specify so in the subroutine
        'you call

        If (TheFileOpenDialog.ShowDialog = System.Windows.Forms.DialogResult.OK) And (Len(TheFileOpenDialog.FileName) <> 0) Then
            Dim nFile As String

            nFile = TheFileOpenDialog.FileName

            sDir = Dir(nFile)

            If sDir <> "" Then


                Try
                    rtb_todo.LoadFile(nFile, RichTextBoxStreamType.RichText)

                Catch
                    ErrorClass.ErrDescription = Err.Description
                    ErrorClass.ErrIntSource = Me.Name & ":OpenJNotesFile"
                    ErrorClass.ErrNumber = Err.Number
                    ErrorClass.ErrSource = Err.Source
                    ErrorClass.ThrowError()
                End Try

                JNotesFileInfo.FileNameStr = getFileNameFromFullPath(nFile)
                JNotesFileInfo.FileAndPathStr = nFile
                JNotesFileInfo.PathStr = getFilePathFromFullPath(nFile)

                DisplayInfoClass.SetJNotesFileInfo(JNotesFileInfo.FileNameStr)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Every tab switch reruns initializeWorkSpace, whichever tab was chosen.
    ''' </summary>
    Private Sub tab_left_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tab_left.SelectedIndexChanged
        initializeWorkSpace()
    End Sub

    ''' <summary>
    ''' Everything is selected first so that the black colour covers the whole text before FormatRTB
    ''' runs with FormatNone.
    ''' </summary>
    Private Sub clearLispFormatting()
        Dim FormatClass As New cls_format_rtb

        rtb_lispcode.SelectAll()
        rtb_lispcode.SelectionColor = System.Drawing.Color.Black
        FormatClass.FormatRTB(rtb_lispcode, cls_format_rtb.FormatOptions.FormatNone)

    End Sub

    Private Sub clearDCLFormatting()
        Dim FormatClass As New cls_format_rtb

        rtb_code.SelectAll()
        rtb_code.SelectionColor = System.Drawing.Color.Black
        FormatClass.FormatRTB(rtb_code, cls_format_rtb.FormatOptions.FormatNone)

    End Sub


  
    ''' <summary>
    ''' SelectedIndex is used directly as the DCLCommandTips index, so the combo items must be in
    ''' the same order as the tip entries.
    ''' </summary>
    Private Sub cmb_dclcommands_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_dclcommands.SelectedIndexChanged

        tb_q_context_help_dcl.Text = DCLCommandTips(cmb_dclcommands.SelectedIndex).DescriptionStr & vbCrLf & _
            "Syntax: " & DCLCommandTips(cmb_dclcommands.SelectedIndex).CommandSyntax & vbCrLf & _
            DCLCommandTips(cmb_dclcommands.SelectedIndex).LengthyDescription
    End Sub


    ''' <summary>
    ''' Steps backward. For example, with parenIndex at 3, ParanthesisCheck runs with True at 3, the
    ''' index drops to 2, and it runs again with False at 2.
    ''' </summary>
    Private Sub mnuLispParanBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLispParanBack.Click

        ParanthesisCheck(rtb_lispcode, parenIndex, True, 1)
        parenIndex = parenIndex - 1
        ParanthesisCheck(rtb_lispcode, parenIndex, False, 1)

    End Sub

    Private Sub mnuLispParanClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLispParanClear.Click
        clearLispFormatting()
    End Sub

    ''' <summary>
    ''' Start has no earlier position to pass with True, so it only resets braceIndex to 0 and makes
    ''' the False call with mode 2.
    ''' </summary>
    Private Sub mnuBuildBraceChkStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBuildBraceChkStart.Click
        braceIndex = 0
        ParanthesisCheck(rtb_code, braceIndex, False, 2)
    End Sub

    ''' <summary>
    ''' Steps forward. With braceIndex at 0, ParanthesisCheck runs with True at 0, then with False
    ''' at 1.
    ''' </summary>
    Private Sub mnuBuildBraceChkNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBuildBraceChkNext.Click

        ParanthesisCheck(rtb_code, braceIndex, True, 2)
        braceIndex = braceIndex + 1
        ParanthesisCheck(rtb_code, braceIndex, False, 2)

    End Sub
    ''' <summary>
    ''' Mirrors Next. With braceIndex at 1, the True call runs at 1, then the False call at 0.
    ''' </summary>
    Private Sub mnuBuildBraceChkBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBuildBraceChkBack.Click

        ParanthesisCheck(rtb_code, braceIndex, True, 2)
        braceIndex = braceIndex - 1
        ParanthesisCheck(rtb_code, braceIndex, False, 2)
    End Sub

    Private Sub mnuBuildBraceChkClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBuildBraceChkClear.Click
        clearDCLFormatting()
    End Sub

    Private Sub mnuBuildInsertCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBuildInsertCommand.Click
        insertDCLCommand()
    End Sub

    ''' <summary>
    ''' Same flow as OpenLispFile, with a .dcl filter and a plain-text load into rtb_code; the
    ''' result goes into DCLFileInfo.
    ''' </summary>
    Private Sub OpenDCLFile()
        Dim sDir As String

        'Set up the open dialog
        Dim TheFileOpenDialog As New System.Windows.Forms.OpenFileDialog
        TheFileOpenDialog.Filter = "DCL Files (*.dcl)|*.dcl|All Files (*.*)|*.*"
        TheFileOpenDialog.DefaultExt = ".dcl"


        'Display the open dialog.  This however dose not open the file.
        'The file is oppened only if you specify so in the subroutine
        'you call

        If (TheFileOpenDialog.ShowDialog = System.Windows.Forms.DialogResult.OK) And (Len(TheFileOpenDialog.FileName) <> 0) Then
            Dim nFile As String
            nFile = TheFileOpenDialog.FileName
            sDir = Dir(nFile)
            If sDir <> "" Then

                Try
                    rtb_code.LoadFile(nFile, RichTextBoxStreamType.PlainText)
                Catch
                    ErrorClass.ErrDescription = Err.Description
                    ErrorClass.ErrIntSource = Me.Name & ":OpenDCLFile"
                    ErrorClass.ErrNumber = Err.Number
                    ErrorClass.ErrSource = Err.Source
                    ErrorClass.ThrowError()
                End Try
                DCLFileInfo.FileNameStr = getFileNameFromFullPath(nFile)
                DCLFileInfo.FileAndPathStr = nFile
                DCLFileInfo.PathStr = getFilePathFromFullPath(nFile)

                DisplayInfoClass.SetDCLFileInfo(DCLFileInfo.FileNameStr)
            End If
        End If
    End Sub


    Private Sub mnuBuildOpenDCL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBuildOpenDCL.Click
        OpenDCLFile()
    End Sub

End Class
