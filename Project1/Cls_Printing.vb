Option Strict Off
Option Explicit On 
Imports Microsoft.VisualBasic.Compatibility
''' <summary>
''' Prints the plain text of a RichTextBox line by line through a PrintDocument, one PrintPage call
''' per page.
''' </summary>
Public Class cls_printing

    Private WithEvents mPrintDocumentObj As System.Drawing.Printing.PrintDocument
    Private mSourceRichTextBox As System.Windows.Forms.RichTextBox
    Private mPrintDialogObj As System.Windows.Forms.PrintDialog

    '*** Variable that will keep track of how many pages printed ***
    Private NumPagesPrinted As Short

    '*** Variables to keep track of the start and end of this printing ***
    Private StartPrintLine As Long
    Private TotalNumberLines As Long

    '*** Array to hold the text/line structure of the printed page ***
    Private PrintStrArr() As String

	Public Property SourceRichTextBox() As System.Windows.Forms.RichTextBox
		Get
			SourceRichTextBox = mSourceRichTextBox
		End Get
		Set(ByVal Value As System.Windows.Forms.RichTextBox)
			mSourceRichTextBox = Value
		End Set
	End Property

	Public Property PrintDocumentObj() As System.Drawing.Printing.PrintDocument
		Get
			PrintDocumentObj = mPrintDocumentObj
		End Get
		Set(ByVal Value As System.Drawing.Printing.PrintDocument)
			mPrintDocumentObj = Value
		End Set
	End Property
	
	Public Property PrintDialogObj() As System.Windows.Forms.PrintDialog
		Get
			PrintDialogObj = mPrintDialogObj
		End Get
		Set(ByVal Value As System.Windows.Forms.PrintDialog)
			mPrintDialogObj = Value
		End Set
	End Property

	'Initialize instance of the PrintDocument object

	Public Function GoPrint(ByVal inRTB As System.Windows.Forms.RichTextBox) As Long

        ' A new document and dialog are made on every call. Assigning the WithEvents field hooks
        ' PrintPage to the new document.
        mPrintDocumentObj = New System.Drawing.Printing.PrintDocument
        mPrintDialogObj = New System.Windows.Forms.PrintDialog

        mSourceRichTextBox = inRTB
        mPrintDialogObj.AllowPrintToFile = False

        mPrintDialogObj.Document = mPrintDocumentObj

        If mPrintDialogObj.ShowDialog = System.Windows.Forms.DialogResult.OK Then

            ' Zero tells PrintPage to rebuild the line array on the first page of this job.
            NumPagesPrinted = 0
            Try
                ' PrintPage runs for each page before Print returns. Any exception is logged
                ' through ErrorClass, and the error status is shown instead of success.
                mPrintDocumentObj.Print()
                DisplayInfoClass.SetPrintCodeInfo(cls_info_display.PrintResults.SuccessPrinting)
            Catch
                ErrorClass.ErrDescription = Err.Description
                ErrorClass.ErrIntSource = "cls_printing:GoPrint"
                ErrorClass.ErrNumber = Err.Number
                ErrorClass.ErrSource = Err.Source
                ErrorClass.ThrowError()
                DisplayInfoClass.SetPrintCodeInfo(cls_info_display.PrintResults.ErrorPrinting)
            End Try

        End If

    End Function
    Private Sub mPrintDocumentObj_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles mPrintDocumentObj.PrintPage
        '--------------------------------------------------------------------------
        'Purpose : writes text to printer object
        '--------------------------------------------------------------------------
        'get printable area of page
        Dim LeftMargin As Long = e.MarginBounds.Left
        'stores left margin
        Dim TopMargin As Long = e.MarginBounds.Top
        'stores top margin

        'tracks position on printer page

        Dim CurrentYPosition As Long
        '** Check to see if first page and set up line structure of text ***
        Dim TempStr As String, LineStr As String, strlength As Long, StrPosition As Long, i As Long, Look4CrLf As Long
        ' Lines are split only on the first page. Later pages reuse PrintStrArr and resume at
        ' StartPrintLine.
        If NumPagesPrinted = 0 Then
            TempStr = mSourceRichTextBox.Text

            '** Exit if the sourse text box has no length **
            If Len(TempStr) = 0 Then
                ' Empty text prints a blank page and ends the job.
                e.HasMorePages = False
                Exit Sub
            End If

            '** Extract the lines from the rtb and place the lines into array structure
            'Set string indexing value
            Look4CrLf = InStr(TempStr, vbLf)

            'Is there at least one line?
            Do While CBool(Look4CrLf)
                'Get line
                LineStr = Left(TempStr, Look4CrLf)
                'Get length of the string
                strlength = Len(TempStr)
                'Left is the single line
                'Right is the rest of the string after the cr-lf
                TempStr = Right(TempStr, strlength - Look4CrLf)
                'Stores the line of text from the textbox
                StrPosition = StrPosition + 1
                ' The array is 1-based and index 0 stays unused. Each line keeps its trailing
                ' vbLf: "ab" & vbLf & "cd" gives "ab" & vbLf at 1 and "cd" at 2, with 2 lines in
                ' total.
                ReDim Preserve PrintStrArr(StrPosition)
                PrintStrArr(StrPosition) = LineStr
                Look4CrLf = InStr(TempStr, vbLf)
            Loop

            'Get last line without cr-lf
            StrPosition = StrPosition + 1
            ' The piece after the last vbLf is always added, so text ending in vbLf gets an empty
            ' last line.
            ReDim Preserve PrintStrArr(StrPosition)

            PrintStrArr(StrPosition) = TempStr

            StartPrintLine = 1
            TotalNumberLines = StrPosition
        End If

        ' Mono's print Graphics takes one page unit as a point (1/72 inch), while the margins and
        ' the font height are in hundredths of an inch, so there each page is scaled to match. It
        ' keeps one Graphics for all pages, so the scale is set anew rather than added to.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            e.Graphics.ResetTransform()
            e.Graphics.ScaleTransform(72 / 100, 72 / 100)
        End If
        CurrentYPosition = TopMargin

        '***** add the text to the page *****

        For i = (StartPrintLine) To (TotalNumberLines)
            e.Graphics.DrawString(PrintStrArr(i), mSourceRichTextBox.Font, System.Drawing.Brushes.Black, LeftMargin, CurrentYPosition)
            'increment the y location by the scaled height
            CurrentYPosition = CurrentYPosition + mSourceRichTextBox.Font.GetHeight(e.Graphics)
            'see if the y location is past the bottom of the page
            'if it is and lines remain, set the PrintNextPage flag
            If CurrentYPosition > TopMargin + e.MarginBounds.Height AndAlso i < TotalNumberLines Then
                'increments the number of pages
                NumPagesPrinted = NumPagesPrinted + 1
                ' The next page resumes with the line after the last one drawn here.
                StartPrintLine = i + 1
                e.HasMorePages = True
                Exit Sub
            End If
        Next i
        ' Every remaining line fitted on this page.
        e.HasMorePages = False
    End Sub
End Class
