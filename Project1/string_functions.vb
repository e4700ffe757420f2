Imports VB = Microsoft.VisualBasic
Module string_functions
    ''' <summary>
    ''' "C:\dir\a.dcl" has its last backslash at 7 of 12, so Right 5 gives "a.dcl". A slash counts
    ''' the same, as in "/dir/a.dcl". With neither the whole string is returned.
    ''' </summary>
    Function getFileNameFromFullPath(ByVal inFilePathAndNameStr As String) As String

        Dim slashLocation As Integer
        Dim totLen As Integer
        Dim tempStr As String

        If VB.Len(inFilePathAndNameStr) = 0 Then
            getFileNameFromFullPath = ""
            Exit Function
        End If

        tempStr = inFilePathAndNameStr
        slashLocation = Math.Max(InStrRev(tempStr, "\"), InStrRev(tempStr, "/"))
        totLen = VB.Len(tempStr)
        tempStr = VB.Right(tempStr, totLen - slashLocation)
        getFileNameFromFullPath = tempStr
    End Function
    ''' <summary>
    ''' The result keeps the trailing backslash or slash, e.g. "C:\dir\". With neither it is "".
    ''' </summary>
    Function getFilePathFromFullPath(ByVal inFilePathAndNameStr As String) As String

        Dim slashLocation As Integer
        Dim tempStr As String

        If VB.Len(inFilePathAndNameStr) = 0 Then
            getFilePathFromFullPath = ""
            Exit Function
        End If

        tempStr = inFilePathAndNameStr
        slashLocation = Math.Max(InStrRev(tempStr, "\"), InStrRev(tempStr, "/"))
        tempStr = VB.Left(tempStr, slashLocation)
        getFilePathFromFullPath = tempStr
    End Function
End Module
