' Copies one DCL object's attributes into the main form's attribute grid, adds the object as a
' node in the main form's tree view, and fills combo boxes with command names. The grid fill
' raises the shared initializeFlag while it runs. Tree insertion attaches a child by its parent's
' key, so a parent must be inserted before its children. The grid and tree routines work on
' form_main.DefInstance directly, while the combo routines fill whichever box they are given.
Option Strict Off
Option Explicit On 

Imports VB = Microsoft.VisualBasic
Module subs

	Public Function FillAttributeList(ByRef inDCLObjectFill As attributetypes.DCLObject) As Boolean
		
		' initializeFlag stays True while every cell below is written and is cleared only after
		' row 36, so code reading it during the fill sees the grid as still initializing.
		initializeFlag = True
		
        ' Column 1 is set once and holds for all rows. Name goes to row 1 and the rest follow in
        ' alphabetical order from action at 2 to width at 36, so reordering these steps changes
        ' which row shows which attribute.
        form_main.DefInstance.fgData.Col = 1
        form_main.DefInstance.fgData.Row = 1
        form_main.DefInstance.fgData.Text = inDCLObjectFill.Name
				
        form_main.DefInstance.fgData.Row = 2
        form_main.DefInstance.fgData.Text = inDCLObjectFill.action
				
        form_main.DefInstance.fgData.Row = 3
        form_main.DefInstance.fgData.Text = inDCLObjectFill.alignment
				
        form_main.DefInstance.fgData.Row = 4
        form_main.DefInstance.fgData.Text = inDCLObjectFill.allow_accept
				
        form_main.DefInstance.fgData.Row = 5
        form_main.DefInstance.fgData.Text = inDCLObjectFill.aspect_ratio
				
        form_main.DefInstance.fgData.Row = 6
        form_main.DefInstance.fgData.Text = inDCLObjectFill.big_increment
				
        form_main.DefInstance.fgData.Row = 7
        form_main.DefInstance.fgData.Text = inDCLObjectFill.children_alignment
				
        form_main.DefInstance.fgData.Row = 8
        form_main.DefInstance.fgData.Text = inDCLObjectFill.children_fixed_height
				
        form_main.DefInstance.fgData.Row = 9
        form_main.DefInstance.fgData.Text = inDCLObjectFill.children_fixed_width
				
        form_main.DefInstance.fgData.Row = 10
        form_main.DefInstance.fgData.Text = inDCLObjectFill.color
				
        form_main.DefInstance.fgData.Row = 11
        form_main.DefInstance.fgData.Text = inDCLObjectFill.edit_limit
				
        form_main.DefInstance.fgData.Row = 12
        form_main.DefInstance.fgData.Text = inDCLObjectFill.edit_width
				
        form_main.DefInstance.fgData.Row = 13
        form_main.DefInstance.fgData.Text = inDCLObjectFill.fixed_height
				
        form_main.DefInstance.fgData.Row = 14
        form_main.DefInstance.fgData.Text = inDCLObjectFill.fixed_width
				
        form_main.DefInstance.fgData.Row = 15
        form_main.DefInstance.fgData.Text = inDCLObjectFill.fixed_width_font
				
        form_main.DefInstance.fgData.Row = 16
        form_main.DefInstance.fgData.Text = inDCLObjectFill.height
				
        form_main.DefInstance.fgData.Row = 17
        form_main.DefInstance.fgData.Text = inDCLObjectFill.initial_focus
				
        form_main.DefInstance.fgData.Row = 18
        form_main.DefInstance.fgData.Text = inDCLObjectFill.is_bold
				
        form_main.DefInstance.fgData.Row = 19
        form_main.DefInstance.fgData.Text = inDCLObjectFill.is_cancel
				
        form_main.DefInstance.fgData.Row = 20
        form_main.DefInstance.fgData.Text = inDCLObjectFill.is_default
				
        form_main.DefInstance.fgData.Row = 21
        form_main.DefInstance.fgData.Text = inDCLObjectFill.is_enabled
				
        form_main.DefInstance.fgData.Row = 22
        form_main.DefInstance.fgData.Text = inDCLObjectFill.is_tab_stop
				
        form_main.DefInstance.fgData.Row = 23
        form_main.DefInstance.fgData.Text = inDCLObjectFill.key
				
        form_main.DefInstance.fgData.Row = 24
        form_main.DefInstance.fgData.Text = inDCLObjectFill.label
				
        form_main.DefInstance.fgData.Row = 25
        form_main.DefInstance.fgData.Text = inDCLObjectFill.layout
				
        form_main.DefInstance.fgData.Row = 26
        form_main.DefInstance.fgData.Text = inDCLObjectFill.list
				
        form_main.DefInstance.fgData.Row = 27
        form_main.DefInstance.fgData.Text = inDCLObjectFill.max_value
				
        form_main.DefInstance.fgData.Row = 28
        form_main.DefInstance.fgData.Text = inDCLObjectFill.min_value
				
        form_main.DefInstance.fgData.Row = 29
        form_main.DefInstance.fgData.Text = inDCLObjectFill.mnemonic
				
        form_main.DefInstance.fgData.Row = 30
        form_main.DefInstance.fgData.Text = inDCLObjectFill.multiple_select
				
        form_main.DefInstance.fgData.Row = 31
        form_main.DefInstance.fgData.Text = inDCLObjectFill.password_char
				
        form_main.DefInstance.fgData.Row = 32
        form_main.DefInstance.fgData.Text = inDCLObjectFill.small_increment
				
        form_main.DefInstance.fgData.Row = 33
        form_main.DefInstance.fgData.Text = inDCLObjectFill.tabs
				
        form_main.DefInstance.fgData.Row = 34
        form_main.DefInstance.fgData.Text = inDCLObjectFill.tab_truncate
				
        form_main.DefInstance.fgData.Row = 35
        form_main.DefInstance.fgData.Text = inDCLObjectFill.value
				
        form_main.DefInstance.fgData.Row = 36
        form_main.DefInstance.fgData.Text = inDCLObjectFill.width
				
		initializeFlag = False
		
		' No step reports failure, so the result is True whenever the function returns.
		FillAttributeList = True
	End Function
	
	Public Function InsertObjectTV(ByRef inDCLObjectTV As attributetypes.DCLObject) As Boolean
		 'Key for Node
		Dim nodeKey As Object
		 'parent of node to insert
		Dim parentNodeKey As Object
		 'Image to be used
		Dim imageName As String
		Dim objectName As String
		Dim lObject As MSComctlLib.Node
		
		
		' The object's own name becomes the node's text.
		objectName = inDCLObjectTV.Name
		' The marker "**none**" means the object has no parent; it becomes an empty key so the
		' object is added as a top-level node.
		If inDCLObjectTV.ParentName = "**none**" Then
			parentNodeKey = ""
		Else
			parentNodeKey = inDCLObjectTV.ParentName
		End If
		
        nodeKey = inDCLObjectTV.KeyName
        imageName = inDCLObjectTV.ImageName
        Dim lComponent As String
        lComponent = inDCLObjectTV.ComponentType
		
		If parentNodeKey = "" Then
			' A root node is added outside any Try, so a failure here, such as a key already in
			' use, reaches the caller rather than the error handler.
			lObject = form_main.DefInstance.tvTiles.Nodes.Add(, , nodeKey, objectName, imageName)
			' The text given to Add is replaced by the name, two spaces and the component type in
			' parentheses: name ok_btn and type button give "ok_btn  (button)".
			lObject.Text = objectName & "  (" & lComponent & ")"
			lObject.EnsureVisible()
		Else
			'Try to add the sub node where indicated by the user
			Try
                ' If no node has the parent's key, or the new key is already taken, Add fails and
                ' the catch below records the error.
                lObject = form_main.DefInstance.tvTiles.Nodes.Add(parentNodeKey, MSComctlLib.TreeRelationshipConstants.tvwChild, nodeKey, objectName, imageName)

                lObject.Text = objectName & "  (" & lComponent & ")"
				
				lObject.EnsureVisible()
			Catch 
				' VB.Err holds the caught error, so its description, number and source are copied
				' into ErrorClass with this routine's name before ThrowError is called.
				ErrorClass.ErrDescription = VB.Err.Description
				ErrorClass.ErrIntSource = "subs:InsertObjectTV"
				ErrorClass.ErrNumber = VB.Err.Number
				ErrorClass.ErrSource = VB.Err.Source
				ErrorClass.ThrowError()
			End Try

        End If

        InsertObjectTV = True
	End Function
	
	

	Sub loadCommandTipsInBox(ByVal inComboBox As System.Windows.Forms.ComboBox)
		Dim i, numOfCommands As Long
		
		' GetUpperBound fails when no array is assigned to CommandTips; the routine then leaves
		' without clearing the box, so its old items stay.
		Try 
			numOfCommands = CommandTips.GetUpperBound(0)
		Catch 
			Exit Sub
		End Try
		
		' A zero-length array gives an upper bound of -1, so the box is cleared and nothing is
		' added; otherwise one name per entry is added in index order from 0.
		inComboBox.Items.Clear
		For i = 0 To numOfCommands
			inComboBox.Items.Add(CommandTips(i).CommandName)
		Next i
	End Sub
	
	''' <summary>
	''' Same steps as loadCommandTipsInBox but reading DCLCommandTips; a missing array leaves the
	''' box untouched.
	''' </summary>
	Sub loadDCLCommandTipsInBox(ByVal inComboBox As System.Windows.Forms.ComboBox)
		Dim i, numOfCommands As Long
		
		Try 
			numOfCommands = DCLCommandTips.GetUpperBound(0)
		Catch 
			Exit Sub
		End Try
		
		inComboBox.Items.Clear
		For i = 0 To numOfCommands
			inComboBox.Items.Add(DCLCommandTips(i).CommandName)
		Next i
	End Sub
End Module
