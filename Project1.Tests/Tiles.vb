Imports System.Reflection

''' <summary>What a user does in the tile editor: clicks a tile, a menu or a toolbar button.</summary>
Friend Module Tiles
    Public Function Main() As form_main
        Return MainWindow.Open()
    End Function

    Public Function Tree() As TreeView
        Return DirectCast(Main().tvTiles.Controls(0), TreeView)
    End Function

    ''' <summary>Clicks the tile keyed key in the tiles tree; Nothing clears the selection.</summary>
    Public Sub Pick(ByVal key As String)
        Tree().SelectedNode = If(key Is Nothing, Nothing, Tree().Nodes.Find(key, True).Single())
    End Sub

    ''' <summary>Clicks the button of toolbar bar whose tag is tag.</summary>
    Public Sub ClickToolbar(ByVal bar As ToolBar, ByVal tag As String)
        Dim button As ToolBarButton = bar.Buttons.Cast(Of ToolBarButton)().Single(Function(b) String.Equals(CStr(b.Tag), tag, StringComparison.OrdinalIgnoreCase))
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(bar, {New ToolBarButtonClickEventArgs(button)})
    End Sub

    ''' <summary>Presses Enter in control, as typed on the keyboard.</summary>
    Public Sub PressEnter(ByVal target As Control)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {New KeyPressEventArgs(ChrW(13))})
    End Sub

    ''' <summary>Runs a user action and returns the captions of the dialogs it opened, answered in turn.</summary>
    Public Function Answering(ByVal action As Action, ByVal ParamArray answers() As Action(Of Form)) As List(Of String)
        Using driver As New DialogDriver(answers)
            action()
            Ui.Pump()
            Return driver.Captions
        End Using
    End Function

    ''' <summary>The DCL Tiles tab, then VDCL File, New; the offer to save is cancelled.</summary>
    Public Sub NewFile()
        Main().tab_right.SelectedIndex = 0
        NewFlag = True
        Answering(Sub() Main().mnuFileNew.PerformClick(), DialogDriver.Press("Cancel"))
    End Sub

    ''' <summary>Inserts a tile of type under the tile keyed parent from the Insert menu.</summary>
    Public Sub Insert(ByVal parent As String, ByVal type As String)
        Pick(parent)
        Dim item As MenuItem = Main().mnuInsert.MenuItems.Cast(Of MenuItem)().Single(Function(m) m.Text.Replace("&", "") = type)
        item.PerformClick()
    End Sub

    ''' <summary>The tiles in array order as key:depth:parent.</summary>
    Public Function Layout() As String
        Dim parts As New List(Of String)
        For i As Integer = 1 To DCLObjectQty
            parts.Add(DCLObjectArray(i).KeyName & ":" & DCLObjectArray(i).Index & ":" & DCLObjectArray(i).ParentName)
        Next
        Return String.Join(" ", parts)
    End Function

    ''' <summary>The tiles tree as key(children) text.</summary>
    Public Function Shown(ByVal nodes As TreeNodeCollection) As String
        Return String.Join(" ", nodes.Cast(Of TreeNode)().Select(Function(n) n.Name & If(n.Nodes.Count > 0, "(" & Shown(n.Nodes) & ")", "")))
    End Function

    ''' <summary>Opens the Attributes tab for the tile keyed key.</summary>
    Public Sub ShowAttributes(ByVal key As String)
        Main().tab_right.SelectedIndex = 0
        Pick(key)
        Main().tab_right.SelectedIndex = 1
    End Sub
End Module
