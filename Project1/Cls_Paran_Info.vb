Option Strict Off
Option Explicit On 
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic
Public Class cls_paran_info

	Private mParanState As Integer
	
	Property ParanState() As Integer
		Get
			ParanState = mParanState
		End Get
		Set(ByVal Value As Integer)
			mParanState = Value
		End Set
	End Property
	
	''' <summary>
	''' Counts every "(" and ")" in the text, wherever they appear, and stores opens minus closes.
	''' Order is not checked: "((a)" gives 1 and shows "( +1", while ")(" gives 0 and counts as
	''' balanced.
	''' </summary>
	Function UpdateParanState(ByVal inTextStr As String, ByVal inDisplayBox As System.Windows.Forms.TextBox) As Short
		
		Dim strChar As String
		
		Dim i As Long
		
		Dim strCount As Long
		
		Dim forwardCount As Integer
		Dim backCount As Integer
		
		Dim tempStr As String
		
		tempStr = Trim(inTextStr)
		
		'*** this block of code counts the number of forward and backward  ***
		'*** paran. and calculates the paran state							***
		strCount = Len(tempStr)
		For i = 1 To strCount
			'*** get a character from the line ***
			
			strChar = Mid(tempStr, i, 1)
			
			Select Case strChar
				Case "("
					forwardCount = forwardCount + 1
				Case ")"
					backCount = backCount + 1
			End Select
			
		Next i
		
		mParanState = forwardCount - backCount
		
		'*** this block of code changes the form to show the state of the parans ***
		
		If mParanState = 0 Then
			' Balanced text shows gray. Either kind of imbalance shows BurlyWood.
			inDisplayBox.Text = "( = )"
			inDisplayBox.BackColor = System.Drawing.Color.LightGray
			
			UpdateParanState = mParanState
		ElseIf mParanState > 0 Then 
			inDisplayBox.Text = "( +" & mParanState.ToString
			inDisplayBox.BackColor = System.Drawing.Color.BurlyWood
			
			UpdateParanState = mParanState
		Else
			' A negative state shows as extra closes, so -2 displays ") +2".
			inDisplayBox.Text = ") +" & (-mParanState).ToString
			inDisplayBox.BackColor = System.Drawing.Color.BurlyWood
			
			UpdateParanState = mParanState
		End If
	End Function
End Class
