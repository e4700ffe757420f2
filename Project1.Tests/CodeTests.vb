Imports System.Drawing.Printing

''' <summary>The DCL and LISP code panes: build, generate, bracket checks, commands, files and print.</summary>
Public Class CodeTests

    ''' <summary>
    ''' Each level of nesting adds one tab, and a tile with children opens with " : type { ". Each
    ''' set value gets its own attribute line ending in " ;". Closing braces start at column 0
    ''' whatever the depth, the predefined ok_cancel tile is written as one line, and the codeline
    ''' value comes first exactly as typed.
    ''' </summary>
    <Fact>
    Public Sub BuildDclNestsByDepthWritesPredefinedTilesOnOneLineAndCodelinesAsTheyAre()
        Ui.Run(Sub()
                   NewFile()
                   DCLObjectArray(1).value = "mydlg"
                   DCLObjectArray(2).label = """Title"""
                   Insert("dialog2", "row")
                   Insert("row3", "button")
                   DCLObjectArray(4).key = """go"""
                   Insert("dialog2", "ok_cancel")
                   ' Clearing the pane first avoids the "Overwrite Code?" prompt that non-empty
                   ' code raises, as the next test shows.
                   Main().rtb_code.Text = ""
                   Main().mnuBuildDcl.PerformClick()
                   Assert.Equal(String.Join(vbCrLf, {
                       "mydlg",
                       vbTab & " : dialog { ",
                       vbTab & vbTab & "label = ""Title"" ;",
                       vbTab & vbTab & " : row { ",
                       vbTab & vbTab & vbTab & " : button { ",
                       vbTab & vbTab & vbTab & vbTab & "key = ""go"" ;",
                       "}",
                       "}",
                       vbTab & "ok_cancel ; ",
                       "}"}), Main().rtb_code.Text)
                   ' Only the first line of the status text is checked; it must end with the note
                   ' that the displayed DCL matches the tiles.
                   Assert.EndsWith("The displayed DCL code is current.", Main().display_info.Text.Split({vbNewLine}, StringSplitOptions.None)(0))
               End Sub)
    End Sub

    ''' <summary>
    ''' Both build commands ask before replacing non-empty code. No leaves the user's DCL text
    ''' untouched, while Yes lets LISP generation replace the pane.
    ''' </summary>
    <Fact>
    Public Sub BuildingOverCodeAsksFirstAndNoKeepsTheCode()
        Ui.Run(Sub()
                   NewFile()
                   Main().rtb_code.Text = "my own code"
                   Assert.Equal({"Overwrite Code?"}, Answering(Sub() Main().mnuBuildDcl.PerformClick(), DialogDriver.Press("No")))
                   Assert.Equal("my own code", Main().rtb_code.Text)
                   Main().rtb_lispcode.Text = "(my own code)"
                   Assert.Equal({"Overwrite Code?"}, Answering(Sub() Main().mnuLispGenerate.PerformClick(), DialogDriver.Press("Yes")))
                   Assert.StartsWith("(defun c:", Main().rtb_lispcode.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub GenerateLispWritesTheSevenLineStarter()
        Ui.Run(Sub()
                   NewFile()
                   ' DialogName feeds the c: command name and the new_dialog argument, while the
                   ' DCL file name feeds load_dialog, so the two can be told apart in the output.
                   DialogName = "mydlg"
                   DCLFileInfo.FileNameStr = "mydlg.dcl"
                   ' Emptying the pane skips the overwrite prompt.
                   Main().rtb_lispcode.Text = ""
                   Main().mnuLispGenerate.PerformClick()
                   Assert.Equal(String.Join(vbCrLf, {
                       "(defun c:mydlg()",
                       "(setq dcl_id (load_dialog ""mydlg.dcl""))",
                       "(if (not (new_dialog ""mydlg"" dcl_id))",
                       "(exit))",
                       "(start_dialog)",
                       "(unload_dialog dcl_id)",
                       "(princ))"}), Main().rtb_lispcode.Text)
                   ' The generated starter is balanced, so the count reads "( = )".
                   Assert.Equal("( = )", Main().display_paraninfo.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' Setting Text is enough to refresh the count; no key needs to be typed. "((a (b)" has three
    ''' openers and one closer, so it shows "( +2" and the mismatch warning. "(a))) b" has one
    ''' opener and three closers, so it shows ") +2", and ParanState holds opens minus closes, which
    ''' is -2.
    ''' </summary>
    <Fact>
    Public Sub TheParenthesisCountShowsBalanceAsTheUserTypes()
        Ui.Run(Sub()
                   Dim main As form_main = Tiles.Main()
                   main.rtb_lispcode.Text = "(a (b) c)"
                   Assert.Equal("( = )", main.display_paraninfo.Text)
                   Assert.DoesNotContain("mismatched", main.display_info.Text)
                   main.rtb_lispcode.Text = "((a (b)"
                   Assert.Equal("( +2", main.display_paraninfo.Text)
                   Assert.Contains(">>Your LISP code has mismatched parenthesis.<<", main.display_info.Text)
                   main.rtb_lispcode.Text = "(a))) b"
                   Assert.Equal(") +2", main.display_paraninfo.Text)
                   Assert.Equal(-2, ParanStateClass.ParanState)
               End Sub)
    End Sub

    ''' <summary>
    ''' ParanthesisCheck takes pairs numbered from 0 in the order their openers appear. It colors
    ''' the opener red, puts the caret on the closer and returns 0, and past the last pair it
    ''' returns -1. In "(a (b) (c))" pair 0 runs from 0 to 10, pair 1 from 3 to 5 and pair 2 from 7
    ''' to 9. The last argument picks parentheses (1) or braces (2).
    ''' </summary>
    <Fact>
    Public Sub TheBracketCheckStepsThroughThePairsAndAnswersMinusOnePastTheLast()
        Ui.Run(Sub()
                   Dim box As RichTextBox = Tiles.Main().rtb_lispcode
                   box.Text = "(a (b) (c))"
                   Assert.Equal(0, ParanthesisCheck(box, 0, False, 1))
                   Assert.Equal(10, box.SelectionStart)
                   box.Select(0, 1)
                   Assert.Equal(Drawing.Color.Red, box.SelectionColor)
                   Assert.Equal(0, ParanthesisCheck(box, 1, False, 1))
                   Assert.Equal(5, box.SelectionStart)
                   Assert.Equal(0, ParanthesisCheck(box, 2, False, 1))
                   Assert.Equal(9, box.SelectionStart)
                   Assert.Equal(-1, ParanthesisCheck(box, 3, False, 1))
                   Dim dcl As RichTextBox = Tiles.Main().rtb_code
                   dcl.Text = "a : dialog { b : row { } }"
                   ' In the DCL text the second brace pair opens at 21 and closes at 23.
                   Assert.Equal(0, ParanthesisCheck(dcl, 1, False, 2))
                   Assert.Equal(23, dcl.SelectionStart)
               End Sub)
    End Sub

    ''' <summary>
    ''' In "x { y { } z { } }" the pairs run 2 to 16, 6 to 8 and 12 to 14. Start marks pair 0, and
    ''' Next and Back each step one pair, returning the previous opener to black. The toolbar button
    ''' works like the menu item, and Clear removes the red.
    ''' </summary>
    <Fact>
    Public Sub StartNextBackAndClearMarkAndUnmarkThePairs()
        Ui.Run(Sub()
                   Dim main As form_main = Tiles.Main()
                   main.rtb_code.Text = "x { y { } z { } }"
                   main.mnuBuildBraceChkStart.PerformClick()
                   Assert.Equal(16, main.rtb_code.SelectionStart)
                   main.mnuBuildBraceChkNext.PerformClick()
                   Assert.Equal(8, main.rtb_code.SelectionStart)
                   main.rtb_code.Select(2, 1)
                   Assert.Equal(Drawing.Color.Black, main.rtb_code.SelectionColor)
                   ClickToolbar(main.tb_dclcode, "bracenext")
                   Assert.Equal(14, main.rtb_code.SelectionStart)
                   main.mnuBuildBraceChkBack.PerformClick()
                   Assert.Equal(8, main.rtb_code.SelectionStart)
                   main.rtb_code.Select(6, 1)
                   Assert.Equal(Drawing.Color.Red, main.rtb_code.SelectionColor)
                   main.mnuBuildBraceChkClear.PerformClick()
                   main.rtb_code.Select(8, 1)
                   Assert.Equal(Drawing.Color.Black, main.rtb_code.SelectionColor)
               End Sub)
    End Sub

    ''' <summary>
    ''' The caret is placed before the last ")", at 14, so the command name is inserted there and
    ''' nothing is replaced. The DCL command list pastes the same way from its toolbar button.
    ''' </summary>
    <Fact>
    Public Sub TheChosenCommandIsInsertedAtTheCaret()
        Ui.Run(Sub()
                   Dim main As form_main = Tiles.Main()
                   main.rtb_lispcode.Text = "(defun c:x () )"
                   main.rtb_lispcode.Select(14, 0)
                   main.cmb_commands.SelectedIndex = main.cmb_commands.Items.IndexOf("start_dialog")
                   main.mnuLispInsertCmd.PerformClick()
                   Assert.Equal("(defun c:x () start_dialog)", main.rtb_lispcode.Text)
                   main.rtb_code.Text = ""
                   main.cmb_dclcommands.SelectedIndex = main.cmb_dclcommands.Items.IndexOf("ok_cancel")
                   ClickToolbar(main.tb_dclcode, "pastecommand")
                   Assert.Equal("ok_cancel", main.rtb_code.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' Save As writes the pane as plain text and names the file on the status line. A later Save
    ''' writes to the same path with no dialog, as the empty caption list shows, and TrimEnd allows
    ''' for a trailing line break in the file. Opening a DCL file loads its text unchanged and
    ''' records its full path.
    ''' </summary>
    <Fact>
    Public Sub LispAndDclFilesSaveAsPlainTextAndOpenAgain()
        ' Each test works in its own random temp folder, so files from earlier runs do not clash.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Ui.Run(Sub()
                   Dim main As form_main = Tiles.Main()
                   Dim lisp As String = Path.Combine(folder, "start.lsp")
                   main.rtb_lispcode.Text = "(princ)"
                   Answering(Sub() main.mnuLispSaveAsLisp.PerformClick(), DialogDriver.ChooseFile(lisp))
                   Assert.Equal("(princ)", File.ReadAllText(lisp).TrimEnd())
                   Assert.Contains("LISP file: start.lsp", main.display_info.Text)
                   main.rtb_lispcode.Text = "(princ 1)"
                   Assert.Empty(Answering(Sub() main.mnuLispSaveLisp.PerformClick()))
                   Assert.Equal("(princ 1)", File.ReadAllText(lisp).TrimEnd())
                   main.rtb_lispcode.Text = ""
                   Answering(Sub() main.mnuLispOpenLisp.PerformClick(), DialogDriver.ChooseFile(lisp))
                   Assert.Equal("(princ 1)", main.rtb_lispcode.Text.TrimEnd())

                   Dim dcl As String = Path.Combine(folder, "form.dcl")
                   File.WriteAllText(dcl, "form : dialog { ok_only; }")
                   Answering(Sub() main.mnuBuildOpenDCL.PerformClick(), DialogDriver.ChooseFile(dcl))
                   Assert.Equal("form : dialog { ok_only; }", main.rtb_code.Text)
                   Assert.Contains("DCL file: form.dcl", main.display_info.Text)
                   Assert.Equal(dcl, DCLFileInfo.FileAndPathStr)
               End Sub)
    End Sub

    ''' <summary>
    ''' Cancel in the print dialog sends nothing and leaves no print message. OK ends the status
    ''' text with the sent note.
    ''' </summary>
    <Fact>
    Public Sub PrintFromTheMenuShowsThePrintDialogAndReportsTheJob()
        Ui.Run(Sub()
                   Dim main As form_main = Tiles.Main()
                   main.rtb_lispcode.Text = "(princ)"
                   Answering(Sub() main.mnuLispPrint.PerformClick(), DialogDriver.Press("Cancel"))
                   Assert.DoesNotContain("print job", main.display_info.Text)
                   Answering(Sub() main.mnuLispPrint.PerformClick(), DialogDriver.Press("OK"))
                   Assert.EndsWith("Your print job has been sent.", main.display_info.Text)
               End Sub)
    End Sub

    ''' <summary>Sends the pages nowhere, counting them.</summary>
    Private Class CountingController
        Inherits PrintController
        ''' <summary>
        ''' Incremented once for each page started, so it ends as the page count of the job.
        ''' </summary>
        Public Pages As Integer
        ''' <summary>
        ''' Every page draws onto this one bitmap, so nothing goes to a printer.
        ''' </summary>
        Private ReadOnly page As New Drawing.Bitmap(850, 1100)
        Private canvas As Drawing.Graphics

        Public Overrides Function OnStartPage(ByVal document As PrintDocument, ByVal e As PrintPageEventArgs) As Drawing.Graphics
            Pages += 1
            ' A new Graphics is made for each page and disposed in OnEndPage, so each page gets
            ' its own canvas over the shared bitmap.
            canvas = Drawing.Graphics.FromImage(page)
            Return canvas
        End Function

        Public Overrides Sub OnEndPage(ByVal document As PrintDocument, ByVal e As PrintPageEventArgs)
            canvas.Dispose()
        End Sub

        Public Overrides Sub OnEndPrint(ByVal document As PrintDocument, ByVal e As PrintEventArgs)
            ' The bitmap is disposed when the job ends, so a controller serves a single print job.
            page.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' 150 short lines are printed through cls_printing with the counting controller. Each page's
    ''' line count is worked out from the private StartPrintLine field.
    ''' </summary>
    <Fact>
    Public Sub PrintingSpreadsTheLinesOverAsManyPagesAsTheyNeed()
        Ui.Run(Sub()
                   Using source As New RichTextBox
                   source.Text = String.Join(vbLf, Enumerable.Range(1, 150).Select(Function(n) "line " & n))
                   Dim printer As New cls_printing
                   printer.SourceRichTextBox = source
                   Dim controller As New CountingController
                   printer.PrintDocumentObj = New PrintDocument With {.PrintController = controller}
                   Dim perPage As New List(Of Integer)
                   Dim started As Integer = 1
                   AddHandler printer.PrintDocumentObj.PrintPage,
                       Sub(sender As Object, e As PrintPageEventArgs)
                           Dim nextLine As Integer = CInt(GetType(cls_printing).GetField("StartPrintLine", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(printer))
                           ' Example: if page 1 ends with StartPrintLine at 61, that page is
                           ' counted as 61 - 1 = 60 lines and started becomes 61.
                           perPage.Add(If(e.HasMorePages, nextLine, 151) - started)
                           started = nextLine
                           Dim lineStep As Integer = CInt(Math.Round(source.Font.GetHeight(e.Graphics)))
                           ' A full page must hold as many lines as its margin allows: with count
                           ' n and line step s, (n - 1) * s ≤ height < n * s. For s = 20 and a
                           ' 1000-pixel margin, only n = 51 fits that range. The last page holds
                           ' whatever is left and is not checked.
                           If e.HasMorePages Then Assert.InRange(e.MarginBounds.Height, (perPage.Last() - 1) * lineStep, perPage.Last() * lineStep - 1)
                       End Sub
                   printer.PrintDocumentObj.Print()
                   ' The handler must run once per page, the job must span more than one page, and
                   ' the page counts must add up to all 150 lines.
                   Assert.Equal(perPage.Count, controller.Pages)
                   Assert.True(controller.Pages > 1)
                   Assert.Equal(150, perPage.Sum())
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' Back from pair 0 has nowhere to go, so the caret stays on the closer at 10 and the opener at
    ''' 2 stays red.
    ''' </summary>
    <Fact>
    Public Sub BackFromTheFirstPairKeepsTheFirstPairMarked()
        Ui.Run(Sub()
                   Dim main As form_main = Tiles.Main()
                   main.rtb_code.Text = "x { y { } }"
                   main.mnuBuildBraceChkStart.PerformClick()
                   ClickToolbar(main.tb_dclcode, "braceback")
                   Assert.Equal(10, main.rtb_code.SelectionStart)
                   main.rtb_code.Select(2, 1)
                   Assert.Equal(Drawing.Color.Red, main.rtb_code.SelectionColor)
               End Sub)
    End Sub

    ''' <summary>
    ''' Save As for DCL writes the pane text and names the new file on the status line.
    ''' </summary>
    <Fact>
    Public Sub SaveDclAsNamesTheNewFileOnTheStatusLine()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Ui.Run(Sub()
                   Dim main As form_main = Tiles.Main()
                   main.rtb_code.Text = "copy : dialog { ok_only; }"
                   Answering(Sub() main.mnuBuildSaveAsDCL.PerformClick(), DialogDriver.ChooseFile(Path.Combine(folder, "copy.dcl")))
                   Assert.Equal(main.rtb_code.Text, File.ReadAllText(Path.Combine(folder, "copy.dcl")).TrimEnd())
                   Assert.Contains("DCL file: copy.dcl", main.display_info.Text)
               End Sub)
    End Sub
End Class
