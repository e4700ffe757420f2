Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Module mod_richtext
	
	''' <summary>
	''' Joins DCLLines into rtb_code with CRLF between lines, asking first before replacing
	''' non-blank text. Index 0 is never used, and lines start at 1.
	''' </summary>
	Public Sub writeRTB_DCL()
		Dim lUBound, i As Long
		
		
		
        ' Whitespace-only text counts as empty and is replaced without asking.
        If Trim(form_main.DefInstance.rtb_code.Text) <> "" Then
			Dim response As MsgBoxResult = VB.MsgBox("Building the DCL code will overwrite the your current DCL code.  Do you want to proceed?", MsgBoxStyle.YesNo, "Overwrite Code?")
			If response = MsgBoxResult.No Then
				Exit Sub
			End If
		End If
		
		Try 
			' UBound throws when DCLLines has not been created. The box is then cleared, even
			' though the user has already agreed.
			lUBound = UBound(DCLLines)
		Catch 
			form_main.DefInstance.rtb_code.Text = ""
			Exit Sub
		End Try
		
		' An upper bound of 0 means only the unused slot 0 exists, so there are no lines to write.
		If lUBound = 0 Then
            form_main.DefInstance.rtb_code.Text = ""
			Exit Sub
		End If
		
        ' For DCLLines(1)="a" and DCLLines(2)="b" the box holds "a" & vbCrLf & "b", with no
        ' trailing line break.
        form_main.DefInstance.rtb_code.Text = DCLLines(1)
		For i = 2 To lUBound
            form_main.DefInstance.rtb_code.Text = form_main.DefInstance.rtb_code.Text & vbCrLf & DCLLines(i)
		Next i

        ' Reached only when code was written, since the early exits skip this update.
        DisplayInfoClass.SetDCLCodeInfo(True)
    End Sub
	
	''' <summary>
	''' Same steps as writeRTB_DCL, applied to LispLines and rtb_lispcode.
	''' </summary>
	Public Sub writeRTB_LISP()
		Dim lUBound, i As Long
		
		
		
        If Trim(form_main.DefInstance.rtb_lispcode.Text) <> "" Then
			Dim response As MsgBoxResult = VB.MsgBox("Generating Lisp Template Code will overwrite the your current Lisp code.  Do you want to proceed?", MsgBoxStyle.YesNo, "Overwrite Code?")
			If response = MsgBoxResult.No Then
				Exit Sub
			End If
		End If
		
		Try 
			lUBound = UBound(LispLines)
		Catch 
            form_main.DefInstance.rtb_lispcode.Text = ""
			Exit Sub
		End Try
		
		If lUBound = 0 Then
            form_main.DefInstance.rtb_lispcode.Text = ""
			Exit Sub
		End If
		
        form_main.DefInstance.rtb_lispcode.Text = LispLines(1)
		For i = 2 To lUBound
            form_main.DefInstance.rtb_lispcode.Text = form_main.DefInstance.rtb_lispcode.Text & vbCrLf & LispLines(i)
		Next i
		
		DisplayInfoClass.SetLISPFIleInfo(LispFileInfo.FileNameStr)
    End Sub
	
	Public Function ParanthesisCheck(ByVal inRichTextBox As System.Windows.Forms.RichTextBox, ByVal startParanIndex As Short, Optional ByVal resetFlag As Boolean = False, Optional ByVal MatchChar As Integer = 1) As Short

        'The function checks to see if the paranthesis are balanced.  The inputs
        'are a richtextbox component to check, (rtbcode in this case) and a
        'starting Paranthesis index for start location rather than searching the
        'whole text.  (the startparanindex is which opening paranthesis to start
        'at; not the start of the whole text.)  The optional input is a boolean flag,
        'when it is false the first matched set is colored red, when it is true
        'the first matched set is reset to black.

        'startParanIndex 0 is the first opening paranthesis.  If there are no
        'more opening paranthesis than startParanIndex, this function returns -1.
        'Otherwise it returns zero.

        Dim testString As String
        Dim curChar As String
        Dim lenOfCode As Integer
        Dim i As Integer
        Dim numOfOpenParan As Short
        Dim foundFirstMatchFlag As Boolean
        Dim myFont As Font
        Dim leftParan As String
        Dim rightParan As String

        Select Case MatchChar
            Case 1 '( or )
                leftParan = "("
                rightParan = ")"
            Case 2 '{ or }
                leftParan = "{"
                rightParan = "}"
        End Select

        foundFirstMatchFlag = False
        testString = inRichTextBox.Text
        lenOfCode = Len(testString)

        ' An empty box returns 0 without touching any formatting.
        If lenOfCode = 0 Then
            Exit Function
        End If


        'skip ahead to the opening paranthesis given by startParanIndex, 0 being the first
        i = 0
        ' Find takes and returns zero-based positions while Mid is one-based. Setting i to the
        ' found index plus 1 makes it both the next search start and this bracket's Mid position:
        ' for "a(b)" Find returns 1, and at i = 2 Mid gives "(".
        ' An index below 0 counts as the first opening paranthesis.
        For counter As Integer = 0 To System.Math.Max(startParanIndex, 0)
            'Find the next paranthesis
            i = inRichTextBox.Find(leftParan, i, RichTextBoxFinds.None)
            If i < 0 Then
                ParanthesisCheck = -1
                Exit Function
            Else
                i += 1
            End If
        Next counter

        ' The scan starts on the chosen opening bracket, so depth is 1 after the first character
        ' and returns to 0 only at its matching close. With no match, only the opening bracket is
        ' marked.
        For counter As Integer = i To lenOfCode
            curChar = Mid(testString, counter, 1)
            Select Case curChar
                Case leftParan
                    numOfOpenParan += 1
                    If Not foundFirstMatchFlag Then
                        'Select the paranthesis and set the color/style
                        inRichTextBox.SelectionStart = counter - 1 'counter is 1 greater
                        inRichTextBox.SelectionLength = 1
                        myFont = inRichTextBox.SelectionFont
                        If resetFlag = False Then
                            inRichTextBox.SelectionColor = System.Drawing.Color.Red
                        ElseIf resetFlag = True Then
                            inRichTextBox.SelectionColor = System.Drawing.Color.Black
                        End If
                        ' Bold is applied in both modes, so a reset turns the bracket black but
                        ' leaves it bold.
                        inRichTextBox.SelectionFont = New System.Drawing.Font(myFont.FontFamily, myFont.Size, System.Drawing.FontStyle.Bold)
                        foundFirstMatchFlag = True
                    End If
                Case rightParan
                    numOfOpenParan -= 1
            End Select
            If numOfOpenParan = 0 Then
                ' Leaves the selection, and the caret, on the closing bracket.
                inRichTextBox.SelectionStart = counter - 1 'counter is 1 greater
                inRichTextBox.SelectionLength = 1
                myFont = inRichTextBox.SelectionFont
                If resetFlag = False Then
                    inRichTextBox.SelectionColor = System.Drawing.Color.Red
                ElseIf resetFlag = True Then
                    inRichTextBox.SelectionColor = System.Drawing.Color.Black
                End If
                inRichTextBox.SelectionFont = New System.Drawing.Font(myFont.FontFamily, myFont.Size, System.Drawing.FontStyle.Bold)
                'found the matching paranthesis  Exit out.
                Exit For
            End If
        Next counter

    End Function
End Module
