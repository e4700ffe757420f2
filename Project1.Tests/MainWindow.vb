''' <summary>The three places the trial and registration state is kept.</summary>
Friend Module Stores
    ''' <summary>
    ''' The first store sits under the program's own path in a settings folder and the second in the
    ''' user's profile. The third is the registry entry removed below.
    ''' </summary>
    Public ReadOnly Ini1 As String = Path.Combine(Compatibility.VB6.Support.GetPath(), "settings", "vdcl2.ini")
    Public ReadOnly Ini2 As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "2lcdv.ini")

    ''' <summary>Leaves the machine as before the first run: no ini file and no registry entry.</summary>
    Public Sub FirstRun()
        ' The folder is made first so File.Delete has a directory to look in; deleting a file that
        ' does not exist does nothing.
        Directory.CreateDirectory(Path.GetDirectoryName(Ini1))
        File.Delete(Ini1)
        File.Delete(Ini2)
        ' DeleteSetting raises ArgumentException when the entry is not there, which is the usual
        ' state before a first run, so that case is ignored.
        Try
            DeleteSetting("VisualDCL2")
        Catch ex As ArgumentException
        End Try
    End Sub
End Module

''' <summary>
''' Opens the main window the way a user does: the registration screen in its trial, then Try. The
''' window stays open for the tests that follow.
''' </summary>
Friend Module MainWindow
    ''' <summary>
    ''' Kept across tests so later tests reuse the same window.
    ''' </summary>
    Private opened As form_main

    Public Function Open(Optional ByVal fresh As Boolean = False) As form_main
        ' A fresh open closes the current window first. Closing a shown form disposes it, so the
        ' check below then reopens it.
        If fresh AndAlso opened IsNot Nothing Then Ui.Run(Sub() opened.Close())
        If opened Is Nothing OrElse opened.IsDisposed Then
            Ui.Run(Sub()
                       ' Clearing the stores first makes the splash screen start a new trial, so
                       ' Try must be enabled. The driver answers any modal prompt during startup
                       ' with OK. Pump lets the splash finish loading and the main window appear
                       ' before the instance is taken.
                       Stores.FirstRun()
                       Using driver As New DialogDriver()
                           Dim splash As New form_splash()
                           splash.Show()
                           Ui.Pump()
                           Assert.True(splash.btnTry.Enabled, "the trial must be open")
                           splash.btnTry.PerformClick()
                           Ui.Pump()
                       End Using
                       ' DefInstance is the main window that Try opened.
                       opened = form_main.DefInstance
                   End Sub)
        End If
        Return opened
    End Function
End Module

Public Class MainWindowTests
    ''' <summary>
    ''' The toolbar must sit to the right of the left tab, at most 1700 twips away, and grid row 36
    ''' must name width. The two command lists hold one entry per tip and show the matching syntax
    ''' help when a command is chosen.
    ''' </summary>
    <Fact>
    Public Sub TryOpensTheMainWindowWithItsGridTipsAndCommandLists()
        Dim main As form_main = MainWindow.Open(fresh:=True)
        Ui.Run(Sub()
                   Assert.True(main.Visible)
                   Assert.StartsWith("Ready to Start a New VisualDCL File.", main.display_info.Text)
                   Assert.InRange(main.ToolBar.Left - main.tab_left.Right, 0, CInt(Compatibility.VB6.Support.TwipsToPixelsX(1700)))
                   main.fgData.Col = 0
                   main.fgData.Row = 36
                   Assert.Equal("width", main.fgData.Text)
                   Assert.Equal(CommandTips.Length, main.cmb_commands.Items.Count)
                   Assert.Equal("action_tile", main.cmb_commands.Items(0))
                   Assert.Equal(DCLCommandTips.Length, main.cmb_dclcommands.Items.Count)
                   main.cmb_commands.SelectedIndex = 5
                   Assert.Contains("Syntax: (load_dialog dcl_file)", main.tb_q_context_help.Text)
                   main.cmb_dclcommands.SelectedIndex = 2
                   Assert.Contains("Syntax: : button {", main.tb_q_context_help_dcl.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' There are 36 tips, one per attribute, each with tip, example and default text, indexed in
    ''' the same order as AttributesArray. The Paranthesis flag is set for label and not for width,
    ''' matching how the grid quotes those rows.
    ''' </summary>
    <Fact>
    Public Sub AttributeTipsFollowTheOrderOfTheAttributeNames()
        MainWindow.Open()
        Assert.Equal(36, AttributeTipsArray.Length)
        Assert.True(AttributeTipsArray.All(Function(t) t.Tip <> "" AndAlso t.Example <> "" AndAlso t.DefaultStr <> ""))
        Assert.Contains("accept", AttributeTipsArray(Array.IndexOf(AttributesArray, "key")).Example)
        Assert.True(AttributeTipsArray(Array.IndexOf(AttributesArray, "label")).Paranthesis)
        Assert.False(AttributeTipsArray(Array.IndexOf(AttributesArray, "width")).Paranthesis)
        Assert.Contains("tab stop", AttributeTipsArray(Array.IndexOf(AttributesArray, "tab_truncate")).Tip)
    End Sub
End Class
