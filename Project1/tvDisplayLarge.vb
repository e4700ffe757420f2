' Builds the large-image tree view on the main form from the shared DCLObjectArray: one node for
' each DCL object, followed by child nodes for that object's non-empty attributes.
' tvDisplayLargeSub clears the tree and walks the array from index 1 to DCLObjectQty. It adds each
' object either at the root or under the node whose key matches its parent name, then calls
' insertAttrTV for that object. The two routines share the control's node keys, and a child node
' can only be added once the node it names as relative already exists. Parents must therefore come
' earlier in the array than their children, and an object's node must exist before its attributes
' are inserted. Option Strict Off lets the Object-typed variables in insertAttrTV be passed to the
' control and concatenated as strings without explicit casts.
Option Strict Off
Option Explicit On
Module tvDisplayLarge
	' Fill tree view with entries from array DCLObjectArray.
	' This version makes use of the large images for the tree
	' view.
	Public Sub tvDisplayLargeSub()
		' Clear the tree view first.
		Try
			' Any error while clearing is swallowed, so filling goes ahead either way. Clearing
			' first matters because every fill re-adds the same keys, and the control rejects a
			' key that is already present.
			form_main.DefInstance.tvDCLLarge.Nodes.Clear()
		Catch
		End Try
		Dim I As Short
		For I = 1 To DCLObjectQty

			Dim qDCLObjectTV As attributetypes.DCLObject
			qDCLObjectTV = DCLObjectArray(I)
			' find the parent, if "**none**" then add
			' to root.
			Dim ParentName As String
			' Both the marker "**none**" and an empty ParentName send the object to the root. Any
			' other value is used as the key of a node that must already be in the tree.
			If qDCLObjectTV.ParentName = "**none**" Then
				ParentName = ""
			Else
				ParentName = qDCLObjectTV.ParentName
			End If
			' object name and key name
			Dim dName As String
			Dim dKey As String
			Dim imageName As String
			' KeyName becomes the node's key, and insertAttrTV later uses the same key as the
			' relative and as the prefix of the attribute keys. ImageName is handed to Add as the
			' node's image, and ComponentType is only used for display.
			dName = qDCLObjectTV.Name
			dKey = qDCLObjectTV.KeyName
			imageName = qDCLObjectTV.ImageName
			Dim componentType As String
			componentType = qDCLObjectTV.ComponentType
			' add to the tree view control
			If ParentName = "" Then
				' add to root
				Dim Node1 As MSComctlLib.Node
				' This root Add sits outside any Try, so a failure here, such as a duplicate key,
				' goes straight to the caller instead of through ErrorClass.
				Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Image:=imageName, Text:=dName, key:=dKey)
				' set up the node
				With Node1
					' Add has already set the key and image; only the caption is rewritten. For
					' example, Name "ok_btn" with ComponentType "button" displays as "ok_btn
					' (button)", with two spaces before the bracket.
					.Text = dName & "  (" & componentType & ")"
					' EnsureVisible expands the node's ancestors and scrolls to it, so the
					' finished tree is left fully expanded.
					.EnsureVisible()
				End With
			Else
				Try
					Dim Node2 As MSComctlLib.Node
					' The relative argument is ParentName, which the control resolves as a node
					' key. If no node with that key has been added yet, or if dKey is already
					' taken, Add raises an error and control passes to the Catch.
					Node2 = form_main.DefInstance.tvDCLLarge.Nodes.Add(relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Image:=imageName, Text:=dName, key:=dKey, relative:=ParentName)
					' set up the node
					With Node2
						.Text = dName & "  (" & componentType & ")"
						.EnsureVisible()
					End With
				Catch
					' The Err details and a fixed label naming this module and routine are stored
					' on ErrorClass before ThrowError is called, so that call has the failure's
					' number, description and sources to work with.
					ErrorClass.ErrDescription = Err.Description
					ErrorClass.ErrIntSource = "tvDisplayLarge:tvDisplayLargeSub"
					ErrorClass.ErrNumber = Err.Number
					ErrorClass.ErrSource = Err.Source
					ErrorClass.ThrowError()
				End Try
			End If
			' insert attributes here
			Call insertAttrTV(qDCLObjectTV)
		Next I
	End Sub
	'  Insert each attribute of the DCL object into the tree view.
	Public Sub insertAttrTV(ByRef inDCLObjectAtt As attributetypes.DCLObject)
		' key holds the object's KeyName. It serves both as the relative for every attribute node
		' and as the prefix of each attribute node's own key.
		Dim key As Object
		Dim attrKey As Object
		Dim element As Object
		Dim Node1 As MSComctlLib.Node
		' tvDisplayLargeSub calls this routine right after adding the object's node, which this
		' routine needs. Without that node, every Add below would fail, and this routine has no
		' local handler.
		key = inDCLObjectAtt.KeyName
		' Check on each attribute and add to the tree view
		' if there is actually data.  Use a child relationship
		' because any specific attribute is a part of the parent
		' component.
		If inDCLObjectAtt.action <> "" Then
			' Attribute nodes are given a key and no image, so they carry no picture. An
			' empty value adds no node. Attribute children appear in the fixed order of these
			' checks, not the order they had in the definition.
			attrKey = key & "action"
			' An attribute node's key is the object key followed by the attribute name, so KeyName
			' "ok_btn" gives "ok_btnaction". Node keys must be unique across the whole tree, so no
			' other node may already use this concatenated key.
			element = "action = "
			' Add creates the child with only the "action = " prefix as its text, and the next
			' line appends the value. A value of "x" ends up displayed as "action = x".
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.action
			' EnsureVisible expands the object's node, so its attributes are shown open beneath it
			' just as the object nodes are.
			Node1.EnsureVisible()
		End If
		' Each later block repeats this pattern: the attribute name as key suffix, "name = " as
		' caption prefix, the object node as relative, the value appended, and the node made
		' visible.
		If inDCLObjectAtt.alignment <> "" Then
			attrKey = key & "alignment"
			element = "alignment = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.alignment
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.allow_accept <> "" Then
			attrKey = key & "allow_accept"
			element = "allow_accept = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.allow_accept
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.aspect_ratio <> "" Then
			attrKey = key & "aspect_ratio"
			element = "aspect_ratio = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.aspect_ratio
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.big_increment <> "" Then
			attrKey = key & "big_increment"
			element = "big_increment = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.big_increment
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.children_alignment <> "" Then
			attrKey = key & "children_alignment"
			element = "children_alignment = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.children_alignment
			Node1.EnsureVisible()
		End If
		' children_fixed_height and children_fixed_width get separate keys from fixed_height and
		' fixed_width, because each key is built from the full attribute name.
		If inDCLObjectAtt.children_fixed_height <> "" Then
			attrKey = key & "children_fixed_height"
			element = "children_fixed_height = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.children_fixed_height
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.children_fixed_width <> "" Then
			attrKey = key & "children_fixed_width"
			element = "children_fixed_width = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.children_fixed_width
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.color <> "" Then
			attrKey = key & "color"
			element = "color = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.color
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.edit_limit <> "" Then
			attrKey = key & "edit_limit"
			element = "edit_limit = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.edit_limit
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.edit_width <> "" Then
			attrKey = key & "edit_width"
			element = "edit_width = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.edit_width
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.fixed_height <> "" Then
			attrKey = key & "fixed_height"
			element = "fixed_height = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.fixed_height
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.fixed_width <> "" Then
			attrKey = key & "fixed_width"
			element = "fixed_width = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.fixed_width
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.fixed_width_font <> "" Then
			attrKey = key & "fixed_width_font"
			element = "fixed_width_font = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.fixed_width_font
			Node1.EnsureVisible()
		End If
		' height and width are checked far apart, so when both are set they are separated by every
		' attribute that sorts between them in this fixed sequence.
		If inDCLObjectAtt.height <> "" Then
			attrKey = key & "height"
			element = "height = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.height
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.initial_focus <> "" Then
			attrKey = key & "initial_focus"
			element = "initial_focus = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.initial_focus
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.is_bold <> "" Then
			attrKey = key & "is_bold"
			element = "is_bold = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.is_bold
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.is_cancel <> "" Then
			attrKey = key & "is_cancel"
			element = "is_cancel = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.is_cancel
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.is_default <> "" Then
			attrKey = key & "is_default"
			element = "is_default = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.is_default
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.is_enabled <> "" Then
			attrKey = key & "is_enabled"
			element = "is_enabled = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.is_enabled
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.is_tab_stop <> "" Then
			attrKey = key & "is_tab_stop"
			element = "is_tab_stop = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.is_tab_stop
			Node1.EnsureVisible()
		End If
		' The attribute named key is distinct from the object's KeyName. Its node key is KeyName
		' followed by "key", giving "ok_btnkey" for an object keyed "ok_btn", while its caption
		' shows the attribute's own value.
		If inDCLObjectAtt.key <> "" Then
			attrKey = key & "key"
			element = "key = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.key
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.label <> "" Then
			attrKey = key & "label"
			element = "label = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.label
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.layout <> "" Then
			attrKey = key & "layout"
			element = "layout = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.layout
			Node1.EnsureVisible()
		End If
		' The list value is shown as one string in a single node, however many entries it holds.
		If inDCLObjectAtt.list <> "" Then
			attrKey = key & "list"
			element = "list = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.list
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.max_value <> "" Then
			attrKey = key & "max_value"
			element = "max_value = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.max_value
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.min_value <> "" Then
			attrKey = key & "min_value"
			element = "min_value = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.min_value
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.mnemonic <> "" Then
			attrKey = key & "mnemonic"
			element = "mnemonic = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.mnemonic
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.multiple_select <> "" Then
			attrKey = key & "multiple_select"
			element = "multiple_select = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.multiple_select
			Node1.EnsureVisible()
		End If
		' The stored password character is displayed as plain caption text, the same as any other
		' attribute.
		If inDCLObjectAtt.password_char <> "" Then
			attrKey = key & "password_char"
			element = "password_char = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.password_char
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.small_increment <> "" Then
			attrKey = key & "small_increment"
			element = "small_increment = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.small_increment
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.tab_truncate <> "" Then
			attrKey = key & "tab_truncate"
			element = "tab_truncate = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.tab_truncate
			Node1.EnsureVisible()
		End If
		If inDCLObjectAtt.tabs <> "" Then
			attrKey = key & "tabs"
			element = "tabs = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.tabs
			Node1.EnsureVisible()
		End If
		' The value attribute's node key ends in "value", for example "ok_btnvalue". As with every
		' block here, an empty string adds no node even if the attribute was written explicitly.
		If inDCLObjectAtt.value <> "" Then
			attrKey = key & "value"
			element = "value = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.value
			Node1.EnsureVisible()
		End If
		' width is the last check, so when it is set it is the final attribute child this routine
		' adds under the object. After it the routine returns, and the caller moves on to the next
		' array element.
		If inDCLObjectAtt.width <> "" Then
			attrKey = key & "width"
			element = "width = "
			Node1 = form_main.DefInstance.tvDCLLarge.Nodes.Add(Relative:=key, Relationship:=MSComctlLib.TreeRelationshipConstants.tvwChild, Key:=attrKey, Text:=element)
			Node1.Text = element & inDCLObjectAtt.width
			Node1.EnsureVisible()
		End If
	End Sub
End Module
