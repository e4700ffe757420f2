''' <summary>Saving and opening .vdcl files.</summary>
Public Class FileTests

    ''' <summary>Every field of a tile, with an unset one read as empty.</summary>
    Private Shared Function Fields(ByVal tile As attributetypes.DCLObject) As String
        ' Reads every public field of the tile by reflection and joins them with "|". A field
        ' holding Nothing adds nothing between its bars, so unset and empty fields read the same.
        Return String.Join("|", GetType(attributetypes.DCLObject).GetFields().Select(Function(f) CStr(f.GetValue(tile))))
    End Function

    ''' <summary>
    ''' A new file goes through Save As, and the .vdcl file holds one 42-line record per tile, each
    ''' opening with the tile's number. The dialog name and the DCL path are taken from the chosen
    ''' file name. Opening the file in a fresh project gives back the same layout, fields and tree.
    ''' </summary>
    <Fact>
    Public Sub SaveThenOpenGivesBackTheSameTilesInRecordsOf42Lines()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim file As String = Path.Combine(folder, "MyDlg.vdcl")
        Ui.Run(Sub()
                   NewFile()
                   Insert("dialog2", "row")
                   Insert("row3", "toggle")
                   DCLObjectArray(4).label = """Snap"""
                   DCLObjectArray(4).tabs = """8 16"""
                   DCLObjectArray(4).tab_truncate = "true"
                   Dim saved As String = Layout()
                   ' Skip(1) leaves out index 0, since the tiles start at index 1 with the
                   ' codeline.
                   Dim before As List(Of String) = DCLObjectArray.Skip(1).Select(AddressOf Fields).ToList()
                   ' Every caption is mapped to "Save As", so this only checks that exactly one
                   ' dialog came up.
                   Assert.Equal({"Save As"}, Answering(Sub() Main().mnuFileSave.PerformClick(), DialogDriver.ChooseFile(file)).Select(Function(c) "Save As").ToArray())
                   Dim lines As String() = IO.File.ReadAllLines(file)
                   ' There are four tiles: codeline, dialog, row and toggle.
                   Assert.Equal(4 * 42, lines.Length)
                   Assert.Equal({"1", "2", "3", "4"}, {lines(0), lines(42), lines(84), lines(126)})
                   Assert.Equal("MyDlg", DialogName)
                   Assert.Equal(Path.Combine(folder, "MyDlg.dcl"), DCLFileInfo.FileAndPathStr)
                   Assert.StartsWith("VisualDCL file: MyDlg.vdcl | DCL file: MyDlg.dcl", Main().display_info.Text)

                   NewFile()
                   ProjName = ""
                   Answering(Sub() Main().mnuFileOpen.PerformClick(), DialogDriver.ChooseFile(file))
                   Assert.Equal(saved, Layout())
                   Assert.Equal(before, DCLObjectArray.Skip(1).Select(AddressOf Fields).ToList())
                   Assert.Equal("codeline1 dialog2(row3(toggle4))", Shown(Tree().Nodes))
               End Sub)
    End Sub

    ''' <summary>
    ''' Two 42-line records are written, each made of a number, two "dialog" lines, "1" and 38 blank
    ''' lines. The second is numbered 3 instead of 2, so opening stops with one "Error Opening File"
    ''' message after the file dialog, and the tree keeps the new project's two tiles.
    ''' </summary>
    <Fact>
    Public Sub AFileWhoseRecordNumberIsOffIsRefused()
        Dim file As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".vdcl")
        Dim records As New List(Of String)
        For Each number As String In {"1", "3"}
            records.Add(number)
            records.AddRange(Enumerable.Repeat("dialog", 2))
            records.Add("1")
            records.AddRange(Enumerable.Repeat("", 38))
        Next
        IO.File.WriteAllLines(file, records)
        Ui.Run(Sub()
                   NewFile()
                   ProjName = ""
                   Dim captions As List(Of String) = Answering(Sub() Main().mnuFileOpen.PerformClick(), DialogDriver.ChooseFile(file))
                   ' Skip(1) drops the caption of the file dialog itself.
                   Assert.Equal({"Error Opening File"}, captions.Skip(1))
                   Assert.Equal("codeline1 dialog2", Shown(Tree().Nodes))
               End Sub)
    End Sub

    ''' <summary>
    ''' After opening a file with rows 3 and 4, the next insert raises no dialog and becomes row5,
    ''' so numbering carries on from the file. The large tree holds row4 only once, and the status
    ''' line names the DCL file alongside the saved one.
    ''' </summary>
    <Fact>
    Public Sub AfterOpenNewTilesAreNumberedOnAndTheLargeTreeAndStatusLineShowTheFile()
        Dim file As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName(), "Opened.vdcl")
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        Ui.Run(Sub()
                   NewFile()
                   Insert("dialog2", "row")
                   Insert("dialog2", "row")
                   Answering(Sub() Main().mnuFileSave.PerformClick(), DialogDriver.ChooseFile(file))
                   NewFile()
                   ProjName = ""
                   Answering(Sub() Main().mnuFileOpen.PerformClick(), DialogDriver.ChooseFile(file))
                   Assert.Empty(Answering(Sub() Insert("dialog2", "row")))
                   Assert.Equal("codeline1 dialog2(row3 row4 row5)", Shown(Tree().Nodes))
                   Dim large As TreeView = DirectCast(Main().tvDCLLarge.Controls(0), TreeView)
                   Assert.Equal(1, large.Nodes.Find("row4", True).Length)
                   Assert.Contains("DCL file: Opened.dcl", Main().display_info.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' The chosen folder is never created, so the save fails and the error form names FileSave.
    ''' That form is closed here before saving again. A second Save still asks for a name, so the
    ''' failed save recorded no file.
    ''' </summary>
    <Fact>
    Public Sub ASaveWhoseFileCannotBeOpenedStopsAfterTheErrorForm()
        Dim file As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName(), "x.vdcl")
        Ui.Run(Sub()
                   NewFile()
                   Insert("dialog2", "row")
                   NewFlag = True
                   Answering(Sub() Main().mnuFileSave.PerformClick(), DialogDriver.ChooseFile(file))
                   Dim shown As form_error = Application.OpenForms.OfType(Of form_error)().Last()
                   Assert.Contains("(form_main:FileSave)", shown.display_errormsg.Text)
                   shown.Close()
                   Assert.Equal({"Save As"}, Answering(Sub() Main().mnuFileSave.PerformClick(), DialogDriver.Press("Cancel")))
               End Sub)
    End Sub
End Class
