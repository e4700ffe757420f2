' Sets the font style of a rich text box's current selection to one FormatOptions value, keeping
' the family and size. It leaves the text unchanged when reading the selection throws or the
' selection has no single font.
Option Strict Off
Option Explicit On 
Imports Microsoft.VisualBasic.Compatibility
Public Class cls_format_rtb
	
	Public Function FormatRTB(ByVal inRTB As System.Windows.Forms.RichTextBox, ByVal inFormatOption As FormatOptions) As Long
		
		Dim tempSelStr As String
		
		Dim tempFont As System.Drawing.Font
		
		'** Check that something is selected **
		Try
			tempSelStr = inRTB.SelectedRtf
		Catch
			FormatRTB = 0
			Exit Function
		End Try
		
		tempFont = inRTB.SelectionFont
		' A selection over more than one font or size has no single font, and keeps its style.
		If tempFont Is Nothing Then
			FormatRTB = 0
			Exit Function
		End If
		
		Select Case inFormatOption
			Case FormatOptions.FormatBold
				' Each option replaces the whole style instead of adding to it, so making italic
				' text bold gives plain bold, not bold italic.
				inRTB.SelectionFont = New System.Drawing.Font(tempFont.FontFamily, tempFont.Size, System.Drawing.FontStyle.Bold)
			Case FormatOptions.FormatItalic
				inRTB.SelectionFont = New System.Drawing.Font(tempFont.FontFamily, tempFont.Size, System.Drawing.FontStyle.Italic)
			Case FormatOptions.FormatNone
				inRTB.SelectionFont = New System.Drawing.Font(tempFont.FontFamily, tempFont.Size, System.Drawing.FontStyle.Regular)
			Case FormatOptions.FormatStrike
				inRTB.SelectionFont = New System.Drawing.Font(tempFont.FontFamily, tempFont.Size, System.Drawing.FontStyle.Strikeout)
			Case FormatOptions.FormatUnder
				inRTB.SelectionFont = New System.Drawing.Font(tempFont.FontFamily, tempFont.Size, System.Drawing.FontStyle.Underline)
		End Select
	End Function

    ''' <summary>
    ''' FormatNone is 0, which is also the value of an unset FormatOptions variable.
    ''' </summary>
    Enum FormatOptions
        FormatBold = 1
        FormatItalic = 2
        FormatStrike = 3
        FormatUnder = 4
        FormatNone = 0 'This is the reset to regular option
    End Enum
End Class
