''' <summary>
''' Drives the tile editor through its menus and toolbars with the Tiles helpers, then compares two
''' views of the result: Layout reads the global DCLObjectArray in array order as key:depth:parent,
''' and Shown reads the tree control. Each test starts from NewFile, where codeline1 and dialog2 sit
''' at depth 1 with parent **none**, and key numbers keep counting up as tiles are added. Pick sets
''' the tree's selected node, and commands act on that node or report a missing selection through a
''' dialog whose caption Answering captures.
''' </summary>
Public Class TileTests

    <Fact>
    Public Sub NewHoldsACodelineAndADialogAndShowsTheDialog()
        Ui.Run(Sub()
                   Dim captions As List(Of String) = Nothing
                   NewFlag = True
                   ' NewFlag is set first, and the single dialog that appears is answered with
                   ' Cancel.
                   captions = Answering(Sub() Main().mnuFileNew.PerformClick(), DialogDriver.Press("Cancel"))
                   Assert.Single(captions)
                   Assert.Equal("codeline1:1:**none** dialog2:1:**none**", Layout())
                   Assert.Equal("codeline1 dialog2", Shown(Tree().Nodes))
                   ShowAttributes("dialog2")
                   ' Row 1, column 1 of the attributes grid holds the new dialog's first value.
                   Main().fgData.Col = 1
                   Main().fgData.Row = 1
                   Assert.Equal("newdialog", Main().fgData.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub EachInsertMenuItemAddsItsTypeAsLastChildAndOnlyContainersTakeChildren()
        Ui.Run(Sub()
                   NewFile()
                   Dim types As List(Of String) = Main().mnuInsert.MenuItems.Cast(Of MenuItem)().Select(Function(m) m.Text.Replace("&", "")).ToList()
                   ' The 32 insert items plus the two tiles of a new file give the 34 counted
                   ' below.
                   Assert.Equal(32, types.Count)
                   For Each type As String In types
                       Insert("dialog2", type)
                   Next
                   Assert.Equal(34, DCLObjectQty)
                   ' Each child of dialog2 is mapped back to its array entry by KeyName, which
                   ' shows the children appear in menu order, each added as the last child.
                   Assert.Equal(types, Tree().Nodes.Find("dialog2", False).Single().Nodes.Cast(Of TreeNode)().Select(Function(n) DCLObjectArray(Array.FindIndex(DCLObjectArray, Function(o) o.KeyName = n.Name)).ComponentType).ToList())
                   Dim takesChildren As New List(Of String)
                   For Each key As String In Tree().Nodes.Find("dialog2", False).Single().Nodes.Cast(Of TreeNode)().Select(Function(n) n.Name).ToList()
                       Dim before As Short = DCLObjectQty
                       ' Inserting a text under each child tests whether it accepts children: the
                       ' count grows for containers, while any other tile shows "No Children
                       ' Allowed" and adds nothing.
                       Dim captions As List(Of String) = Answering(Sub() Insert(key, "text"))
                       If DCLObjectQty > before Then
                           takesChildren.Add(key)
                           Assert.Empty(captions)
                       Else
                           Assert.Equal({"No Children Allowed"}, captions)
                       End If
                   Next
                   ' Trimming the trailing digits from a key gives its type, for example
                   ' "boxed_row12" gives "boxed_row"; the ordinal sort keeps the expected order
                   ' fixed.
                   Assert.Equal({"boxed_column", "boxed_radio_column", "boxed_radio_row", "boxed_row", "column", "concatenation", "dialog", "paragraph", "radio_column", "radio_row", "row", "text_part"},
                                takesChildren.Select(Function(k) k.TrimEnd("0123456789".ToCharArray())).OrderBy(Function(t) t, StringComparer.Ordinal).ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub TheTileToolbarInsertsUnderTheSelectionAndItsDialogButtonAddsADialog()
        Ui.Run(Sub()
                   NewFile()
                   Pick("dialog2")
                   ClickToolbar(Main().ToolBar, "row")
                   Pick("row3")
                   ClickToolbar(Main().ToolBar, "button")
                   ClickToolbar(Main().ToolBar, "dialog")
                   ' The dialog button adds dialog5 at the end of the array, at depth 1 with no
                   ' parent, although row3 was picked before it.
                   Assert.Equal("codeline1:1:**none** dialog2:1:**none** row3:2:dialog2 button4:3:row3 dialog5:1:**none**", Layout())
                   Assert.Equal("codeline1 dialog2(row3(button4)) dialog5", Shown(Tree().Nodes))
                   Pick(Nothing)
                   ' With nothing selected, text is refused and the count stays at 5.
                   Assert.Equal({"Parent Selection Required"}, Answering(Sub() ClickToolbar(Main().ToolBar, "text")))
                   Assert.Equal(5, DCLObjectQty)
               End Sub)
    End Sub

    <Fact>
    Public Sub CopyAndPasteMakeANewTileWithTheAttributesButNotTheKey()
        Ui.Run(Sub()
                   NewFile()
                   Insert("dialog2", "row")
                   Insert("dialog2", "button")
                   ' Index 4 is button4, after codeline1, dialog2 and row3 in creation order.
                   DCLObjectArray(4).label = """OK"""
                   DCLObjectArray(4).key = """accept"""
                   Pick("button4")
                   Main().mnuEditCopyTile.PerformClick()
                   Assert.True(Main().mnuEditPaste.Enabled)
                   Pick("row3")
                   ClickToolbar(Main().tb_DCLTiles, "pasteTile")
                   ' The pasted copy becomes button5, the last child of row3, placed right after
                   ' row3 in the array, so the original button4 moves to index 5.
                   Assert.Equal("codeline1:1:**none** dialog2:1:**none** row3:2:dialog2 button5:3:row3 button4:2:dialog2", Layout())
                   ' Index 4 now holds the copy, which carries the label and key attributes but
                   ' has its own KeyName.
                   Assert.Equal("""OK""", DCLObjectArray(4).label)
                   Assert.Equal("""accept""", DCLObjectArray(4).key)
                   Assert.Equal("button5", DCLObjectArray(4).Name)
                   Pick("button4")
                   ' Pasting onto a button is refused, and the layout stays unchanged.
                   Assert.Equal({"No Children Allowed"}, Answering(Sub() Main().mnuEditPaste.PerformClick()))
                   Assert.Equal("codeline1:1:**none** dialog2:1:**none** row3:2:dialog2 button5:3:row3 button4:2:dialog2", Layout())
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteLiftsTheChildrenToTheDeletedTilesPlace()
        Ui.Run(Sub()
                   NewFile()
                   Insert("dialog2", "column")
                   Insert("column3", "row")
                   Insert("row4", "button")
                   Insert("dialog2", "text")
                   Pick("column3")
                   Main().mnuEditDelete.PerformClick()
                   ' Deleting column3 lifts all of its descendants to depth 2 under dialog2: row4
                   ' and button5 both become children of dialog2, and row4 is left with none.
                   Assert.Equal("codeline1:1:**none** dialog2:1:**none** row4:2:dialog2 button5:2:dialog2 text6:2:dialog2", Layout())
                   Assert.Equal("codeline1 dialog2(row4 button5 text6)", Shown(Tree().Nodes))
                   Pick(Nothing)
                   Assert.Equal({"Tile Selection Required"}, Answering(Sub() Main().mnuEditDelete.PerformClick()))
               End Sub)
    End Sub

    ''' <summary>dialog2 holding text3, row4 (with button5) and toggle6.</summary>
    Private Shared Sub FourTiles()
        NewFile()
        Insert("dialog2", "text")
        Insert("dialog2", "row")
        Insert("row4", "button")
        Insert("dialog2", "toggle")
    End Sub

    <Fact>
    Public Sub MoveUpAndDownSwapATileAndItsChildrenWithTheirSibling()
        Ui.Run(Sub()
                   FourTiles()
                   Pick("row4")
                   Main().mnuEditMoveUp.PerformClick()
                   ' Moving row4 up swaps it, together with button5, past text3.
                   Assert.Equal("codeline1:1:**none** dialog2:1:**none** row4:2:dialog2 button5:3:row4 text3:2:dialog2 toggle6:2:dialog2", Layout())
                   Pick("row4")
                   ' The first move down restores the original order; the second, by menu, puts
                   ' row4 after toggle6.
                   ClickToolbar(Main().tb_DCLTiles, "moveTileDown")
                   Pick("row4")
                   Main().mnuEditMoveDown.PerformClick()
                   Assert.Equal("codeline1:1:**none** dialog2:1:**none** text3:2:dialog2 toggle6:2:dialog2 row4:2:dialog2 button5:3:row4", Layout())
                   Assert.Equal("codeline1 dialog2(text3 toggle6 row4(button5))", Shown(Tree().Nodes))
                   Pick("row4")
                   ' The last sibling cannot move down and the first cannot move up.
                   Assert.Equal({"Can Not Move"}, Answering(Sub() Main().mnuEditMoveDown.PerformClick()))
                   Pick("text3")
                   Assert.Equal({"Can Not Move"}, Answering(Sub() Main().mnuEditMoveUp.PerformClick()))
               End Sub)
    End Sub

    <Fact>
    Public Sub MoveRightAndLeftChangeTheParentAndKeepTheOrder()
        Ui.Run(Sub()
                   FourTiles()
                   Pick("toggle6")
                   ' Moving right makes toggle6 the last child of its preceding sibling row4, at
                   ' depth 3.
                   Main().mnuEditMoveRight.PerformClick()
                   Assert.Equal("codeline1:1:**none** dialog2:1:**none** text3:2:dialog2 row4:2:dialog2 button5:3:row4 toggle6:3:row4", Layout())
                   Pick("button5")
                   ' button5 has no preceding sibling under row4, so it cannot move right.
                   Assert.Equal({"Can Not Move"}, Answering(Sub() Main().mnuEditMoveRight.PerformClick()))
                   Pick("button5")
                   ClickToolbar(Main().tb_DCLTiles, "moveTileLeft")
                   ' Moving left puts button5 under dialog2 right after row4 and the child row4
                   ' still has.
                   Assert.Equal("codeline1:1:**none** dialog2:1:**none** text3:2:dialog2 row4:2:dialog2 toggle6:3:row4 button5:2:dialog2", Layout())
                   Assert.Equal("codeline1 dialog2(text3 row4(toggle6) button5)", Shown(Tree().Nodes))
                   Pick("text3")
                   ' text3 is already a direct child of dialog2, so moving it left is refused.
                   Assert.Equal({"Can Not Move"}, Answering(Sub() Main().mnuEditMoveLeft.PerformClick()))
               End Sub)
    End Sub

    <Fact>
    Public Sub AMovedOrDeletedTileLeavesNoSelectionSoAgainAsksForATile()
        Ui.Run(Sub()
                   FourTiles()
                   Pick("toggle6")
                   Main().mnuEditMoveUp.PerformClick()
                   ' A move clears the selection, so repeating the command asks for a tile.
                   Assert.Equal({"Tile Selection Required"}, Answering(Sub() Main().mnuEditMoveUp.PerformClick()))
                   Pick("text3")
                   Main().mnuEditDelete.PerformClick()
                   Assert.Equal({"Tile Selection Required"}, Answering(Sub() Main().mnuEditDelete.PerformClick()))
                   ' text3 is gone, and toggle6, moved up earlier, now comes before row4.
                   Assert.Equal("codeline1 dialog2(toggle6 row4(button5))", Shown(Tree().Nodes))
               End Sub)
    End Sub
End Class
