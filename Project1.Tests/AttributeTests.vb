''' <summary>The Attributes tab: the grid, its in-place editors and the large tree.</summary>
Public Class AttributeTests

    ''' <summary>Clicks the value cell of row, as the user does.</summary>
    Private Shared Sub Enter(ByVal row As Integer)
        ' The click point is worked out in pixels from twips. It sits just right of column 0, so
        ' it lands in the value column. It also sits 3 pixels below the row's top edge, on the
        ' assumption that every row has the grid's current cell height and the grid is not
        ' scrolled.
        Dim grid As AxMSFlexGridLib.AxMSFlexGrid = Main().fgData
        Dim x As Integer = CInt(Compatibility.VB6.Support.TwipsToPixelsX(grid.get_ColWidth(0))) + 5
        ' Example: a CellHeight of 240 twips is 16 pixels at 96 DPI, so row 24 gives y = 16 * 24 +
        ' 3 = 387.
        Dim y As Integer = CInt(Compatibility.VB6.Support.TwipsToPixelsY(grid.CellHeight)) * row + 3
        ' OnMouseDown is protected on Control, so it is reached by reflection. It raises the
        ' grid's MouseDown event with a single left-button press at (x, y), the same path a real
        ' click takes, without moving the mouse.
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(grid, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    ''' <summary>
    ''' A click on a new row first stores what the open editor holds for the previous row, so each
    ''' value is checked only after the next Enter. The stored fields asserted below show that row
    ''' 24 is label, 36 is width, 1 is the name and 23 is key.
    ''' </summary>
    <Fact>
    Public Sub EditedCellsAreStoredWithTheQuotingRuleOfTheirRow()
        Ui.Run(Sub()
                   NewFile()
                   Insert("dialog2", "button")
                   ShowAttributes("button3")
                   Dim main As form_main = Tiles.Main()
                   Enter(24)
                   Assert.True(main.textInput.Visible)
                   main.textInput.Text = "OK"
                   Enter(35)
                   ' PressEnter on row 35 leaves it unedited and moves the grid on to row 36,
                   ' whose editor then takes "12" in quotes.
                   PressEnter(main.textInput)
                   Assert.Equal(36, main.fgData.Row)
                   main.textInput.Text = """12"""
                   Enter(1)
                   Assert.Equal("button3", main.textInput.Text)
                   main.textInput.Text = "ok_button"
                   Enter(23)
                   main.textInput.Text = "my""key"
                   Enter(2)
                   ' The label is wrapped in quotes and the width loses its quotes. The key keeps
                   ' its inner quote and is not wrapped.
                   Assert.Equal("""OK""", DCLObjectArray(DCLObjectCurrent).label)
                   Assert.Equal("12", DCLObjectArray(DCLObjectCurrent).width)
                   Assert.Equal("ok_button", DCLObjectArray(DCLObjectCurrent).Name)
                   Assert.Equal("my""key", DCLObjectArray(DCLObjectCurrent).key)
                   ' Leaving the tab and showing the tile again reloads the grid from the stored
                   ' tile, so the label editor now shows the stored, quoted text.
                   main.tab_right.SelectedIndex = 0
                   ShowAttributes("button3")
                   Assert.Equal("12", DCLObjectArray(DCLObjectCurrent).width)
                   Enter(24)
                   Assert.Equal("""OK""", main.textInput.Text)
                   Enter(36)
                   ' A quote inside the width is dropped as well, so 1"2 is stored as 12.
                   main.textInput.Text = "1""2"
                   Enter(1)
                   Assert.Equal("12", DCLObjectArray(DCLObjectCurrent).width)
               End Sub)
    End Sub

    ''' <summary>
    ''' Row 3 (alignment) offers a six-item list with a blank first entry, and index 3 picks
    ''' "centered". Row 10 holds 14 choices, and the Override menu item swaps that list for free
    ''' text so a value outside it, here 5, can be stored as color. Row 13 (fixed_height) offers
    ''' blank, true and false.
    ''' </summary>
    <Fact>
    Public Sub PickListsOfferTheirValuesAndOverrideOpensFreeText()
        Ui.Run(Sub()
                   NewFile()
                   Insert("dialog2", "image")
                   ShowAttributes("image3")
                   Dim main As form_main = Tiles.Main()
                   Enter(3)
                   Assert.True(main.textDropDown.Visible)
                   Assert.Equal({"", "left", "right", "centered", "top", "bottom"}, main.textDropDown.Items.Cast(Of String)().ToArray())
                   main.textDropDown.SelectedIndex = 3
                   Enter(10)
                   Assert.Equal(14, main.textDropDown.Items.Count)
                   ' Without Override the row would only take values from its drop-down.
                   main.cmnuFGDataOverride.PerformClick()
                   Assert.True(main.textInput.Visible)
                   main.textInput.Text = "5"
                   Enter(13)
                   Assert.Equal({"", "true", "false"}, main.textDropDown.Items.Cast(Of String)().ToArray())
                   main.textDropDown.SelectedIndex = 1
                   ' Clicking row 2 only serves to commit the fixed_height choice.
                   Enter(2)
                   Assert.Equal("centered", DCLObjectArray(DCLObjectCurrent).alignment)
                   Assert.Equal("5", DCLObjectArray(DCLObjectCurrent).color)
                   Assert.Equal("true", DCLObjectArray(DCLObjectCurrent).fixed_height)
               End Sub)
    End Sub

    ''' <summary>
    ''' Rows 33 and 34 sit next to each other, and committing one must not write into the other. The
    ''' free-text tabs value is stored quoted, while the drop-down tab_truncate value (index 1,
    ''' "true") is stored bare.
    ''' </summary>
    <Fact>
    Public Sub TheTabsRowAndTheTabTruncateRowKeepTheirOwnValues()
        Ui.Run(Sub()
                   NewFile()
                   Insert("dialog2", "list_box")
                   ShowAttributes("list_box3")
                   Dim main As form_main = Tiles.Main()
                   Enter(33)
                   main.textInput.Text = "8 16"
                   Enter(34)
                   Assert.True(main.textDropDown.Visible)
                   main.textDropDown.SelectedIndex = 1
                   Enter(2)
                   Assert.Equal("""8 16""", DCLObjectArray(DCLObjectCurrent).tabs)
                   Assert.Equal("true", DCLObjectArray(DCLObjectCurrent).tab_truncate)
               End Sub)
    End Sub

    ''' <summary>
    ''' Row 25 does not apply to a button, so no editor opens and the NA cover shows instead. The
    ''' tip then begins with the not-applicable notice, followed by the row's own tip.
    ''' </summary>
    <Fact>
    Public Sub ARowTheTileDoesNotTakeIsCoveredWithTheTip()
        Ui.Run(Sub()
                   NewFile()
                   Insert("dialog2", "button")
                   ShowAttributes("button3")
                   Dim main As form_main = Tiles.Main()
                   Enter(25)
                   Assert.True(main.displayNA.Visible)
                   Assert.False(main.textInput.Visible OrElse main.textDropDown.Visible)
                   Assert.StartsWith("NOT APPLICABLE to this tile" & vbNewLine & "Direction of a slider", main.displayTip.Text)
                   ' Enter on the grid itself, with no editor open, still advances one row.
                   PressEnter(main.fgData)
                   Assert.Equal(26, main.fgData.Row)
                   ' An applicable row hides the cover again and shows its example tip on the Info
                   ' background.
                   Enter(19)
                   Assert.False(main.displayNA.Visible)
                   Assert.StartsWith("example: true", main.displayTip.Text)
                   Assert.Equal(Drawing.SystemColors.Info, main.displayTip.BackColor)
               End Sub)
    End Sub

    ''' <summary>
    ''' The codeline tile is edited in its own one-line box, not in the grid. Pressing Enter raises
    ''' a single dialog captioned "No Returns Allowed", yet the text typed so far is still stored in
    ''' tile 1, the codeline. Selecting the dialog tile hides the box.
    ''' </summary>
    <Fact>
    Public Sub ACodelineIsEditedAsOneLine()
        Ui.Run(Sub()
                   NewFile()
                   ShowAttributes("codeline1")
                   Dim main As form_main = Tiles.Main()
                   Assert.True(main.tb_codeline.Visible)
                   main.tb_codeline.Text = "mydialog"
                   Assert.Equal({"No Returns Allowed"}, Answering(Sub() PressEnter(main.tb_codeline)))
                   Assert.Equal("mydialog", DCLObjectArray(1).value)
                   ShowAttributes("dialog2")
                   Assert.False(main.tb_codeline.Visible)
               End Sub)
    End Sub

    ''' <summary>
    ''' Shown writes nodes as names with their children in parentheses, and splitting off the first
    ''' word drops the top-level node that comes before dialog2. Only the two attributes set on
    ''' button4 appear as its children, each keyed by tile name plus attribute name. A tile node
    ''' reads as its name, two spaces, then its type in parentheses.
    ''' </summary>
    <Fact>
    Public Sub TheLargeTreeShowsEveryTileWithItsAttributes()
        Ui.Run(Sub()
                   NewFile()
                   Insert("dialog2", "row")
                   Insert("row3", "button")
                   DCLObjectArray(4).label = """OK"""
                   DCLObjectArray(4).is_default = "true"
                   ShowAttributes("row3")
                   Main().tab_right.SelectedIndex = 0
                   Dim large As TreeView = DirectCast(Main().tvDCLLarge.Controls(0), TreeView)
                   Assert.Equal("dialog2(row3(button4(button4is_default button4label)))", Shown(large.Nodes).Split({" "c}, 2)(1))
                   Assert.Equal("label = ""OK""", large.Nodes.Find("button4label", True).Single().Text)
                   Assert.Equal("button4  (button)", large.Nodes.Find("button4", True).Single().Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' Row 37 is the spare row below width, the 36th and last attribute. Enter from the width row
    ''' commits 20 and moves to row 37, but no editor, NA cover or tip appears there. Clicking a
    ''' real row afterwards opens its editor again, and both earlier values were kept.
    ''' </summary>
    <Fact>
    Public Sub TheSpareRowUnderTheLastAttributeOpensNoEditorAndShowsNoTip()
        Ui.Run(Sub()
                   NewFile()
                   Insert("dialog2", "button")
                   ShowAttributes("button3")
                   Dim main As form_main = Tiles.Main()
                   Enter(3)
                   ' Index 1 of the alignment list is "left", as the stored value below confirms.
                   main.textDropDown.SelectedIndex = 1
                   Enter(36)
                   main.textInput.Text = "20"
                   PressEnter(main.textInput)
                   Assert.Equal(37, main.fgData.Row)
                   Assert.False(main.textInput.Visible OrElse main.textDropDown.Visible OrElse main.displayNA.Visible)
                   Assert.Equal("", main.displayTip.Text)
                   Enter(24)
                   Assert.True(main.textInput.Visible)
                   Assert.Equal("left", DCLObjectArray(DCLObjectCurrent).alignment)
                   Assert.Equal("20", DCLObjectArray(DCLObjectCurrent).width)
               End Sub)
    End Sub
End Class
