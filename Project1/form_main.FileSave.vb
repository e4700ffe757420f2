' Writes the designer's DCL objects to a plain text project file, one value per line. On a first
' save it also works out the project, dialog, path and .dcl file names from the chosen path.
' FileSave picks its path from the shared NewFlag: when it is True the user picks a file in a save
' dialog, otherwise the stored ProjNameandPath is overwritten. Both paths open the file, loop over
' DCLObjectArray from 1 to DCLObjectQty writing the same 42-line record per object, then close it.
' Only the first-save path then sets the name fields, DCLFileInfo and the display class, and
' clears NewFlag so later saves skip the dialog.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports Microsoft.Win32
Imports System.Math
Partial Friend Class form_main
    Inherits System.Windows.Forms.Form



    Public Sub FileSave()
        'FileSave saves the current project and all of the objects it contains
        'If NewFlag is true, the project has never been written to disk, so prompt for a file
        Dim fileNum As Short
        Dim fileDiag As SaveFileDialog = New SaveFileDialog
        Dim objCnt As Long
        Dim tempStr As String
        Dim nameStr As String
        Dim indexSize As Short
        If NewFlag = True Then
            'File has never been saved
            'The saved project file may be named differently than the projectname
            ' However: The DCL dialog will be wrapped up with the VDCL project name
            fileDiag.Filter = "Visual DCL Files|*.vdcl|All Files|*.*"
            ' DefaultExt makes the dialog add .vdcl when the typed name has no extension, so the
            ' name normally carries the dot that the InStrRev step further down looks for.
            fileDiag.DefaultExt = ".vdcl"
            ' Any result but OK returns before a file is opened, so NewFlag and every name field
            ' stay as they were.
            If fileDiag.ShowDialog() <> DialogResult.OK Then
                'User pressed escape
                Exit Sub
            End If
            ' tempStr keeps the full chosen path; it is the file opened below and later becomes
            ' ProjNameandPath.
            tempStr = fileDiag.FileName
            'Set the new ProjectName and full path and DialogName

            nameStr = getFileNameFromFullPath(tempStr)


            ' FreeFile hands out an unused file number, so this handle does not clash with any
            ' other file opened through the same runtime file functions.
            fileNum = FreeFile()
            'Open file for write
            Try
                ' OpenMode.Output creates the file or empties an existing one, so every save
                ' rewrites the whole project rather than appending to it.
                FileOpen(fileNum, tempStr, OpenMode.Output)
            Catch
                ' On failure the Err details are copied into ErrorClass before ThrowError, and the
                ' Exit Sub after it leaves NewFlag and all name fields unchanged.
                ErrorClass.ErrDescription = Err.Description
                ErrorClass.ErrIntSource = Me.Name & ":FileSave"
                ErrorClass.ErrNumber = Err.Number
                ErrorClass.ErrSource = Err.Source
                ErrorClass.ThrowError()
                Exit Sub
            End Try

            ' Each object yields one record of 42 lines: the loop counter, six identity fields,
            ' then 35 DCL properties. No field names are written, so a value's position is its
            ' only label. Adding, removing or reordering a PrintLine shifts every later field and
            ' must be repeated in the second loop. With DCLObjectQty at zero the body never runs
            ' and the file is left empty.
            For objCnt = 1 To DCLObjectQty
                'Write values for individual DCL objects
                'Save off the index number
                PrintLine(fileNum, CStr(objCnt))
                'First field is ComponentType
                PrintLine(fileNum, DCLObjectArray(objCnt).ComponentType)
                PrintLine(fileNum, DCLObjectArray(objCnt).ImageName)
                ' The object's own Index field is written here, separately from the counter line
                ' that starts the record.
                PrintLine(fileNum, DCLObjectArray(objCnt).Index)
                PrintLine(fileNum, DCLObjectArray(objCnt).KeyName)
                PrintLine(fileNum, DCLObjectArray(objCnt).Name)
                PrintLine(fileNum, DCLObjectArray(objCnt).ParentName)
                'Now write the DCL properties.
                PrintLine(fileNum, DCLObjectArray(objCnt).action)
                PrintLine(fileNum, DCLObjectArray(objCnt).alignment)
                PrintLine(fileNum, DCLObjectArray(objCnt).allow_accept)
                PrintLine(fileNum, DCLObjectArray(objCnt).aspect_ratio)
                PrintLine(fileNum, DCLObjectArray(objCnt).big_increment)
                PrintLine(fileNum, DCLObjectArray(objCnt).children_alignment)
                PrintLine(fileNum, DCLObjectArray(objCnt).children_fixed_height)
                PrintLine(fileNum, DCLObjectArray(objCnt).children_fixed_width)
                PrintLine(fileNum, DCLObjectArray(objCnt).color)
                PrintLine(fileNum, DCLObjectArray(objCnt).edit_limit)
                PrintLine(fileNum, DCLObjectArray(objCnt).edit_width)
                PrintLine(fileNum, DCLObjectArray(objCnt).fixed_height)

                PrintLine(fileNum, DCLObjectArray(objCnt).fixed_width)
                PrintLine(fileNum, DCLObjectArray(objCnt).fixed_width_font)
                PrintLine(fileNum, DCLObjectArray(objCnt).height)
                PrintLine(fileNum, DCLObjectArray(objCnt).initial_focus)
                PrintLine(fileNum, DCLObjectArray(objCnt).is_bold)
                PrintLine(fileNum, DCLObjectArray(objCnt).is_cancel)
                PrintLine(fileNum, DCLObjectArray(objCnt).is_default)
                PrintLine(fileNum, DCLObjectArray(objCnt).is_enabled)
                PrintLine(fileNum, DCLObjectArray(objCnt).is_tab_stop)
                PrintLine(fileNum, DCLObjectArray(objCnt).key)
                PrintLine(fileNum, DCLObjectArray(objCnt).label)
                PrintLine(fileNum, DCLObjectArray(objCnt).layout)
                PrintLine(fileNum, DCLObjectArray(objCnt).list)
                PrintLine(fileNum, DCLObjectArray(objCnt).max_value)
                PrintLine(fileNum, DCLObjectArray(objCnt).min_value)

                PrintLine(fileNum, DCLObjectArray(objCnt).mnemonic)
                PrintLine(fileNum, DCLObjectArray(objCnt).multiple_select)
                PrintLine(fileNum, DCLObjectArray(objCnt).password_char)
                PrintLine(fileNum, DCLObjectArray(objCnt).small_increment)
                PrintLine(fileNum, DCLObjectArray(objCnt).tab_truncate)
                PrintLine(fileNum, DCLObjectArray(objCnt).tabs)
                PrintLine(fileNum, DCLObjectArray(objCnt).value)
                PrintLine(fileNum, DCLObjectArray(objCnt).width)
            Next objCnt

            ' The file is closed only after every record is written, and the name fields are set
            ' afterwards, so an exception during a write skips the state changes below.
            FileClose(fileNum)

            'Save the VVP file's name and path
            ProjName = nameStr
            ' ProjNameandPath is the path the Else branch reopens on every later save.
            ProjNameandPath = tempStr

            'Set the VDCL file's name (without path) in the status bar
            indexSize = InStrRev(ProjName, ".")
            ' For a ProjName of panel.vdcl, InStrRev returns 6, minus 1 gives 5, and Left keeps
            ' panel, which also becomes the dialog name.
            indexSize = indexSize - 1
            ProjNameOnly = VB.Left(ProjName, indexSize) 'Trim off the extension
            DialogName = ProjNameOnly

            'Extract the path from the projectnameAndPath
            indexSize = InStrRev(ProjNameandPath, ProjNameOnly)
            ' For C:\work\panel.vdcl, panel starts at position 9, minus 1 gives 8, and Left keeps
            ' C:\work\ with its trailing backslash.
            indexSize = indexSize - 1
            PathName = VB.Left(ProjNameandPath, indexSize)

            'Set the DCLFileInfo structure with defaults
            DCLFileInfo.FileNameStr = ProjNameOnly & ".dcl"
            ' Because PathName ends in a backslash, plain concatenation gives a full path such as
            ' C:\work\panel.dcl in the same folder as the .vdcl file.
            DCLFileInfo.FileAndPathStr = PathName & DCLFileInfo.FileNameStr
            DCLFileInfo.PathStr = PathName
            'Set the display class with the file info
            DisplayInfoClass.SetVDCLFileInfo(nameStr)
            DisplayInfoClass.SetDCLFileInfo(DCLFileInfo.FileNameStr)
            ' Clearing NewFlag sends later calls down the Else branch, which reuses
            ' ProjNameandPath without showing the dialog.
            NewFlag = False
        Else
            'File has already been saved
            fileNum = FreeFile()
            'Open file for write
            Try
                ' Overwrites the file at the path stored by the first save without asking; the
                ' project, dialog and path names are not recomputed here.
                FileOpen(fileNum, ProjNameandPath, OpenMode.Output)
            Catch
                ErrorClass.ErrDescription = Err.Description
                ErrorClass.ErrIntSource = Me.Name & ":FileSave"
                ErrorClass.ErrNumber = Err.Number
                ErrorClass.ErrSource = Err.Source
                ErrorClass.ThrowError()
                Exit Sub
            End Try


            ' Same record layout as the first-save loop; the two loops must stay identical line
            ' for line.
            For objCnt = 1 To DCLObjectQty
                'Write values for individual DCL objects
                'Save off the index number
                PrintLine(fileNum, CStr(objCnt))
                'First field is ComponentType
                PrintLine(fileNum, DCLObjectArray(objCnt).ComponentType)
                PrintLine(fileNum, DCLObjectArray(objCnt).ImageName)
                PrintLine(fileNum, DCLObjectArray(objCnt).Index)
                PrintLine(fileNum, DCLObjectArray(objCnt).KeyName)
                PrintLine(fileNum, DCLObjectArray(objCnt).Name)
                PrintLine(fileNum, DCLObjectArray(objCnt).ParentName)
                'Now write the DCL properties.
                PrintLine(fileNum, DCLObjectArray(objCnt).action)
                PrintLine(fileNum, DCLObjectArray(objCnt).alignment)
                PrintLine(fileNum, DCLObjectArray(objCnt).allow_accept)
                PrintLine(fileNum, DCLObjectArray(objCnt).aspect_ratio)
                PrintLine(fileNum, DCLObjectArray(objCnt).big_increment)
                PrintLine(fileNum, DCLObjectArray(objCnt).children_alignment)
                PrintLine(fileNum, DCLObjectArray(objCnt).children_fixed_height)
                PrintLine(fileNum, DCLObjectArray(objCnt).children_fixed_width)
                PrintLine(fileNum, DCLObjectArray(objCnt).color)
                PrintLine(fileNum, DCLObjectArray(objCnt).edit_limit)
                PrintLine(fileNum, DCLObjectArray(objCnt).edit_width)
                PrintLine(fileNum, DCLObjectArray(objCnt).fixed_height)

                PrintLine(fileNum, DCLObjectArray(objCnt).fixed_width)
                PrintLine(fileNum, DCLObjectArray(objCnt).fixed_width_font)
                PrintLine(fileNum, DCLObjectArray(objCnt).height)
                PrintLine(fileNum, DCLObjectArray(objCnt).initial_focus)
                PrintLine(fileNum, DCLObjectArray(objCnt).is_bold)
                PrintLine(fileNum, DCLObjectArray(objCnt).is_cancel)
                PrintLine(fileNum, DCLObjectArray(objCnt).is_default)
                PrintLine(fileNum, DCLObjectArray(objCnt).is_enabled)
                PrintLine(fileNum, DCLObjectArray(objCnt).is_tab_stop)
                PrintLine(fileNum, DCLObjectArray(objCnt).key)
                PrintLine(fileNum, DCLObjectArray(objCnt).label)
                PrintLine(fileNum, DCLObjectArray(objCnt).layout)
                PrintLine(fileNum, DCLObjectArray(objCnt).list)
                PrintLine(fileNum, DCLObjectArray(objCnt).max_value)
                PrintLine(fileNum, DCLObjectArray(objCnt).min_value)

                PrintLine(fileNum, DCLObjectArray(objCnt).mnemonic)
                PrintLine(fileNum, DCLObjectArray(objCnt).multiple_select)
                PrintLine(fileNum, DCLObjectArray(objCnt).password_char)
                PrintLine(fileNum, DCLObjectArray(objCnt).small_increment)
                PrintLine(fileNum, DCLObjectArray(objCnt).tab_truncate)
                PrintLine(fileNum, DCLObjectArray(objCnt).tabs)
                PrintLine(fileNum, DCLObjectArray(objCnt).value)
                PrintLine(fileNum, DCLObjectArray(objCnt).width)
            Next objCnt

            ' Closing releases the number taken from FreeFile; this path changes no name or
            ' display state.
            FileClose(fileNum)
        End If
    End Sub
End Class
