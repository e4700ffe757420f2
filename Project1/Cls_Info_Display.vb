Option Strict Off
Option Explicit On 
Imports Microsoft.VisualBasic.Compatibility
''' <summary>
''' Builds the status label from separate pieces. Every setter rebuilds the whole text from all of
''' them.
''' </summary>
Public Class cls_info_display

	'* These variables store the various bits of information about the current DCL-Maker 
	'* file to display in the appropriate areas.  Each time a change is saved to any of these
	'* variables, the function that updates the display is called.

	Private mVDCLFileInfo As String
	Private mLISPFileInfo As String
	Private mDCLFileInfo As String
	Private mJNotesFileInfo As String
	Private mLISPCodeInfo As String
	Private mDCLCodeInfo As String
    Private mPrintCodeInfo As String
	Private mDisplayText As String
    Private Const Const_Seperator As String = " | "

	'*** Variables to interact with class ***

    Private displayLabel As System.Windows.Forms.Label

	'** Sub to set varibles and update display **
	Sub SetVDCLFileInfo(ByVal inFileNameStr As String)
		mVDCLFileInfo = "VisualDCL file: " & inFileNameStr
        UpDateDisplay()
	End Sub
	
	Sub SetDCLFileInfo(ByVal inFileNameStr As String)
		mDCLFileInfo = "DCL file: " & inFileNameStr
        UpDateDisplay()
	End Sub
	
	Sub SetDCLCodeInfo(ByVal inCurrentFlag As Boolean)
		If inCurrentFlag = False Then
			mDCLCodeInfo = ">>You may need to 'Build DCL Code' again.<<"
		ElseIf inCurrentFlag = True Then 
			mDCLCodeInfo = "The displayed DCL code is current."
		End If
        UpDateDisplay()
	End Sub
	
	Sub SetLISPFIleInfo(ByVal inFileNameStr As String)
		If inFileNameStr = "" Then
			mLISPFileInfo = "Your LISP code needs to be saved to a file."
		Else
			mLISPFileInfo = "LISP file: " & inFileNameStr
		End If
        UpDateDisplay()
	End Sub
	
	Sub SetLISPCodeInfo(ByVal inMatchFlag As Boolean)
		If inMatchFlag = False Then
			' The print status is cleared, so only this warning shows on the second line. The
			' trailing spaces keep any later print message apart from it.
			mLISPCodeInfo = ">>Your LISP code has mismatched parenthesis.<<  "
            mPrintCodeInfo = ""
		ElseIf inMatchFlag = True Then 
			' Empty text lets the print message start the second line.
			mLISPCodeInfo = ""
		End If
        UpDateDisplay()
	End Sub
	
	Sub SetJNotesFileInfo(ByVal inFileNameStr As String)
		mJNotesFileInfo = "Jot Notes file: " & inFileNameStr
		UpDateDisplay()
	End Sub
	
    Enum PrintResults
        ErrorPrinting = 0
        SuccessPrinting = 1
    End Enum

    Sub SetPrintCodeInfo(ByVal inPrintResults As PrintResults)
        Select Case inPrintResults
            Case PrintResults.SuccessPrinting
                mPrintCodeInfo = "Your print job has been sent."
            Case PrintResults.ErrorPrinting
                mPrintCodeInfo = "There was an error with the print job."
        End Select
        UpDateDisplay()
    End Sub

	'**** Set up the display box (form_vdcl_maker.lbl_info) to use in the class. ***
    Function InitDisplayBox(ByVal inLabel As System.Windows.Forms.Label) As Boolean

        ' Until this runs, displayLabel is Nothing. Updates then change only mDisplayText, because
        ' the Try blocks swallow the error.
        displayLabel = inLabel

    End Function

	'** Puts together the display text from the variables and updates the display
	Function UpDateDisplay()
		
		' The file pieces and code status form line one, joined by " | ". The LISP warning and
		' print result form line two. Unset pieces join as empty text, so with only the VisualDCL
		' name set the line reads "VisualDCL file: a.vdcl |  |  |  | ".
		mDisplayText = mVDCLFileInfo & Const_Seperator & mDCLFileInfo & Const_Seperator & mLISPFileInfo & Const_Seperator & mJNotesFileInfo & Const_Seperator & mDCLCodeInfo & vbNewLine & mLISPCodeInfo & mPrintCodeInfo
		Try
			displayLabel.Text = mDisplayText
		Catch
		End Try

	End Function
	
	'** The current display text
	Property DisplayText() As String
		Get
			DisplayText = mDisplayText
		End Get
		Set(ByVal Value As String)
			' Setting this does not refresh the label.
			mDisplayText = Value
		End Set
	End Property
	
	''' <summary>
	''' Replaces the whole display without UpDateDisplay. The LISP text set here stays in later
	''' updates until SetLISPFIleInfo runs.
	''' </summary>
	Sub SetStartupInfo()
		mLISPFileInfo = "You have not created a LISP file."
		mDisplayText = "Ready to Start a New VisualDCL File.  Select 'New' from the 'VDCL File' pulldown menu. | " & mLISPFileInfo
		Try
			displayLabel.Text = mDisplayText
		Catch
		End Try
	End Sub
End Class
