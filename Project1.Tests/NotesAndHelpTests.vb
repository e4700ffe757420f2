Imports System.Drawing

''' <summary>Jot notes, help, the about box, the status line and the error form.</summary>
Public Class NotesAndHelpTests

    ''' <summary>
    ''' Seeds stale notes and a stale file record, then presses the notes toolbar's new-document
    ''' button, so the assertions show that both the text and the remembered path are wiped.
    ''' </summary>
    <Fact>
    Public Sub NewNotesClearTheTextAndTheFileSoTheNextSaveAsksForAName()
        Ui.Run(Sub()
                   Dim main As form_main = Tiles.Main()
                   main.rtb_todo.Text = "old notes"
                   ' JNotesFileInfo is a module-level FileInfoClassType structure, so these fields
                   ' are set directly on the shared record that the status line and the save
                   ' commands read.
                   JNotesFileInfo.FileNameStr = "old.rtf"
                   JNotesFileInfo.FileAndPathStr = "/tmp/old.rtf"
                   ClickToolbar(main.tb_todo, "newdoc")
                   Assert.Equal("", main.rtb_todo.Text)
                   Assert.Equal("", JNotesFileInfo.FileAndPathStr)
                   ' With an empty file name, the notes segment of the status line reads "Jot
                   ' Notes file: " followed by the " | " separator, which is why there are two
                   ' spaces before the bar.
                   Assert.Contains("Jot Notes file:  |", main.display_info.Text)
                   ' The Select maps every caption to "Save As", so the assertion passes exactly
                   ' when the save click opened one dialog; pressing Cancel on it means nothing is
                   ' written.
                   Assert.Equal({"Save As"}, Answering(Sub() main.mnuJNotesSave.PerformClick(), DialogDriver.Press("Cancel")).Select(Function(c) "Save As").ToArray())
               End Sub)
    End Sub

    ''' <summary>
    ''' Each format menu item must change only the style of the selected text; the family and size
    ''' come through from the font in place before the click.
    ''' </summary>
    <Fact>
    Public Sub EachFormatKeepsTheFontFamilyAndSizeAndSetsItsStyle()
        Ui.Run(Sub()
                   Dim main As form_main = Tiles.Main()
                   Dim items As New Dictionary(Of MenuItem, FontStyle) From {
                       {main.mnuEditTextFormatBold, FontStyle.Bold}, {main.mnuEditTextFormatItalic, FontStyle.Italic},
                       {main.mnuEditTextFormatStrike, FontStyle.Strikeout}, {main.mnuEditTextFormatUnderline, FontStyle.Underline},
                       {main.mnuEditTextFormatNormal, FontStyle.Regular}}
                   main.rtb_todo.Text = "some notes"
                   main.rtb_todo.Select(0, 4)
                   ' Starting from bold italic serif 14 means that a format which merely added its
                   ' style would leave the other styles set and fail the style check.
                   main.rtb_todo.SelectionFont = New Font(FontFamily.GenericSerif, 14, FontStyle.Bold Or FontStyle.Italic)
                   ' Each click starts from the previous result, so for example Italic after Bold
                   ' must give Italic alone, and Normal ends the loop on Regular.
                   For Each item As KeyValuePair(Of MenuItem, FontStyle) In items
                       ' The range is reselected before and after every click so that the menu
                       ' acts on, and the checks read, exactly the first four characters, "some".
                       main.rtb_todo.Select(0, 4)
                       item.Key.PerformClick()
                       main.rtb_todo.Select(0, 4)
                       Assert.Equal(item.Value, main.rtb_todo.SelectionFont.Style)
                       Assert.Equal(FontFamily.GenericSerif.Name, main.rtb_todo.SelectionFont.FontFamily.Name)
                       Assert.Equal(14.0F, main.rtb_todo.SelectionFont.Size)
                   Next
                   main.rtb_todo.Select(0, 4)
                   ' The toolbar path is checked once, on top of the Regular text the loop leaves,
                   ' to show it gives the same bold formatting as the menu.
                   ClickToolbar(main.tb_todo, "formatbold")
                   main.rtb_todo.Select(0, 4)
                   Assert.Equal(FontStyle.Bold, main.rtb_todo.SelectionFont.Style)
               End Sub)
    End Sub

    <Fact>
    Public Sub NotesSavedAsRichTextKeepBoldTextWhenOpened()
        ' A random name in the temp folder keeps runs from reading each other's saved notes.
        Dim file As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".rtf")
        Ui.Run(Sub()
                   Dim main As form_main = Tiles.Main()
                   main.mnuJNotesNew.PerformClick()
                   main.rtb_todo.Text = "plain bold"
                   ' Characters 6 to 9 are the word "bold", and only it becomes bold, so the
                   ' reopened file must carry formatting for a range and not just text.
                   main.rtb_todo.Select(6, 4)
                   main.mnuEditTextFormatBold.PerformClick()
                   Answering(Sub() main.mnuJNotesSaveAs.PerformClick(), DialogDriver.ChooseFile(file))
                   Assert.Contains("Jot Notes file: " & Path.GetFileName(file), main.display_info.Text)
                   ' Clearing before opening makes sure the bold text checked below comes from the
                   ' file and not from what was still on screen.
                   main.mnuJNotesNew.PerformClick()
                   Answering(Sub() main.mnuJNotesOpen.PerformClick(), DialogDriver.ChooseFile(file))
                   ' TrimEnd lets the check ignore any trailing line break present after the text
                   ' is loaded back.
                   Assert.Equal("plain bold", main.rtb_todo.Text.TrimEnd())
                   main.rtb_todo.Select(6, 4)
                   Assert.True(main.rtb_todo.SelectionFont.Bold)
                   main.rtb_todo.Select(0, 5)
                   Assert.False(main.rtb_todo.SelectionFont.Bold)
               End Sub)
    End Sub

    <Fact>
    Public Sub HelpTopicsOpensTheShippedHelpFileInTheHelpViewer()
        ' The fake viewer is a shell script that writes the argument it receives into a marker
        ' file, so the test can see which path the help command handed to the viewer.
        Dim viewer As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim opened As String = viewer & ".opened"
        File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "echo ""$1"" > """ & opened & """" & vbLf)
        ' The script needs the execute bit before it can be launched as the help viewer.
        Process.Start("chmod", "+x " & viewer).WaitForExit()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer)
        Try
            Ui.Run(Sub() Tiles.Main().mnuHelpTopics.PerformClick())
            Dim waited As Integer = 0
            ' The viewer may finish after the click returns, so the test polls every 50 ms and
            ' stops after 101 sleeps, about five seconds.
            Do Until File.Exists(opened) OrElse waited > 100
                Threading.Thread.Sleep(50)
                waited += 1
            Loop
            Dim chm As String = File.ReadAllText(opened).Trim()
            ' The viewer must have received the help file in the help folder beside the
            ' executable.
            Assert.Equal(Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "help", "vdcl_help.chm"), chm)
            Assert.True(File.Exists(Path.Combine(Compatibility.VB6.Support.GetPath(), "help", "vdcl_help.chm")))
            ' HelpNamespace is compared with a backslash path, so this checks the stored form
            ' rather than the path handed to the viewer.
            Assert.EndsWith("help\vdcl_help.chm", Tiles.Main().hhp_main.HelpNamespace)
        Finally
            ' Clearing the variable in Finally keeps the fake viewer out of later tests even when
            ' an assertion fails.
            Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub TheQuickHelpPaneShowsTheShippedPageAndAboutShowsAndCloses()
        Ui.Run(Sub()
                   Dim main As form_main = Tiles.Main()
                   ' The first child control of the help pane holds the page as shown; the absence
                   ' of "<" shows the markup is rendered rather than displayed as source.
                   Dim page As String = main.browser_help.Controls(0).Text
                   Assert.StartsWith("Visual DCL quick help", page)
                   Assert.DoesNotContain("<", page)
                   main.mnuHelpAbout.PerformClick()
                   Ui.Pump()
                   Dim about As form_about = form_about.DefInstance
                   Assert.True(about.Visible)
                   Assert.StartsWith("Visual DCL Version", about.displayInfo.Text)
                   about.btnOK.PerformClick()
                   Ui.Pump()
                   ' Pressing OK must dispose the about box, not merely hide it.
                   Assert.True(about.IsDisposed)
               End Sub)
    End Sub

    ''' <summary>
    ''' Drives the status line class straight onto a bare label, so each assertion shows the exact
    ''' text a sequence of setters produces.
    ''' </summary>
    <Fact>
    Public Sub TheStatusLineJoinsTheFilesAndTheCodeState()
        Ui.Run(Sub()
                   Dim status As New cls_info_display
                   Dim shown As New Label
                   status.InitDisplayBox(shown)
                   status.SetStartupInfo()
                   Assert.Equal("Ready to Start a New VisualDCL File.  Select 'New' from the 'VDCL File' pulldown menu. | You have not created a LISP file.", shown.Text)
                   status.SetVDCLFileInfo("a.vdcl")
                   status.SetDCLFileInfo("a.dcl")
                   status.SetDCLCodeInfo(False)
                   ' The notes segment is empty here, which leaves "|  |"; a False DCL code state
                   ' adds the rebuild warning and then a line break.
                   Assert.Equal("VisualDCL file: a.vdcl | DCL file: a.dcl | You have not created a LISP file. |  | >>You may need to 'Build DCL Code' again.<<" & vbNewLine, shown.Text)
                   status.SetLISPFIleInfo("")
                   status.SetJNotesFileInfo("n.rtf")
                   status.SetDCLCodeInfo(True)
                   status.SetPrintCodeInfo(cls_info_display.PrintResults.SuccessPrinting)
                   status.SetLISPCodeInfo(False)
                   ' An empty LISP file name gives the "needs to be saved" message, and a False
                   ' LISP code state puts the parenthesis warning on the second line, followed by
                   ' two spaces.
                   Assert.Equal("VisualDCL file: a.vdcl | DCL file: a.dcl | Your LISP code needs to be saved to a file. | Jot Notes file: n.rtf | The displayed DCL code is current." & vbNewLine & ">>Your LISP code has mismatched parenthesis.<<  ", shown.Text)
                   status.SetLISPCodeInfo(True)
                   status.SetPrintCodeInfo(cls_info_display.PrintResults.ErrorPrinting)
                   ' With the LISP code marked good and a print error set, the text now ends with
                   ' the print error line.
                   Assert.EndsWith(vbNewLine & "There was an error with the print job.", shown.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AnErrorOpensTheErrorFormAndIsLoggedWithItsTime()
        ' The log sits in the folder returned by GetPath; deleting it first means the text read
        ' afterwards comes only from this error.
        Dim log As String = Path.Combine(Compatibility.VB6.Support.GetPath(), "vdcl_err.log")
        File.Delete(log)
        Ui.Run(Sub()
                   ' ErrIntSource appears in parentheses after ErrSource, both in the form and in
                   ' the log.
                   Dim failure As New cls_error With {.ErrNumber = 53, .ErrDescription = "File not found", .ErrSource = "Project1", .ErrIntSource = "form_main:test"}
                   failure.ThrowError()
                   Ui.Pump()
                   ' Last picks the newest error form in case earlier ones are still open.
                   Dim shown As form_error = Application.OpenForms.OfType(Of form_error)().Last()
                   Assert.Contains("Error Number: 53" & vbNewLine & "Error Description: File not found" & vbNewLine & "Error Source: Project1 (form_main:test)", shown.display_errormsg.Text)
                   shown.btnOK.PerformClick()
                   Ui.Pump()
                   Assert.True(shown.IsDisposed)
               End Sub)
        Dim logged As String = File.ReadAllText(log)
        Assert.StartsWith("""An error has occured.", logged)
        Assert.Contains("Error Source: Project1 (form_main:test)""", logged)
        ' Exactly three log lines start with a quote, which fixes how many quoted lines one logged
        ' error writes.
        Assert.Equal(3, logged.Split({vbCrLf, vbLf}, StringSplitOptions.None).Count(Function(l) l.StartsWith("""")))
        ' The second-to-last non-empty line, stripped of its quotes, is taken as the time stamp;
        ' it must parse as a date within five minutes of now.
        Dim stamp As String = logged.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries).Reverse().Skip(1).First().Trim(""""c)
        Assert.InRange(CDate(stamp), Now.AddMinutes(-5), Now.AddMinutes(5))
    End Sub

    <Fact>
    Public Sub ALogThatCannotBeWrittenDoesNotStopTheErrorForm()
        Dim log As String = Path.Combine(Compatibility.VB6.Support.GetPath(), "vdcl_err.log")
        File.Delete(log)
        ' A directory at the log's path makes writing the log fail, yet the error form must still
        ' open and show the message.
        Directory.CreateDirectory(log)
        Try
            Ui.Run(Sub()
                       Dim failure As New cls_error With {.ErrNumber = 5, .ErrDescription = "Bad call"}
                       failure.ThrowError()
                       Ui.Pump()
                       Dim shown As form_error = Application.OpenForms.OfType(Of form_error)().Last()
                       Assert.True(shown.Visible)
                       Assert.Contains("Error Description: Bad call", shown.display_errormsg.Text)
                       shown.Close()
                   End Sub)
        Finally
            ' Removing the directory in Finally lets later tests create the log file again.
            Directory.Delete(log)
        End Try
    End Sub
End Class
