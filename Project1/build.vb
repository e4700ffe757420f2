' Turns the shared list of dialog objects in variables.DCLObjectArray into indented DCL text lines
' in variables.DCLLines, and writes a fixed Lisp launcher for the dialog into variables.LispLines.
' buildDCL walks the objects in array order. For each one it writes a header line and one line per
' non-empty attribute, then writes closing braces. The braces come from a stack of open container
' Index values, which is checked against the next object's Index. BuildLISP reads only
' variables.DialogName and variables.DCLFileInfo.FileNameStr. Both subs fill their arrays from
' index 1 and leave index 0 unused, so callers read from 1 up to the upper bound.
Option Strict Off
Option Explicit On 
Module build
	''' <summary>
	''' Rebuilds variables.DCLLines on every call, and all counters are locals that start at zero.
	''' DCLLineQty is both the number of lines written and the index of the last one, so each line
	''' is made in three steps: increment, ReDim Preserve, then append tabs and text. Example: a
	''' container with Index 1 and a label, then ok_cancel with Index 2. The output is a one-tab
	''' header, a two-tab label line, a one-tab "ok_cancel ; " line and "}".
	''' </summary>
	Public Sub buildDCL()
		Dim DCLObjectNdx As Short
		Dim DCLObject As attributetypes.DCLObject
		Dim NextDCLObject As attributetypes.DCLObject
		Dim action As String
		Dim alignment As String
		Dim allow_accept As String
		Dim aspect_ratio As String
		Dim big_increment As String
		Dim ComponentType As String
		Dim children_alignment As String
		Dim children_fixed_height As String
		Dim children_fixed_width As String
		Dim color As String
		Dim edit_limit As String
		Dim edit_width As String
		Dim fixed_height As String
		Dim fixed_width As String
		Dim fixed_width_font As String
		Dim height As String
		Dim initial_focus As String
		Dim is_bold As String
		Dim is_cancel As String
		Dim is_default As String
		Dim is_enabled As String
		Dim is_tab_stop As String
		Dim key As String
		Dim label As String
		Dim layout As String
		Dim list As String
		Dim max_value As String
		Dim min_value As String
		Dim mnemonic As String
		Dim multiple_select As String
		Dim password_char As String
		Dim small_increment As String
		Dim tab_truncate As String
		Dim tabs As String
		Dim value As String
		Dim width As String
		Dim aa As Short
		' curOpenContainerNdx walks the stack from the top down. NextOpenContainerNdx is both the
		' live count and the top slot of openContainerArray. openContainerQty holds that count as
		' it was before closing starts, so pops during the scan do not shorten the loop.
		Dim curOpenContainerNdx As Short
		Dim NextOpenContainerNdx As Short
		Dim openContainerArray() As Short ' the Index of each container still open
		Dim openContainerQty As Short
		Dim JJ As Short
		Dim DCLLineQty As Short
		' IndentQty is the number of leading tabs. It goes up before each container header is
		' written and down once for each closing brace emitted between objects.
		Dim IndentQty As Short
		Dim OpensContainer As Boolean
		Dim DCLObjectQty As Short
		
		' Shrinks the shared array to a single slot so lines from an earlier call do not remain.
		' Slot 0 is never written. Unset String slots are Nothing, which the & operator treats as
		' empty when tabs are appended.
		ReDim variables.DCLLines(0)
		
		DCLObjectQty = variables.DCLObjectQty
		' Objects are read from index 1. When the quantity is 0 the loop body never runs and
		' DCLLines keeps only slot 0.
		For DCLObjectNdx = 1 To DCLObjectQty
			DCLObject = variables.DCLObjectArray(DCLObjectNdx)
			
			'    SEE IF THE CURRENT LINE WILL GET TEXT AFTER A COMMA (IF LAYOUTING) OR
			'    A SEMI WHEN FINISHED BUILDING THE STRING BELOW
			ComponentType = DCLObject.ComponentType
			
			
			Select Case ComponentType
				
				' Predefined tiles produce a single "name ; " line at the current indent. They
				' never go on the container stack, so no brace is ever emitted for them.
				Case "errtile", "ok_only", "ok_cancel", "ok_cancel_help", "ok_cancel_help_errtile", "ok_cancel_help_info", "spacer_0", "spacer_1"
					DCLLineQty = DCLLineQty + 1
					ReDim Preserve variables.DCLLines(DCLLineQty)
					For aa = 1 To IndentQty
						variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
					Next aa
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & DCLObject.ComponentType & " ; "
					OpensContainer = False
				' A codeline gets an unindented line set to empty, so the value branch further
				' down can put its raw text there.
				Case "codeline" ' HERE IT WAS PREVIOUSLY SPACER_0
					' NOTHING FROM "AFTER" PREVIOUS LINE SHOULD COME AFTER THIS
					DCLLineQty = DCLLineQty + 1
					ReDim Preserve variables.DCLLines(DCLLineQty)
					variables.DCLLines(DCLLineQty) = ""
					OpensContainer = False
				Case Else
					' The indent rises before the header is written. A top-level container header
					' therefore gets one tab and its attributes get two, and a tile that follows
					' inside it also gets one tab.
					IndentQty = IndentQty + 1
					DCLLineQty = DCLLineQty + 1
					ReDim Preserve variables.DCLLines(DCLLineQty)
					For aa = 1 To IndentQty
						variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
					Next aa
					' The brace left open here is closed by the stack logic below, once a later
					' object's Index is not above this object's Index.
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & " : " & DCLObject.ComponentType & " { "
					OpensContainer = True
			End Select
			
			' Each attribute is copied to a local so the blocks below can test it for empty. An
			' empty attribute emits no line at all.
			action = DCLObject.action
			alignment = DCLObject.alignment
			allow_accept = DCLObject.allow_accept
			aspect_ratio = DCLObject.aspect_ratio
			big_increment = DCLObject.big_increment
			children_alignment = DCLObject.children_alignment
			children_fixed_height = DCLObject.children_fixed_height
			children_fixed_width = DCLObject.children_fixed_width
			color = DCLObject.color
			edit_limit = DCLObject.edit_limit
			edit_width = DCLObject.edit_width
			fixed_height = DCLObject.fixed_height
			fixed_width = DCLObject.fixed_width
			fixed_width_font = DCLObject.fixed_width_font
			height = DCLObject.height
			initial_focus = DCLObject.initial_focus
			is_bold = DCLObject.is_bold
			is_cancel = DCLObject.is_cancel
			is_default = DCLObject.is_default
			is_enabled = DCLObject.is_enabled
			is_tab_stop = DCLObject.is_tab_stop
			key = DCLObject.key
			label = DCLObject.label
			layout = DCLObject.layout
			list = DCLObject.list
			max_value = DCLObject.max_value
			min_value = DCLObject.min_value
			mnemonic = DCLObject.mnemonic
			multiple_select = DCLObject.multiple_select
			password_char = DCLObject.password_char
			small_increment = DCLObject.small_increment
			tab_truncate = DCLObject.tab_truncate
			tabs = DCLObject.tabs
			value = DCLObject.value
			width = DCLObject.width
			
			' REALIGNED THESE IFS
			action = Trim(action)
			' Only action is trimmed, so an action of just spaces is skipped. Every other
			' attribute is tested as stored, so a value made only of spaces still produces a line.
			If action <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				' Attribute lines get IndentQty tabs plus one more, which puts them one level
				' inside their header. The text goes in verbatim, so any quotes DCL needs must
				' already be part of the stored value.
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "action = " & action & " ;"
			End If
			
			' Every block from here repeats the same pattern. The blocks run in alphabetical order
			' of attribute name, and that is the order the lines appear inside each tile's braces.
			If alignment <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "alignment = " & alignment & " ;"
			End If
			
			If allow_accept <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "allow_accept = " & allow_accept & " ;"
			End If
			
			If aspect_ratio <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "aspect_ratio = " & aspect_ratio & " ;"
			End If
			
			If big_increment <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "big_increment = " & big_increment & " ;"
			End If
			
			If children_alignment <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "children_alignment = " & children_alignment & " ;"
			End If
			
			If children_fixed_height <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "children_fixed_height = " & children_fixed_height & " ;"
			End If
			
			If children_fixed_width <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "children_fixed_width = " & children_fixed_width & " ;"
			End If
			
			If color <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "color = " & color & " ;"
			End If
			
			If edit_limit <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "edit_limit = " & edit_limit & " ;"
			End If
			
			If edit_width <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "edit_width = " & edit_width & " ;"
			End If
			
			If fixed_height <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "fixed_height = " & fixed_height & " ;"
			End If
			
			If fixed_width <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "fixed_width = " & fixed_width & " ;"
			End If
			
			If fixed_width_font <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "fixed_width_font = " & fixed_width_font & " ;"
			End If
			
			If height <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "height = " & height & " ;"
			End If
			
			If initial_focus <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "initial_focus = " & initial_focus & " ;"
			End If
			
			If is_bold <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "is_bold = " & is_bold & " ;"
			End If
			
			If is_cancel <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "is_cancel = " & is_cancel & " ;"
			End If
			
			If is_default <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "is_default = " & is_default & " ;"
			End If
			
			If is_enabled <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "is_enabled = " & is_enabled & " ;"
			End If
			
			If is_tab_stop <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "is_tab_stop = " & is_tab_stop & " ;"
			End If
			
			If key <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "key = " & key & " ;"
			End If
			
			If label <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "label = " & label & " ;"
			End If
			
			If layout <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "layout = " & layout & " ;"
			End If
			
			If list <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "list = " & list & " ;"
			End If
			
			If max_value <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "max_value = " & max_value & " ;"
			End If
			
			If min_value <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "min_value = " & min_value & " ;"
			End If
			
			If mnemonic <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "mnemonic = " & mnemonic & " ;"
			End If
			
			If multiple_select <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "multiple_select = " & multiple_select & " ;"
			End If
			
			If password_char <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "password_char = " & password_char & " ;"
			End If
			
			If small_increment <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "small_increment = " & small_increment & " ;"
			End If
			
			If tab_truncate <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "tab_truncate = " & tab_truncate & " ;"
			End If
			
			If tabs <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "tabs = " & tabs & " ;"
			End If
			
			' For a codeline the stored text is written as the current last line, with no indent
			' and no "value =" prefix. That last line is the codeline's blank line only when no
			' earlier attribute block has added a line after it.
			If value <> "" Then
				
				Select Case ComponentType
					Case "codeline"
						variables.DCLLines(DCLLineQty) = value
					Case Else
						DCLLineQty = DCLLineQty + 1
						ReDim Preserve variables.DCLLines(DCLLineQty)
						For aa = 1 To IndentQty
							variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
						Next aa
						variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "value = " & value & " ;"
				End Select
			End If
			
			' width is tested after value, so a width line still follows a codeline's raw text if
			' width is set.
			If width <> "" Then
				DCLLineQty = DCLLineQty + 1
				ReDim Preserve variables.DCLLines(DCLLineQty)
				For aa = 1 To IndentQty
					variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab
				Next aa
				variables.DCLLines(DCLLineQty) = variables.DCLLines(DCLLineQty) & vbTab & "width = " & width & " ;"
			End If
			
			' The live variables.DCLObjectQty is compared here. Braces are closed by looking one
			' object ahead: each open container whose Index is not below the next object's Index
			' gets a "}" line before the next object is written.
			If DCLObjectNdx < variables.DCLObjectQty Then
				NextDCLObject = variables.DCLObjectArray(DCLObjectNdx + 1)
				' The stack holds the Index of every container still open. openContainerArray(0) is
				' never pushed, so it keeps the Short default of 0.
				If OpensContainer = True Then
					' The push happens after this object's attribute lines are written. That way
					' the container is already on the stack when the scan decides whether the next
					' object still belongs inside it.
					NextOpenContainerNdx = NextOpenContainerNdx + 1
					ReDim Preserve openContainerArray(NextOpenContainerNdx)
					openContainerArray(NextOpenContainerNdx) = DCLObject.Index
				End If
				
				openContainerQty = NextOpenContainerNdx
				' Under Option Strict Off a nonzero Short counts as True. The closing scan
				' therefore runs only when at least one container is open.
				If openContainerQty Then
					
					' Scans from the top of the stack down. Example: open Index values 1 and 3,
					' and the next Index is 2. Index 3 closes with one brace and the indent drops
					' by one, while Index 1 stays open because 1 is below 2.
					For curOpenContainerNdx = openContainerQty To 0 Step -1
						If openContainerArray(curOpenContainerNdx) >= NextDCLObject.Index Then
							DCLLineQty = DCLLineQty + 1
							ReDim Preserve variables.DCLLines(DCLLineQty)
							' Closing braces are written with no tabs, whatever the nesting depth.
							variables.DCLLines(DCLLineQty) = "}"
							NextOpenContainerNdx = NextOpenContainerNdx - 1
							IndentQty = IndentQty - 1
						End If
					Next curOpenContainerNdx
					' Cuts the stack down to the remaining count, which drops the entries popped
					' from the top during the scan.
					ReDim Preserve openContainerArray(NextOpenContainerNdx)
				End If ' openContainerQty
			Else
				' NEED TO ADD CLOSING BRACES HERE DUH
				If OpensContainer = True Then
					' The final object still pushes itself if it opens a container, so its brace
					' is counted in the loop below.
					NextOpenContainerNdx = NextOpenContainerNdx + 1
					ReDim Preserve openContainerArray(NextOpenContainerNdx)
					openContainerArray(NextOpenContainerNdx) = DCLObject.Index
				End If
				
				' With no next object to compare against, one "}" line is written for each entry
				' still on the stack. IndentQty is left as it is because no further line uses it.
				For JJ = 1 To NextOpenContainerNdx
					DCLLineQty = DCLLineQty + 1
					ReDim Preserve variables.DCLLines(DCLLineQty)
					variables.DCLLines(DCLLineQty) = "}"
				Next JJ
			End If
		Next DCLObjectNdx
		
	End Sub
	
	''' <summary>
	''' Writes a fixed seven-line Lisp command into variables.LispLines, slots 1 to 7. LispLineNdx
	''' is a local starting at 0, and the first ReDim Preserve cuts any longer earlier array down to
	''' two slots. Repeated calls therefore rewrite the same lines, and slot 0 keeps whatever it
	''' held before.
	''' </summary>
	Public Sub BuildLISP()
		Dim LispLineNdx As Short
		
		LispLineNdx = LispLineNdx + 1
		ReDim Preserve variables.LispLines(LispLineNdx)
		' The command name is "c:" followed by DialogName. The open parenthesis of defun stays
		' open until the last line closes it.
		variables.LispLines(LispLineNdx) = "(defun c:" & variables.DialogName & "()"
		
		LispLineNdx = LispLineNdx + 1
		ReDim Preserve variables.LispLines(LispLineNdx)
		' Each doubled quote in the VB literal emits one quote character, so the file name ends up
		' inside a Lisp string. load_dialog's result is kept in dcl_id, which new_dialog and
		' unload_dialog both use.
		variables.LispLines(LispLineNdx) = "(setq dcl_id (load_dialog """ & variables.DCLFileInfo.FileNameStr & """" & "))"
		
		LispLineNdx = LispLineNdx + 1
		ReDim Preserve variables.LispLines(LispLineNdx)
		' new_dialog looks up the dialog named DialogName in the loaded file. The if is left open
		' here so the next line becomes its then-branch.
		variables.LispLines(LispLineNdx) = "(if (not (new_dialog """ & variables.DialogName & """" & " dcl_id))"
		
		LispLineNdx = LispLineNdx + 1
		ReDim Preserve variables.LispLines(LispLineNdx)
		' The second closing parenthesis ends the if. Because of that, exit runs only when
		' new_dialog fails, and start_dialog is reached only after it succeeds.
		variables.LispLines(LispLineNdx) = "(exit))"
		
		LispLineNdx = LispLineNdx + 1
		ReDim Preserve variables.LispLines(LispLineNdx)
		' start_dialog shows the dialog and returns when it closes. Only after that is the loaded
		' file released on the next line.
		variables.LispLines(LispLineNdx) = "(start_dialog)"
		
		LispLineNdx = LispLineNdx + 1
		ReDim Preserve variables.LispLines(LispLineNdx)
		variables.LispLines(LispLineNdx) = "(unload_dialog dcl_id)"
		
		LispLineNdx = LispLineNdx + 1
		ReDim Preserve variables.LispLines(LispLineNdx)
		' princ lets the command finish without echoing a return value, and the extra parenthesis
		' closes the defun opened on the first line.
		variables.LispLines(LispLineNdx) = "(princ))"
		
	End Sub
End Module
