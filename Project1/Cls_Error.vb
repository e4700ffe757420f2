' Collects the details of an error and reports them: ThrowError shows them in a new error form and
' appends them to vdcl_err.log. Callers such as cls_printing.GoPrint set all four properties first
' and call ThrowError last, because the message is built from the fields as they are at that
' moment.
Option Strict Off
Option Explicit On 
Imports Microsoft.VisualBasic.Compatibility
Public Class cls_error
	Private mErrNumber As Long
	Private mErrSource As String
	Private mErrDescription As String
	Private mErrIntSource As String

	Public Property ErrNumber() As Long
		Get
			ErrNumber = mErrNumber
		End Get
		Set(ByVal Value As Long)
			mErrNumber = Value
		End Set
	End Property
	
	Public Property ErrSource() As String
		Get
			ErrSource = mErrSource
		End Get
		Set(ByVal Value As String)
			mErrSource = Value
		End Set
	End Property
	
	Public Property ErrDescription() As String
		Get
			ErrDescription = mErrDescription
		End Get
		Set(ByVal Value As String)
			mErrDescription = Value
		End Set
	End Property

	Public Property ErrIntSource() As String
		Get
			ErrIntSource = mErrIntSource
		End Get
		Set(ByVal Value As String)
			mErrIntSource = Value
		End Set
	End Property
	
	Public Sub ThrowError()
		
		Dim errorMessage, logFolder As String
        Dim tempFileNum As Integer

		'** open the error form, set the error message label/string and output the error to the **
		'** error log
		
		Dim errorNotify As New form_error
		
		' One text serves both the form and the log; with source "App" and internal source
		' "cls_printing:GoPrint" the last line reads "Error Source: App (cls_printing:GoPrint)".
		errorMessage = "An error has occured.  Following is the information on " & _
		"the error:" & vbNewLine & "Error Number: " & Convert.ToString(mErrNumber) & _
		vbNewLine & "Error Description: " & mErrDescription & _
		vbNewLine & "Error Source: " & mErrSource & " (" & mErrIntSource & ")"

		errorNotify.display_errormsg.Text = errorMessage
		
		'*** Log the error ***
		tempFileNum = FreeFile
		
		logFolder = getFilePathFromFullPath(System.Reflection.Assembly.GetExecutingAssembly.Location)
		
		Try
			' Logging failures fall into the empty Catch blocks, so a bad log path never stops the
			' error form from showing; each entry is the message, the time and a blank line.
			FileOpen(tempFileNum, logFolder & "vdcl_err.log", OpenMode.Append, OpenAccess.Write)
			WriteLine(tempFileNum, errorMessage)
			WriteLine(tempFileNum, Convert.ToString(Now))
			WriteLine(tempFileNum, "")
		Catch e_arg As ArgumentException
		Catch e_io As System.IO.IOException
		Catch
		Finally
			FileClose(tempFileNum)
		End Try
		
		errorNotify.Show()
	End Sub
End Class
