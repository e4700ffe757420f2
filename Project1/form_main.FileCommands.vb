Imports VB = Microsoft.VisualBasic
Imports system.io
Partial Friend Class form_main
	Inherits System.Windows.Forms.Form

#Region "Upgrade Support "
	Public Shared Property DefInstance() As form_main
		Get
			' A lazily created shared instance that is rebuilt once the old form is disposed, so
			' callers never get a disposed form. The flag stays True only while the constructor
			' runs.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New form_main
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As form_main)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region
    ''' <summary>
    ''' Order matters: startUp runs before the help text and command tips are loaded and before the
    ''' workspace is laid out.
    ''' </summary>
    Private Sub form_main_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        initialize.startUp()
        mod_quick_help.initQuickHelp()
        subs.loadCommandTipsInBox(cmb_commands)
        subs.loadDCLCommandTipsInBox(cmb_dclcommands)
        initializeWorkSpace()

    End Sub
    ''' <summary>
    ''' The workspace layout is recomputed on every resize.
    ''' </summary>
    Private Sub form_main_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize

        initializeWorkSpace()

    End Sub

    Private Sub Form_minimize()

    End Sub

    ''' <summary>
    ''' Showing this menu runs the same action as clicking it. The other Popup handlers below do the
    ''' same.
    ''' </summary>
    Public Sub mnuBuildDcl_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBuildDcl.Popup
        mnuBuildDcl_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuBuildDcl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBuildDcl.Click

        Call build.buildDCL()

        Call mod_richtext.writeRTB_DCL()

    End Sub

    Public Sub mnuEditCopyTile_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditCopyTile.Popup
        mnuEditCopyTile_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuEditCopyTile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditCopyTile.Click

        add.TileEditCopy()

    End Sub

    Public Sub mnuEditDelete_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditDelete.Popup
        mnuEditDelete_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuEditDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditDelete.Click

        add.TileEditDelete()

    End Sub

    Public Sub mnuEditMoveDown_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditMoveDown.Popup
        mnuEditMoveDown_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuEditMoveDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditMoveDown.Click

        add.tileEditMoveDown()

    End Sub

    Public Sub mnuEditMoveLeft_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditMoveLeft.Popup
        mnuEditMoveLeft_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuEditMoveLeft_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditMoveLeft.Click

        add.tileEditMoveLeft()

    End Sub

    Public Sub mnuEditMoveRight_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditMoveRight.Popup
        mnuEditMoveRight_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuEditMoveRight_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditMoveRight.Click

        add.tileEditMoveRight()

    End Sub

    Public Sub mnuEditMoveUp_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditMoveUp.Popup
        mnuEditMoveUp_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuEditMoveUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditMoveUp.Click

        add.TileEditMoveUp()

    End Sub

    Public Sub mnuEditPaste_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditPaste.Popup
        mnuEditPaste_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuEditPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditPaste.Click

        add.TileEditPaste()

    End Sub

    Public Sub mnuFileExit_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Popup
        mnuFileExit_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click

        FileExit()

    End Sub

    Public Sub mnuFileNew_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileNew.Popup
        mnuFileNew_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuFileNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileNew.Click

        FileNew()

    End Sub

    ''' <summary>
    ''' An empty ProjName means no project is open, so there is nothing to offer to save.
    ''' </summary>
    Public Sub FileExit()

        Dim intAnswer As MsgBoxResult

        If Not ProjName = "" Then
            intAnswer = MsgBox("Would you like to save your current file?", MsgBoxStyle.YesNo, "Save Current File?")
            If intAnswer = MsgBoxResult.Yes Then
                FileSave()
            End If
        End If

        End

    End Sub
    ''' <summary>
    ''' NewFlag must be set before FileSave runs.
    ''' </summary>
    Public Sub FileNew()
        '
        ' Starts a new file, saving the existing one first
        '
        NewFlag = True ' this is a new file starting
        Call FileSave()

        ' clear the tree
        tvTiles.Nodes.Clear()

        ' Initialize the new file and add the codeline object

        DCLObjectQty = 2        ' Set # of objects
        VBComponentNum = 1      ' component index counter
        ReDim DCLObjectArray(1)
        '
        ' add the data - component array and codeline objects ----------------
        '
        DCLObjectArray(1).Name = "codeline" & VBComponentNum
        ' The key comes from VBComponentNum, so this object gets the key "codeline1" and the
        ' dialog below gets "dialog2".
        DCLObjectArray(1).ParentName = "**none**"
        DCLObjectArray(1).ComponentType = "codeline"
        DCLObjectArray(1).KeyName = "codeline" & VBComponentNum
        DCLObjectArray(1).Index = 1
        DCLObjectArray(1).ImageName = "codeline"
        ' The codeline object holds the dialog name as its value.
        DCLObjectArray(1).value = DialogName

        ' Fills components necessary to frmattrib on the VisualDCL.cdl form screen
        ' The attributes are filled before the object is inserted in the tree.
        FillAttributeList(DCLObjectArray(1))

        ' Add new object above component that it is selected under
        InsertObjectTV(DCLObjectArray(1))
        '
        ' add a dialog tile as well ---------------------------------------
        '
        VBComponentNum = 2
        ReDim Preserve DCLObjectArray(2)
        DCLObjectArray(2).Name = "newdialog"
        DCLObjectArray(2).ParentName = "**none**"
        DCLObjectArray(2).ComponentType = "dialog"
        DCLObjectArray(2).KeyName = "dialog" & VBComponentNum
        DCLObjectArray(2).Index = 1
        DCLObjectArray(2).ImageName = "dialog"

        ' Fills components necessary to frmattrib on the VisualDCL.cdl form screen
        FillAttributeList(DCLObjectArray(2))

        ' Add new object above component that it is selected under
        InsertObjectTV(DCLObjectArray(2))

        tvDisplayLarge.tvDisplayLargeSub() ' fix scroll on display screen

    End Sub
    ''' <summary>
    ''' Reads a .vdcl file line by line and rebuilds the object array and the tree. Cancelling the
    ''' file dialog returns before any state changes.
    ''' </summary>
    Public Sub FileOpenProject()

        Dim dlgFileInfo As New OpenFileDialog

        Dim intChoice As MsgBoxResult
        Dim strFileInputLine As String

        Dim lngRecord As Long
        Dim strFileName As String
        Dim intFileHandle As Short
        Dim strFullPathName As String
        Dim blnOK As Boolean
        Dim intNumchars As Short
        Dim strObjectIndex As String


        ' see if there is a project already open
        If ProjName <> "" Then
            intChoice = MsgBox("Would you like to save your current file?", MsgBoxStyle.YesNo, "Save Current File?")
            If intChoice = MsgBoxResult.Yes Then
                FileSave()
            End If
        End If

        ' Reads a VDCL save file, putting the objects into the array

        ' get the file name for dcl file

        With dlgFileInfo
            .Filter = "Visual DCL Files (*.vdcl)|*.vdcl|All Files (*.*)|*.*"
            .DefaultExt = ".vdcl"
            If Not (.ShowDialog = Windows.Forms.DialogResult.OK) Then

                Exit Sub

            End If
            strFullPathName = .FileName
            strFileName = string_functions.getFileNameFromFullPath(strFullPathName)

        End With

        ' reset DCL Object array=================
        ' The open project's tiles are kept aside until the file is read, so a refused file
        ' leaves them as they were.
        Dim keptObjectArray() As attributetypes.DCLObject = DCLObjectArray
        Dim keptObjectQty As Short = DCLObjectQty

        DCLObjectQty = 0
        ReDim DCLObjectArray(0)

        '
        ' get file number =========================
        '
        intFileHandle = FreeFile()

        ' FreeFile gives a file number that is not in use.
        FileOpen(intFileHandle, strFullPathName, OpenMode.Input)

        Try
            Do While Not EOF(intFileHandle)
                ' each record starts with its record number (1, 2, ...) as a line,
                ' followed by the component type, image name, index, key name,
                ' name, parent name and then the attribute values

                DCLObjectQty = DCLObjectQty + 1
                ReDim Preserve DCLObjectArray(DCLObjectQty)

                ' first get the record number - first line of
                ' each record - record # not object id #
                ' ---------------------------------------------
                strFileInputLine = LineInput(intFileHandle)
                ' The first line must be the running record count as text, so the third record must
                ' start with "3". On a mismatch the open tiles are put back, the file is closed and
                ' loading stops; the tree is not rebuilt.
                If Not strFileInputLine = CStr(DCLObjectQty) Then
                    intChoice = MsgBox("There was an unknown error opening the file.  It may be corrupt.", MsgBoxStyle.OKOnly, "Error Opening File")
                    DCLObjectArray = keptObjectArray
                    DCLObjectQty = keptObjectQty
                    Try
                        FileClose(intFileHandle)
                    Catch
                        ErrorClass.ErrDescription = Err.Description
                        ErrorClass.ErrIntSource = Me.Name & ":FileOpenProject"
                        ErrorClass.ErrNumber = Err.Number
                        ErrorClass.ErrSource = Err.Source
                        ErrorClass.ThrowError()
                    End Try
                    Exit Sub
                End If

                ' now get the values in the each record
                DCLObjectArray(DCLObjectQty).ComponentType = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).ImageName = LineInput(intFileHandle)

                ' we are using index as a short
                strObjectIndex = LineInput(intFileHandle)
                strObjectIndex = Trim(strObjectIndex)
                ' CShort throws on an empty or non-numeric index, or on one outside -32768 to 32767.
                DCLObjectArray(DCLObjectQty).Index = CShort(strObjectIndex)

                DCLObjectArray(DCLObjectQty).KeyName = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).Name = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).ParentName = LineInput(intFileHandle)

                DCLObjectArray(DCLObjectQty).action = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).alignment = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).allow_accept = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).aspect_ratio = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).big_increment = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).children_alignment = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).children_fixed_height = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).children_fixed_width = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).color = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).edit_limit = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).edit_width = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).fixed_height = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).fixed_width = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).fixed_width_font = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).height = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).initial_focus = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).is_bold = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).is_cancel = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).is_default = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).is_enabled = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).is_tab_stop = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).key = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).label = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).layout = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).list = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).max_value = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).min_value = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).mnemonic = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).multiple_select = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).password_char = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).small_increment = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).tab_truncate = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).tabs = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).value = LineInput(intFileHandle)
                DCLObjectArray(DCLObjectQty).width = LineInput(intFileHandle)

            Loop
        Catch
            ' A record cut short, or an index that is not a number, is refused the same way.
            intChoice = MsgBox("There was an unknown error opening the file.  It may be corrupt.", MsgBoxStyle.OKOnly, "Error Opening File")
            DCLObjectArray = keptObjectArray
            DCLObjectQty = keptObjectQty
            FileClose(intFileHandle)
            Exit Sub
        End Try

        ' close the file
        FileClose(intFileHandle)

        '================ FILE NAME =============

        ' extract project name and path name
        ProjName = strFileName
        ProjNameandPath = strFullPathName

        ' find first period; a name without one is taken whole
        intNumchars = InStr(ProjName & ".", ".") ' exact position of <period>
        intNumchars = intNumchars - 1      ' shift left for Left() function
        ProjNameOnly = VB.Left(ProjName, intNumchars)

        ' determine dialog name (always used for codeline)
        DialogName = ProjNameOnly

        ' find pathname by looking at name and pathname combined
        intNumchars = InStrRev(ProjNameandPath, ProjNameOnly)
        intNumchars = intNumchars - 1      ' shift left for Left() function
        PathName = VB.Left(ProjNameandPath, intNumchars)

        ' What directory we use for the multiple beans that are in the
        ' in dcl file.  If import and copy are not used then this
        ' should be the same as the vdcl project file.

        DCLFileInfo.FileNameStr = ProjNameOnly & ".dcl"
        ' The .dcl output goes in the same folder as the .vdcl project and uses its base name.
        DCLFileInfo.FileAndPathStr = PathName & DCLFileInfo.FileNameStr  ' include path
        DCLFileInfo.PathStr = PathName ' for now same directory as vdcl file
        DisplayInfoClass.SetVDCLFileInfo(strFileName) ' fill in info for loading from evisualDCL path
        DisplayInfoClass.SetDCLFileInfo(DCLFileInfo.FileNameStr)
        form_main.DefInstance.tvTiles.Nodes.Clear()

        '================================================

        ' now put the dcl array in the visualDCL treeview

        VBComponentNum = 0
        For lngRecord = 1 To DCLObjectQty

            blnOK = InsertObjectTV(DCLObjectArray(lngRecord))
            ' Each key is its type followed by its number; new tiles are numbered on from the
            ' highest number loaded.
            VBComponentNum = System.Math.Max(VBComponentNum, Val(Mid(DCLObjectArray(lngRecord).KeyName, Len(DCLObjectArray(lngRecord).ComponentType) + 1)))

        Next  ' for lngrecord loop

        tvDisplayLarge.tvDisplayLargeSub()

    End Sub
    ''' <summary>
    ''' The first save, if chosen, runs before NewFlag is raised. The second save always runs with
    ''' NewFlag set.
    ''' </summary>
    Public Sub FileSaveAs()

        Dim intAnswer As MsgBoxResult
        ' Both sides go through CStr, so the comparison is between the same numeric text.
        intAnswer = MsgBox("Would you like to save your existing file?", MsgBoxStyle.YesNo, "Save Existing File?")
        If intAnswer = MsgBoxResult.Yes Then
            FileSave()
        End If
        NewFlag = True
        FileSave()

    End Sub

End Class
