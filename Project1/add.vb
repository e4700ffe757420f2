Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
''' <summary>
''' DCLObjectArray holds the tiles in slots 1 to DCLObjectQty in tree order: a parent row comes
''' before all of its descendants, and Index is the depth (a dialog is 1, its children 2, and so
''' on). A tile's subtree is the run of rows after it with a larger Index, and every move and delete
''' below relies on that.
''' </summary>
Module add
	
	''' <summary>
	''' Adds a tile of type inTileType as the last child of the selected tile. The new row goes
	''' straight after the parent's last descendant, so the parent's subtree stays contiguous.
	''' </summary>
	Public Sub addTile(ByRef inTileType As String)
		
		Dim parentKey As String
		Dim counter As Short
		Dim objectIndex As Short
		Dim successful As Boolean
		Dim newPositionOrderNumber As Short
		Dim aNode As MSComctlLib.Node
		Dim childKeyName As String
		
		Try
			parentKey = form_main.DefInstance.tvTiles.SelectedItem.Key
		Catch
			MsgBox("You must select a parent for the new tile.", MsgBoxStyle.OKOnly, "Parent Selection Required")
			Exit Sub
		End Try
		
		For counter = 1 To DCLObjectQty
			If DCLObjectArray(counter).KeyName = parentKey Then
				' using counter, I stored the parent object index
				objectIndex = counter
				Exit For
			End If
		Next counter
		
		If Not chkTileSupportsChildren(DCLObjectArray(objectIndex)) Then
			MsgBox("The selected tile type does not support children.", MsgBoxStyle.OKOnly, "No Children Allowed")
		Else
			' A child is one level below its parent. E.g. a child of a dialog (Index 1) gets Index
			' 2.
			newPositionOrderNumber = DCLObjectArray(objectIndex).Index + 1
			aNode = form_main.DefInstance.tvTiles.Nodes.Item(parentKey)
			
			' Descends through the last child at every level to reach the deepest last descendant.
			' With no children, aNode stays the parent and the tile is inserted right after it.
			Do While aNode.Children
				aNode = aNode.Child
				aNode = aNode.LastSibling
			Loop 
			
			childKeyName = aNode.Key
			For counter = 1 To DCLObjectQty
				If DCLObjectArray(counter).KeyName = childKeyName Then
					objectIndex = counter
					Exit For
				End If
			Next counter
			
			' Grows the array by one and shifts the rows after objectIndex down, walking from the
			' end so no row is overwritten before it is copied. E.g. with 5 rows and the last
			' descendant at 3, rows 4..5 move to 5..6 and the new tile takes slot 4.
			DCLObjectQty = DCLObjectQty + 1
			ReDim Preserve DCLObjectArray(DCLObjectQty)
			
			'push all objects down the array from here out by 1
			For counter = DCLObjectQty To objectIndex + 1 Step -1
				DCLObjectArray(counter) = DCLObjectArray(counter - 1)
			Next counter
			
			objectIndex = objectIndex + 1
			
			' *** BUILD NEW OBJECT ***
			VBComponentNum = VBComponentNum + 1 'increment the number for the unique component name
			' The slot still holds a copy of the row that was shifted down, so it is reset to the
			' blank template before the new fields are set.
			DCLObjectArray(objectIndex) = DCLObjectBlank
			
			' Name and KeyName start out equal: the type plus the incremented counter, e.g.
			' "button" and 7 give "button7".
			DCLObjectArray(objectIndex).Name = inTileType & VBComponentNum
			DCLObjectArray(objectIndex).ComponentType = inTileType
			DCLObjectArray(objectIndex).ParentName = parentKey
			DCLObjectArray(objectIndex).KeyName = inTileType & VBComponentNum
			DCLObjectArray(objectIndex).Index = newPositionOrderNumber
			DCLObjectArray(objectIndex).ImageName = inTileType ' used to store the bitmap image
			
			'build attribute list for the dcl object
			successful = FillAttributeList(DCLObjectArray(objectIndex))
			'newly created, so insert it into the treeview
			successful = InsertObjectTV(DCLObjectArray(objectIndex))
			' Redraws the tree and regenerates the code view after the edit.
			Call tvDisplayLargeSub()
			DisplayInfoClass.SetDCLCodeInfo(False)
		End If
	End Sub 'addTile
	
	' tests the parent to see if the inChild may be placed inside of it
	Public Function chkTileSupportsChildren(ByVal inDCLObject As attributetypes.DCLObject) As Boolean
		
		' Only these container types may hold children. Every other type, including any unknown
		' one, returns False.
		Select Case inDCLObject.ComponentType
			Case "boxed_column", "boxed_radio_column", "boxed_radio_row", "boxed_row", "column", "dialog", "radio_column", "radio_row", "row", "concatenation", "text_part", "paragraph"
				chkTileSupportsChildren = True
			Case Else
				chkTileSupportsChildren = False
		End Select
		
	End Function
	
	''' <summary>
	''' Appends a new top-level dialog at the end of the array. This also starts a new file.
	''' </summary>
	Public Sub addNewDialog()
		
		Dim successful As Boolean
		Dim ubound_value As Long
		
		Try
			' UBound fails while the array has never been dimensioned, so the first dialog lands
			' in slot 1. Otherwise it goes one past the current end, e.g. UBound 4 gives slot 5.
			ubound_value = UBound(DCLObjectArray)
			ubound_value = ubound_value + 1
		Catch
			ubound_value = 1
		Finally
			' DIALOG STUFF:
			' this is actually a general purpose method for
			' adding new blank vb_objects at the end of the array
			' this is the first thing called on new files
			
			'build a new dialog tile, by
			'resize the VBObject array by 1
			'and adding a dialog tile
			VBComponentNum = VBComponentNum + 1
			' The Finally block runs on both paths, so the dialog is added whether or not UBound
			' succeeded.
			ReDim Preserve DCLObjectArray(ubound_value)
			
			'load blank values into new object
			'NOTE the blank values were stored in memory during startup
			DCLObjectArray(ubound_value) = DCLObjectBlank
			DCLObjectArray(ubound_value).Name = "dialog" & VBComponentNum
			' "**none**" marks a root tile with no parent, and Index 1 is the top depth.
			DCLObjectArray(ubound_value).ParentName = "**none**"
			DCLObjectArray(ubound_value).ComponentType = "dialog"
			DCLObjectArray(ubound_value).KeyName = "dialog" & VBComponentNum
			DCLObjectArray(ubound_value).Index = 1
			DCLObjectArray(ubound_value).ImageName = "dialog"
			
			'store the new dialog's attributes into a dclobject
			DCLObjectQty = ubound_value
			
			'build dcl code line attribute list, or dialog attribute list
			successful = FillAttributeList(DCLObjectArray(ubound_value))
			'newly created, so insert it into the treeview
			successful = InsertObjectTV(DCLObjectArray(ubound_value))
			Call tvDisplayLargeSub()
			DisplayInfoClass.SetDCLCodeInfo(False)
		End Try
	End Sub
	
	''' <summary>
	''' Inserts a copy of DCLObjectClipBoard as the last child of the selected tile, using the same
	''' placement as addTile.
	''' </summary>
	Public Sub PasteTile()
		Dim parentKey As String
		Dim counter As Short
		Dim objectIndex As Short
		Dim aNode As MSComctlLib.Node
		Dim childKeyName As String
		Dim index As Short
		Dim successful As Boolean
		Dim newPositionOrderNumber As Short
		Dim childComponentType As String
		
		' get the parent
		Try
			parentKey = form_main.DefInstance.tvTiles.SelectedItem.Key
		Catch
			MsgBox("You must select a parent for the new tile.", MsgBoxStyle.OKOnly, "Parent Selection Required")
			Exit Sub
		End Try
		
		' increment the number for the unique component name
		VBComponentNum = VBComponentNum + 1
		
		'use counter to find the parent object index
		For counter = 1 To DCLObjectQty
			If DCLObjectArray(counter).KeyName = parentKey Then
				objectIndex = counter
				Exit For
			End If
		Next counter
		
		' As in addTile, only a container tile takes the pasted tile as its child.
		If Not chkTileSupportsChildren(DCLObjectArray(objectIndex)) Then
			MsgBox("The selected tile type does not support children.", MsgBoxStyle.OKOnly, "No Children Allowed")
			Exit Sub
		End If
		
		'position of new object = parents position + 1
		newPositionOrderNumber = DCLObjectArray(objectIndex).Index + 1
		'find the LAST child of this selected node:
		'loop while node has children .. pick the last child.
		aNode = form_main.DefInstance.tvTiles.Nodes.Item(parentKey)
		
		Do While aNode.Children
			aNode = aNode.Child
			aNode = aNode.LastSibling
		Loop 
		
		'use node to find objectkey of the child
		childKeyName = aNode.Key
		
		'find the childObjectIndex
		For counter = 1 To DCLObjectQty
			If DCLObjectArray(counter).KeyName = childKeyName Then
				objectIndex = counter
				Exit For
			End If
		Next counter
		
		DCLObjectQty = DCLObjectQty + 1
		ReDim Preserve DCLObjectArray(DCLObjectQty)
		
		'push all objects down the array from the insert point out by 1
		For index = DCLObjectQty To objectIndex + 1 Step -1
			DCLObjectArray(index) = DCLObjectArray(index - 1)
		Next index
		
		objectIndex = objectIndex + 1
		' *** BUILD NEW TILE ***
		childComponentType = DCLObjectClipBoard.ComponentType
		' Name, key, parent and depth come from the paste target and a new counter value rather
		' than from the clipboard, since tree node keys must be unique.
		DCLObjectArray(objectIndex).Name = childComponentType & VBComponentNum
		DCLObjectArray(objectIndex).ComponentType = childComponentType
		DCLObjectArray(objectIndex).ParentName = parentKey
		DCLObjectArray(objectIndex).KeyName = childComponentType & VBComponentNum
		DCLObjectArray(objectIndex).Index = newPositionOrderNumber
		DCLObjectArray(objectIndex).ImageName = childComponentType ' used to store the bitmap image
		' set all attributes equal to clipboarded values
		DCLObjectArray(objectIndex).action = DCLObjectClipBoard.action
		DCLObjectArray(objectIndex).alignment = DCLObjectClipBoard.alignment
		DCLObjectArray(objectIndex).allow_accept = DCLObjectClipBoard.allow_accept
		DCLObjectArray(objectIndex).aspect_ratio = DCLObjectClipBoard.aspect_ratio
		DCLObjectArray(objectIndex).big_increment = DCLObjectClipBoard.big_increment
		DCLObjectArray(objectIndex).children_alignment = DCLObjectClipBoard.children_alignment
		DCLObjectArray(objectIndex).children_fixed_height = DCLObjectClipBoard.children_fixed_height
		DCLObjectArray(objectIndex).children_fixed_width = DCLObjectClipBoard.children_fixed_width
		DCLObjectArray(objectIndex).color = DCLObjectClipBoard.color
		DCLObjectArray(objectIndex).edit_limit = DCLObjectClipBoard.edit_limit
		DCLObjectArray(objectIndex).edit_width = DCLObjectClipBoard.edit_width
		DCLObjectArray(objectIndex).fixed_height = DCLObjectClipBoard.fixed_height
		DCLObjectArray(objectIndex).fixed_width = DCLObjectClipBoard.fixed_width
		DCLObjectArray(objectIndex).fixed_width_font = DCLObjectClipBoard.fixed_width_font
		DCLObjectArray(objectIndex).height = DCLObjectClipBoard.height
		DCLObjectArray(objectIndex).initial_focus = DCLObjectClipBoard.initial_focus
		DCLObjectArray(objectIndex).is_bold = DCLObjectClipBoard.is_bold
		DCLObjectArray(objectIndex).is_cancel = DCLObjectClipBoard.is_cancel
		DCLObjectArray(objectIndex).is_default = DCLObjectClipBoard.is_default
		DCLObjectArray(objectIndex).is_enabled = DCLObjectClipBoard.is_enabled
		DCLObjectArray(objectIndex).is_tab_stop = DCLObjectClipBoard.is_tab_stop
		DCLObjectArray(objectIndex).key = DCLObjectClipBoard.key
		DCLObjectArray(objectIndex).label = DCLObjectClipBoard.label
		DCLObjectArray(objectIndex).layout = DCLObjectClipBoard.layout
		DCLObjectArray(objectIndex).list = DCLObjectClipBoard.list
		DCLObjectArray(objectIndex).max_value = DCLObjectClipBoard.max_value
		DCLObjectArray(objectIndex).min_value = DCLObjectClipBoard.min_value
		DCLObjectArray(objectIndex).mnemonic = DCLObjectClipBoard.mnemonic
		DCLObjectArray(objectIndex).multiple_select = DCLObjectClipBoard.multiple_select
		DCLObjectArray(objectIndex).password_char = DCLObjectClipBoard.password_char
		DCLObjectArray(objectIndex).small_increment = DCLObjectClipBoard.small_increment
		DCLObjectArray(objectIndex).tab_truncate = DCLObjectClipBoard.tab_truncate
		DCLObjectArray(objectIndex).tabs = DCLObjectClipBoard.tabs
		DCLObjectArray(objectIndex).value = DCLObjectClipBoard.value
		DCLObjectArray(objectIndex).width = DCLObjectClipBoard.width
		
		'build attribute list for the dcl object
		successful = FillAttributeList(DCLObjectArray(objectIndex))
		'newly created, so insert it into the treeview
		successful = InsertObjectTV(DCLObjectArray(objectIndex))
		Call tvDisplayLargeSub()
		DisplayInfoClass.SetDCLCodeInfo(False)
		
	End Sub 'PasteTile
	
	''' <summary>
	''' Deletes only the selected tile. Its descendants stay in the array and are lifted to its
	''' depth and parent.
	''' </summary>
	Public Sub TileEditDelete()
		Dim selectedKey As String
		Dim parentName As String
		Dim successful As Boolean
		Dim longCounter1 As Short
		Dim objIndex1, index As Short
		Dim objIndex3 As Short
		
		Try
			selectedKey = form_main.DefInstance.tvTiles.SelectedItem.Key
		Catch
			MsgBox("You must select a tile to delete.", MsgBoxStyle.OKOnly, "Tile Selection Required")
			Exit Sub
		End Try
		
		For longCounter1 = 1 To DCLObjectQty
			If DCLObjectArray(longCounter1).KeyName = selectedKey Then
				objIndex1 = longCounter1
				Exit For
			End If
		Next longCounter1
		
		objIndex3 = objIndex1
		' When the tile is the last row nothing follows it, so only the shrink below is needed.
		If objIndex1 <> DCLObjectQty Then
			'get the delete index
			index = DCLObjectArray(objIndex3).Index
			' get the parent so that we may set index numbers equal.
			parentName = DCLObjectArray(objIndex3).ParentName
			
			' move the children of the deleted tile up to its level
			Do While DCLObjectArray(objIndex3 + 1).Index > index
				' Every following row deeper than the deleted tile, grandchildren included, gets
				' the deleted tile's depth and parent. So deleting a column that holds a row
				' holding a button leaves the row and the button as siblings at the column's
				' depth.
				DCLObjectArray(objIndex3 + 1).ParentName = parentName
				DCLObjectArray(objIndex3 + 1).Index = index
				objIndex3 = objIndex3 + 1
				' Stops at the last row so the loop never reads past DCLObjectQty.
				If objIndex3 >= DCLObjectQty Then
					Exit Do
				End If
			Loop 
			
			' close the hole left by the deleted tile
			For longCounter1 = objIndex1 To DCLObjectQty - 1
				' Shifts every row after the deleted one up by one. E.g. deleting slot 3 of 6
				' moves rows 4..6 to 3..5.
				DCLObjectArray(longCounter1) = DCLObjectArray(longCounter1 + 1)
			Next longCounter1
		End If
		
		'update the variable containing the number of objects in the array
		DCLObjectQty = DCLObjectQty - 1
		ReDim Preserve DCLObjectArray(DCLObjectQty)
		
		' The tree is rebuilt from scratch in array order, which depends on each parent row coming
		' before its children.
		form_main.DefInstance.tvTiles.Nodes.Clear()
		For longCounter1 = 1 To DCLObjectQty
			successful = InsertObjectTV(DCLObjectArray(longCounter1))
		Next longCounter1
		Call tvDisplayLargeSub()
		
		DisplayInfoClass.SetDCLCodeInfo(False)
		
	End Sub 'TileEditDelete
	
	
	''' <summary>
	''' Moves the selected tile out one level, so it becomes a sibling that follows its old parent,
	''' together with its subtree.
	''' </summary>
	Public Sub tileEditMoveLeft()
		Dim count As Short
		Dim childRowCount As Short
		Dim successful As Boolean
		Dim OldIndex As Short
		Dim os As attributetypes.DCLObject
		Dim ChildRowHold() As attributetypes.DCLObject
		Dim holdIndex As Short
		Dim currObjectIndex As Short
		Dim newObjectIndex As Short
		Dim DeletedIndex As Short
		Dim selectedKey As String
		Dim anotherNodeKey As String
		Dim aNode As MSComctlLib.Node
		Dim parentNode, movedTileSiblingNode As MSComctlLib.Node
		
		Try
			selectedKey = form_main.DefInstance.tvTiles.SelectedItem.Key
		Catch
			MsgBox("You must select a tile to move.", MsgBoxStyle.OKOnly, "Tile Selection Required")
			Exit Sub
		End Try
		
		aNode = form_main.DefInstance.tvTiles.SelectedItem
		'Object used to find the objectkey of the node to be moved
		For count = 1 To DCLObjectQty
			If DCLObjectArray(count).KeyName = selectedKey Then
				currObjectIndex = count
				Exit For
			End If
		Next count
		'currObjectIndex now contains the index of the object to be moved
		
		OldIndex = DCLObjectArray(currObjectIndex).Index
		'Check to see if index is below 3, then check to see if codeline
		'if yes, send problem message
		If DCLObjectArray(currObjectIndex).Index < 3 Then
			' Tiles at depth 1 or 2 can't move left. The one exception is a codeline at depth 2,
			' which becomes a top-level row.
			If DCLObjectArray(currObjectIndex).ComponentType = "codeline" Then
				'Check to see if codeline with first index in which case move is problematic
				If DCLObjectArray(currObjectIndex).Index = 1 Then
					MsgBox("This tile can not move any further left.", MsgBoxStyle.OKOnly, "Can Not Move")
				Else
					'This is the fix for the codeline - index of 2
					DCLObjectArray(currObjectIndex).Index = 1
					DCLObjectArray(currObjectIndex).ParentName = "**none**"
					' The codeline row is taken out and put at the end of the array, and the rows
					' behind it shift up by one.
					os = DCLObjectArray(currObjectIndex)
					For count = currObjectIndex To (DCLObjectQty - 1)
						DCLObjectArray(count) = DCLObjectArray(count + 1)
					Next count
					DCLObjectArray(DCLObjectQty) = os
					form_main.DefInstance.tvTiles.Nodes.Clear()
					For count = 1 To DCLObjectQty
						successful = InsertObjectTV(DCLObjectArray(count))
					Next count
					Call tvDisplayLargeSub()
					DisplayInfoClass.SetDCLCodeInfo(False)
				End If
			Else
				MsgBox("This tile can not move any further left.", MsgBoxStyle.OKOnly, "Can Not Move")
			End If
		Else
			' ***FIND NODE TO THE MOVED***
			parentNode = form_main.DefInstance.tvTiles.SelectedItem.Parent
			
			'loop until the last sibling node
			movedTileSiblingNode = aNode.LastSibling
			'is current node the last sibling node...
			If movedTileSiblingNode.Key = aNode.Key Then
				'find the sequence end of the object to be moved
				For count = currObjectIndex To DCLObjectQty
					' The subtree ends just before the first later row that is shallower than the
					' tile. If there is no such row, it runs to the last row.
					If DCLObjectArray(count).Index < DCLObjectArray(currObjectIndex).Index Then
						newObjectIndex = count - 1
						Exit For
					End If
					newObjectIndex = count
				Next count
				
				'rearrange the indices
				For count = currObjectIndex To newObjectIndex
					' The whole subtree goes up one level. As the last sibling, it already sits
					' right after the rest of its parent's subtree, so no rows need to move.
					DCLObjectArray(count).Index = DCLObjectArray(count).Index - 1
				Next count
				
				'set the new parentage
				DCLObjectArray(currObjectIndex).ParentName = parentNode.Parent.Key
				form_main.DefInstance.tvTiles.Nodes.Clear()
				For count = 1 To DCLObjectQty
					successful = InsertObjectTV(DCLObjectArray(count))
				Next count
				Call tvDisplayLargeSub()
				DisplayInfoClass.SetDCLCodeInfo(False)
			Else
				'get the next sibling
				movedTileSiblingNode = aNode.Next
				' The next sibling's row marks where the moved subtree ends: it covers rows
				' currObjectIndex to newObjectIndex - 1.
				anotherNodeKey = movedTileSiblingNode.Key
				
				Try
					' Reparents the tile to its grandparent. A failure is reported through
					' ErrorClass under this routine's name.
					DCLObjectArray(currObjectIndex).ParentName = parentNode.Parent.Key
				Catch ex As Exception
					ErrorClass.ErrDescription = Err.Description
					ErrorClass.ErrIntSource = "add:tileEditMoveLeft"
					ErrorClass.ErrNumber = Err.Number
					ErrorClass.ErrSource = Err.Source
					ErrorClass.ThrowError()
				End Try
				
				'find the sequence end of the object to be moved
				For count = currObjectIndex To DCLObjectQty
					If DCLObjectArray(count).KeyName = anotherNodeKey Then
						newObjectIndex = count
						Exit For
					End If
				Next count
				
				childRowCount = newObjectIndex - 1 - currObjectIndex
				
				'get the parent's last sibling
				movedTileSiblingNode = parentNode.LastSibling
				
				'is the parent node the last sibling node...
				If movedTileSiblingNode.Key = parentNode.Key Then
					' DeletedIndex is one past the old parent's subtree. With no next sibling of the
					' parent, that is the first later row shallower than the tile, or one past the
					' last row.
					DeletedIndex = DCLObjectQty + 1
					For count = DCLObjectQty To newObjectIndex Step -1
						If DCLObjectArray(count).Index < OldIndex Then DeletedIndex = count
					Next count
				Else
					'find the next sibling for "anotherNodeKey"
					movedTileSiblingNode = parentNode.Next
					anotherNodeKey = movedTileSiblingNode.Key
					
					'loop to find the last node of the sequence INCLUSIVE
					For count = currObjectIndex To DCLObjectQty
						If DCLObjectArray(count).KeyName = anotherNodeKey Then
							DeletedIndex = count
							Exit For
						End If
					Next count
				End If
				
				'transfer the moved rows from objectArray into ChildRowHold starting with currObjectIndex
				For count = currObjectIndex To newObjectIndex - 1
					'	adjust the index by - 1
					holdIndex = holdIndex + 1
					' ChildRowHold is filled from slot 1, and each held row is one level
					' shallower.
					ReDim Preserve ChildRowHold(holdIndex)
					ChildRowHold(holdIndex) = DCLObjectArray(count)
					ChildRowHold(holdIndex).Index = ChildRowHold(holdIndex).Index - 1
				Next count
				' holdIndex is reused here as the read position, starting at the next sibling's
				' row.
				holdIndex = newObjectIndex
				
				'move the following rows up, leaving room behind them for the second array (ChildRowHold)
				For count = currObjectIndex To (currObjectIndex + (DeletedIndex - newObjectIndex) - 1)
					' The rows after the subtree, up to DeletedIndex, move up to fill its place.
					' E.g. a tile at 5 with one child (rows 5..6), its next sibling at 7 and the
					' parent's next sibling at 10: rows 7..9 move to 5..7.
					DCLObjectArray(count) = DCLObjectArray(holdIndex)
					holdIndex = holdIndex + 1
				Next count
				
				'NOW BUILD THE CHILD
				'transfer the all elements of ChildRowHold into objectArray starting with currobjectIndex + (DeletedIndex - newObjectIndex)
				holdIndex = 1
				' The held rows are written from currObjectIndex + (DeletedIndex -
				' newObjectIndex), right after the rows moved up. In the example they fill 8..9,
				' and row 10, the parent's next sibling, stays where it was.
				For count = (currObjectIndex + (DeletedIndex - newObjectIndex)) To ((currObjectIndex + (DeletedIndex - newObjectIndex)) + (newObjectIndex - currObjectIndex) - 1)
					DCLObjectArray(count) = ChildRowHold(holdIndex)
					holdIndex = holdIndex + 1
				Next count
				
				' =======================RUN PROCEDURES TO DRAW TREE AND FINISH=========================
				form_main.DefInstance.tvTiles.Nodes.Clear()
				For count = 1 To DCLObjectQty
					successful = InsertObjectTV(DCLObjectArray(count))
				Next count
				Call tvDisplayLargeSub()
				' ======================================================================================
				DisplayInfoClass.SetDCLCodeInfo(False)
			End If
		End If
		
	End Sub 'tileEditMoveLeft
	
	''' <summary>
	''' Moves the selected tile in one level, making it the last child of its previous sibling. The
	''' rows keep their order; only depths and the parent change.
	''' </summary>
	Public Sub tileEditMoveRight()
		Dim selectedKey As String
		Dim index As Short
		Dim successful As Boolean
		Dim difference As Short
		Dim objIndex1 As Short
		Dim movedObject As attributetypes.DCLObject
		
		Try
			selectedKey = form_main.DefInstance.tvTiles.SelectedItem.Key
		Catch
			MsgBox("You must select a tile to move.", MsgBoxStyle.OKOnly, "Tile Selection Required")
			Exit Sub
		End Try
		
		For index = 1 To DCLObjectQty
			If DCLObjectArray(index).KeyName = selectedKey Then
				objIndex1 = index
				Exit For
			End If
		Next index
		movedObject = DCLObjectArray(objIndex1)
		' first check to see if the tile is a dialog - if it is, it can not move right
		If movedObject.ComponentType = "dialog" Then
			MsgBox("This tile can not move any further right.", MsgBoxStyle.OKOnly, "Can Not Move")
			Exit Sub
			' next check to see if this is the first index - can't move just 1 tile unless 2 parents
		ElseIf objIndex1 = 1 Then 
			MsgBox("This tile can not move any further right.", MsgBoxStyle.OKOnly, "Can Not Move")
			Exit Sub
		End If
		
		' finally, check to see if it's a second child.
		If movedObject.Index > DCLObjectArray(objIndex1 - 1).Index Then
			'cant move anymore to the right, 2 parents would exist.
			MsgBox("This tile can not move any further right.", MsgBoxStyle.OKOnly, "Can Not Move")
			' The previous row is shallower, so it is the parent. The tile is a first child and
			' has no earlier sibling to take it in.
			Exit Sub
		End If
		
		If objIndex1 < DCLObjectQty Then
			' count the children of the moved tile
			'don't let the loop exceed the max # of objects
			index = objIndex1 + 1
			' difference counts the descendants, that is, the following rows deeper than the tile.
			' The check stops at the last row.
			Do While DCLObjectArray(index).Index > movedObject.Index
				difference = difference + 1
				index = index + 1
				If index > DCLObjectQty Then
					Exit Do
				End If
			Loop 
		Else
			'if difference is 0, the moved tile has no children
			difference = 0
		End If
		
		' FIND THE NEW PARENT of the moved tile
		' this means going backwards through the array until you find a tile whose index <= the moved index
		index = objIndex1 - 1
		' Walks back past deeper rows to the nearest row at the tile's depth or less. Because the
		' tile is not a first child, that row is its previous sibling. E.g. a row (depth 2) at 3,
		' its button (depth 3) at 4, and a text (depth 2) at 5: the walk from 4 stops at 3.
		Do While DCLObjectArray(objIndex1).Index < DCLObjectArray(index).Index And index > 1
			index = index - 1
		Loop 
		DCLObjectArray(objIndex1).ParentName = DCLObjectArray(index).KeyName
		
		' the moved tile and its children go one level deeper
		For index = objIndex1 To objIndex1 + difference
			' The tile and its descendants go one level deeper. In the example the text goes to
			' depth 3.
			DCLObjectArray(index).Index = DCLObjectArray(index).Index + 1
		Next index
		
		' build the treeview again
		form_main.DefInstance.tvTiles.Nodes.Clear()
		For index = 1 To DCLObjectQty
			successful = InsertObjectTV(DCLObjectArray(index))
		Next index
		Call tvDisplayLargeSub()
		DisplayInfoClass.SetDCLCodeInfo(False)
	End Sub 'tileEditMoveRight
	
	''' <summary>
	''' Swaps the selected tile's block of rows with the block of its next sibling. Both share the
	''' same parent and depth, so only the order changes.
	''' </summary>
	Public Sub tileEditMoveDown()
		Dim objIndex1, index As Short
		Dim successful As Boolean
		Dim objIndex2 As Short
		Dim objIndex3 As Short
		Dim insertIndex As Short
		Dim newParentRows() As attributetypes.DCLObject
		Dim newChildRows() As attributetypes.DCLObject
		Dim holdIndex As Short
		Dim movedObjectSibling As MSComctlLib.Node
		Dim aNodeKey As String
		Dim aNode As MSComctlLib.Node
		
		Dim selectedKey As String
		
		Try
			selectedKey = form_main.DefInstance.tvTiles.SelectedItem.Key
		Catch
			MsgBox("You must select a tile to move.", MsgBoxStyle.OKOnly, "Tile Selection Required")
			Exit Sub
		End Try
		
		' Object used to find the objectkey and name of the node to be moved
		movedObjectSibling = form_main.DefInstance.tvTiles.SelectedItem.LastSibling
		For index = 1 To DCLObjectQty
			If DCLObjectArray(index).KeyName = selectedKey Then
				objIndex1 = index
				Exit For
			End If
		Next index
		' objIndex1 now contains the index of the object to be moved
		
		If movedObjectSibling.Key = selectedKey Then
			MsgBox("This tile can not move any further down.", MsgBoxStyle.OKOnly, "Can Not Move")
			Exit Sub
		End If
		
		' find the next sibling node of the selected node
		movedObjectSibling = form_main.DefInstance.tvTiles.SelectedItem.Next
		
		' then get the objectkey of the next sibling
		aNodeKey = movedObjectSibling.Key
		
		' then loop to find the next siblings object index
		For index = 1 To DCLObjectQty
			If DCLObjectArray(index).KeyName = aNodeKey Then
				objIndex2 = index
				Exit For
			End If
		Next index
		
		' FIND WHERE THE SIBLING RANGE ENDS for the next sibling
		aNode = movedObjectSibling.LastSibling
		
		' objIndex3 is one past the next sibling's block. When that sibling is the last one, it is
		' the first later row shallower than the tile, or one past the end. Otherwise it is the
		' row of the sibling after it.
		If aNode.Key = movedObjectSibling.Key Then
			'the next sibling is the last one; its range ends at the next tile with a smaller index
			objIndex3 = DCLObjectQty + 1
			For index = objIndex2 To DCLObjectQty
				If DCLObjectArray(index).Index < DCLObjectArray(objIndex1).Index Then
					objIndex3 = index
					Exit For
				End If
			Next index
		Else
			aNode = movedObjectSibling.Next
			For index = 1 To DCLObjectQty
				If DCLObjectArray(index).KeyName = aNode.Key Then
					objIndex3 = index
					Exit For
				End If
			Next index
		End If
		
		holdIndex = 0
		' store the rows of the moved tile
		For index = objIndex1 To objIndex2 - 1
			' Both hold arrays are filled from slot 0, so UBound is the row count minus one.
			ReDim Preserve newParentRows(holdIndex)
			newParentRows(holdIndex) = DCLObjectArray(index)
			holdIndex = holdIndex + 1
		Next index
		
		holdIndex = 0
		' store the rows of the next sibling
		For index = objIndex2 To objIndex3 - 1
			ReDim Preserve newChildRows(holdIndex)
			newChildRows(holdIndex) = DCLObjectArray(index)
			holdIndex = holdIndex + 1
		Next index
		
		holdIndex = 0
		' the sibling's rows go first
		For index = objIndex1 To (objIndex1 + UBound(newChildRows))
			DCLObjectArray(index) = newChildRows(holdIndex)
			holdIndex = holdIndex + 1
		Next index
		' After the loop, index is one past the last written row.
		insertIndex = index
		
		holdIndex = 0
		' followed by the rows of the moved tile
		For index = insertIndex To (insertIndex + UBound(newParentRows))
			DCLObjectArray(index) = newParentRows(holdIndex)
			holdIndex = holdIndex + 1
		Next index
		
		' =======================RUN PROCEDURES TO DRAW TREE AND FINISH=========================
		form_main.DefInstance.tvTiles.Nodes.Clear()
		For index = 1 To DCLObjectQty
			successful = InsertObjectTV(DCLObjectArray(index))
		Next index
		Call tvDisplayLargeSub()
		' ======================================================================================
		DisplayInfoClass.SetDCLCodeInfo(False)
	End Sub
	
	''' <summary>
	''' Swaps the selected tile's block of rows with the block of its previous sibling.
	''' </summary>
	Public Sub TileEditMoveUp()
		Dim objIndex1, index As Short
		Dim successful As Boolean
		Dim objIndex2 As Short
		Dim objIndex3 As Short
		Dim insertIndex As Short
		Dim newParentRows() As attributetypes.DCLObject
		Dim newChildRows() As attributetypes.DCLObject
		Dim holdIndex As Short
		Dim movedObjectSibling As MSComctlLib.Node
		Dim aNode As MSComctlLib.Node
		
		Dim selectedKey As String
		
		Try
			selectedKey = form_main.DefInstance.tvTiles.SelectedItem.Key
		Catch
			MsgBox("You must select a tile to move.", MsgBoxStyle.OKOnly, "Tile Selection Required")
			Exit Sub
		End Try
		
		' need to find the objectkey of the first sibling node of the selected node
		movedObjectSibling = form_main.DefInstance.tvTiles.SelectedItem.FirstSibling
		
		' use objectkey to find the object in the objectarray
		For index = 1 To DCLObjectQty
			If DCLObjectArray(index).KeyName = selectedKey Then
				objIndex1 = index
				Exit For
			End If
		Next index
		' objIndex1 now contains the index of the object to be moved
		' IF A: there are no siblings before the selected node
		If movedObjectSibling.Key = selectedKey Then
			MsgBox("This tile can not move any further up.", MsgBoxStyle.OKOnly, "Can Not Move")
			Exit Sub
		End If
		
		' IF B - find the last sibling node of the selected node
		movedObjectSibling = form_main.DefInstance.tvTiles.SelectedItem.LastSibling
		
		' objIndex2 is one past the moved block.
		If objIndex1 = DCLObjectQty Then
			'if it's the last object on the tree, then look to the next node, usually a sibling of the selected
			'but probably a parent.
			objIndex2 = DCLObjectQty + 1
		ElseIf movedObjectSibling.Key = selectedKey Then
			'if it doesn't have siblings, then it has children.
			'look to the next index location for the next sibling.
			For index = objIndex1 To DCLObjectQty
				' For the last sibling, the block ends at the first later row that is shallower
				' than the tile.
				If DCLObjectArray(index).Index < DCLObjectArray(objIndex1).Index Then
					' the next parent with a smaller index is the next sibling
					objIndex2 = index
					Exit For
				End If
			Next index
		Else
			movedObjectSibling = form_main.DefInstance.tvTiles.SelectedItem.Next
			' cycle down to the next sibling index
			For index = 1 To DCLObjectQty
				' while the objectkeys do not match cycle to the next one
				If DCLObjectArray(index).KeyName = movedObjectSibling.Key Then
					objIndex2 = index
					Exit For
				End If
			Next index
		End If
		' objIndex2 stays 0 when no shallower row follows, so the block runs to the end.
		If objIndex2 = 0 Then
			objIndex2 = DCLObjectQty + 1
		End If
		
		' The previous sibling's row starts its block, which ends at objIndex1 - 1.
		aNode = form_main.DefInstance.tvTiles.SelectedItem.Previous
		
		' now that the TARGET is found, find it's Object index value.
		For index = 1 To DCLObjectQty
			If DCLObjectArray(index).KeyName = aNode.Key Then
				objIndex3 = index
				Exit For
			End If
		Next index
		
		holdIndex = 0
		' store the rows of the moved tile
		For index = objIndex1 To objIndex2 - 1
			ReDim Preserve newParentRows(holdIndex)
			newParentRows(holdIndex) = DCLObjectArray(index)
			holdIndex = holdIndex + 1
		Next index
		
		holdIndex = 0
		' store the rows of the previous sibling
		For index = objIndex3 To objIndex1 - 1
			ReDim Preserve newChildRows(holdIndex)
			newChildRows(holdIndex) = DCLObjectArray(index)
			holdIndex = holdIndex + 1
		Next index
		
		holdIndex = 0
		' the rows of the moved tile go first
		For index = objIndex3 To objIndex3 + UBound(newParentRows)
			DCLObjectArray(index) = newParentRows(holdIndex)
			holdIndex = holdIndex + 1
		Next index
		insertIndex = index
		
		holdIndex = 0
		' followed by the rows of the previous sibling
		For index = insertIndex To insertIndex + UBound(newChildRows)
			DCLObjectArray(index) = newChildRows(holdIndex)
			holdIndex = holdIndex + 1
		Next index
		
		' =======================RUN PROCEDURES TO DRAW TREE AND FINISH=========================
		form_main.DefInstance.tvTiles.Nodes.Clear()
		For index = 1 To DCLObjectQty
			successful = InsertObjectTV(DCLObjectArray(index))
		Next index
		Call tvDisplayLargeSub()
		' ======================================================================================
		DisplayInfoClass.SetDCLCodeInfo(False)
	End Sub
	
	''' <summary>
	''' Copies the selected tile alone into the one-object clipboard; its children are not copied.
	''' </summary>
	Public Sub TileEditCopy()
		Dim index As Short
		Dim selectedKey As String
		Dim ObjectIndex As Short
		
		Try
			selectedKey = form_main.DefInstance.tvTiles.SelectedItem.Key
		Catch
			MsgBox("You must select a tile to copy.", MsgBoxStyle.OKOnly, "Tile Selection Required")
			Exit Sub
		End Try
		' find the object of the selected node
		For index = 1 To DCLObjectQty
			If DCLObjectArray(index).KeyName = selectedKey Then
				ObjectIndex = index
				Exit For
			End If
		Next index
		
		' keep both objects the same (id's, keynames, etc)
		DCLObjectClipBoard = DCLObjectArray(ObjectIndex)
		' Paste becomes available once a tile has been copied.
		form_main.DefInstance.mnuEditPaste.Enabled = True
		
	End Sub
	
	Public Sub TileEditPaste()
		If DCLObjectClipBoard.KeyName = "" Then
			MsgBox("Clipboard is empty.  You must copy a tile first to paste.", MsgBoxStyle.OKOnly, "Clipboard Empty")
			Exit Sub
		End If
		
		PasteTile()
	End Sub
	
End Module
