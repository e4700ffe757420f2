Option Strict Off
Option Explicit On 
Imports Microsoft.VisualBasic.Compatibility
''' <summary>
''' Loads the tip files from the quick_context folder under the application path into CommandTips,
''' AttributeTipsArray and DCLCommandTips.
''' </summary>
Public Class cls_xml
	
	''' <summary>
	''' If the file is missing or cannot be parsed, this exits before the ReDim below, so
	''' CommandTips keeps its earlier contents.
	''' </summary>
	Sub readCommandTipData()
		
		Dim xmlDocument1 As New Xml.XmlDocument			'** This is the loaded XML document **
		' With no resolver, external DTDs and entities named in the file are not fetched.
		xmlDocument1.XmlResolver = Nothing
		
		Dim contextIndexNum As Long						'** This is the number used to track the loopup index for the array structure		**
		
		Dim nodeDataIndex As CTDataIndex			'** index to the commandTip array and when to save data to		**
		
		'** Load the Lisp Commands Tips XML file **
		'*****************************************
		
		Try												'** If the lisp command tips XML file is not found **
			xmlDocument1.Load(Microsoft.VisualBasic.Compatibility.VB6.Support.GetPath & "\quick_context\autolisp_commands.xml")
		Catch
			Exit Sub
		End Try
		'*******************************************
		
		'** Root Node is <quick_context> and xml child node is <command> *
		
		contextIndexNum = -1								'** So that it will be zero after the first command **
		
		'*** Load up the array to hold all the data for the xml file
		Dim xmlNodeReader1 As New Xml.XmlNodeReader(xmlDocument1)
		
		' Clears earlier entries. One empty slot stays even if the file has no entries.
		ReDim CommandTips(0)
		
		'** Setup for the series of nodes in an XML file
		'** The node read type is the node type so based ont he node type do we do
		
		'*** read all the nodes in the document using a case structure
		While xmlNodeReader1.Read
			
			Select Case xmlNodeReader1.NodeType
				Case Xml.XmlNodeType.Element
					'** This is the start of a new node.  Node Element is the start of an node (e.g. <command>readfirstchid</command>).  **
					
					Select Case xmlNodeReader1.Name
						' Each quick_context element starts a new entry, so three of them fill
						' indices 0 to 2. Data elements must come after one so the index has moved
						' off -1.
						Case "quick_context"
							'** This is the start of a new external command for the DCL-Maker v1 lisp function context sensitive help **
							contextIndexNum = contextIndexNum + 1
							nodeDataIndex = CTDataIndex.SetAsNone
							
							ReDim Preserve CommandTips(contextIndexNum)
						Case "command"
							'** Start of the Commmand Data for the command (this is the command directon name itself)
							'** It was not node 0 because this includes node 0 and 2 nodes it contains
							'*** Set variable to track when to save text input into the command tips array
							nodeDataIndex = CTDataIndex.StrCommand
						Case "description"
							nodeDataIndex = CTDataIndex.StrDescription
						Case "lengthydescrip"
							nodeDataIndex = CTDataIndex.StrLengthyDescrip
						Case "commandsyntax"
							nodeDataIndex = CTDataIndex.StrCommandSyntax
						' Any other element stops storage, so its text is not written into the
						' current entry.
						Case Else
							'** Other name of nodes should not interfere with what is being stored in data **
							nodeDataIndex = CTDataIndex.SetAsNone
					End Select
				' Text goes to the field of the last known element opened. A repeated field within
				' one entry keeps its last value.
				Case Xml.XmlNodeType.Text
					'** THis node is the for the text data of each node.
					
					Select Case nodeDataIndex
						Case CTDataIndex.StrCommand
							CommandTips(contextIndexNum).CommandName = xmlNodeReader1.Value
						Case CTDataIndex.StrDescription
							CommandTips(contextIndexNum).DescriptionStr = xmlNodeReader1.Value
						Case CTDataIndex.StrLengthyDescrip
							CommandTips(contextIndexNum).LengthyDescription = xmlNodeReader1.Value
						Case CTDataIndex.StrCommandSyntax
							CommandTips(contextIndexNum).CommandSyntax = xmlNodeReader1.Value
					End Select
			End Select
		End While
	End Sub
	
	''' <summary>
	''' SetAsNone is 0, the default, so nothing is stored until a known element opens.
	''' </summary>
	Private Enum CTDataIndex
		SetAsNone = 0
		StrCommand = 1
		StrDescription = 2
		StrLengthyDescrip = 3
		StrCommandSyntax = 4
	End Enum
	
	''' <summary>
	''' Fields are assigned by the position of Text nodes, not by element name. Every four Text
	''' nodes make one tip, in the order Example, Tip, Paranthesis, DefaultStr. The 9th Text node
	''' becomes the Example of tip 2.
	''' </summary>
	Sub readAttTipData()
		
		'** Load the Attribute Tips XML file **
		
        Dim xmlDocument1 As New Xml.XmlDocument
        xmlDocument1.XmlResolver = Nothing
        ' There is no Try here, so a missing or invalid file raises to the caller.
        xmlDocument1.Load(Microsoft.VisualBasic.Compatibility.VB6.Support.GetPath & "\quick_context\dcl_attributes.xml")

        '*** Load up the array to hold all the data for the xml file
		Dim xmlNodeReader1 As New Xml.XmlNodeReader(xmlDocument1)
		
		'** Back up to an earlier version that did not use the tool tip name as the first name **
		Dim nodeCountNum As Short 'up to 5 for now.  Node 0 is the node itself with no text **
		' AttributeTipsArray is not resized here, so it must already hold every tip in the file.
		Dim toolTipCountNum As Long ' up to 70 for now (so that it will hold the new tips
		
		nodeCountNum = 0
		toolTipCountNum = 0
		
		Do While xmlNodeReader1.Read
			
			Select Case xmlNodeReader1.NodeType
				Case Xml.XmlNodeType.Text
					
					'** depends on what node it is with a count
					nodeCountNum = nodeCountNum + 1
					' Each field must hold text. An empty element yields no Text node and shifts
					' every later value into the next field.
					If nodeCountNum > 4 Then
						nodeCountNum = 1
						toolTipCountNum = toolTipCountNum + 1
					End If
					
					'** Set up variables or data **
					Select Case nodeCountNum
						Case 1
							AttributeTipsArray(toolTipCountNum).Example = xmlNodeReader1.Value
						Case 2
							AttributeTipsArray(toolTipCountNum).Tip = xmlNodeReader1.Value
						Case 3
							' The text must convert with CBool, such as "True", "False" or a
							' number. Other text throws.
							AttributeTipsArray(toolTipCountNum).Paranthesis = CBool(Trim(xmlNodeReader1.Value))
						Case 4
							AttributeTipsArray(toolTipCountNum).DefaultStr = xmlNodeReader1.Value
					End Select
			End Select
		Loop 
	End Sub
	
    ''' <summary>
    ''' Same reading rules as readCommandTipData, but reads dcl_commands.xml into DCLCommandTips.
    ''' </summary>
    Sub readDCLCommandTipData()

        Dim xmlDocument1 As New Xml.XmlDocument			'** This is the loaded XML document **
        xmlDocument1.XmlResolver = Nothing

        Dim contextIndexNum As Long						'** This is the number used to track the loopup index for the array structure		**

        Dim nodeDataIndex As CTDataIndex			'** index to the commandTip array and when to save data to		**

        '** Load the DCL Commands Tips XML file **
        '*****************************************

        Try												'** If the DCL command tips XML file is not found **
            xmlDocument1.Load(Microsoft.VisualBasic.Compatibility.VB6.Support.GetPath & "\quick_context\dcl_commands.xml")
        Catch
            Exit Sub
        End Try
        '*******************************************

        '** Root Node is <quick_context> and xml child node is <command> *

        contextIndexNum = -1								'** So that it will be zero after the first command **

        '*** Load up the array to hold all the data for the xml file
        Dim xmlNodeReader1 As New Xml.XmlNodeReader(xmlDocument1)

        ReDim DCLCommandTips(0)

        '** Setup for the series of nodes in an XML file
        '** The node read type is the node type so based ont he node type do we do

        '*** read all the nodes in the document using a case structure
        While xmlNodeReader1.Read

            Select Case xmlNodeReader1.NodeType
                Case Xml.XmlNodeType.Element
                    '** This is the start of a new node.  Node Element is the start of an node (e.g. <command>readfirstchid</command>).  **

                    Select Case xmlNodeReader1.Name
                        Case "quick_context"
                            '** This is the start of a new external command for the DCL-Maker v1 lisp function context sensitive help **
                            contextIndexNum = contextIndexNum + 1
                            nodeDataIndex = CTDataIndex.SetAsNone

                            ReDim Preserve DCLCommandTips(contextIndexNum)
                        Case "command"
                            '** Start of the Commmand Data for the command (this is the command directon name itself)
                            '** It was not node 0 because this includes node 0 and 2 nodes it contains
                            '*** Set variable to track when to save text input into the command tips array
                            nodeDataIndex = CTDataIndex.StrCommand
                        Case "description"
                            nodeDataIndex = CTDataIndex.StrDescription
                        Case "lengthydescrip"
                            nodeDataIndex = CTDataIndex.StrLengthyDescrip
                        Case "commandsyntax"
                            nodeDataIndex = CTDataIndex.StrCommandSyntax
                        Case Else
                            '** Other name of nodes should not interfere with what is being stored in data **
                            nodeDataIndex = CTDataIndex.SetAsNone
                    End Select
                Case Xml.XmlNodeType.Text
                    '** THis node is the for the text data of each node.

                    Select Case nodeDataIndex
                        Case CTDataIndex.StrCommand
                            DCLCommandTips(contextIndexNum).CommandName = xmlNodeReader1.Value
                        Case CTDataIndex.StrDescription
                            DCLCommandTips(contextIndexNum).DescriptionStr = xmlNodeReader1.Value
                        Case CTDataIndex.StrLengthyDescrip
                            DCLCommandTips(contextIndexNum).LengthyDescription = xmlNodeReader1.Value
                        Case CTDataIndex.StrCommandSyntax
                            DCLCommandTips(contextIndexNum).CommandSyntax = xmlNodeReader1.Value
                    End Select
            End Select
        End While
    End Sub
	
End Class
