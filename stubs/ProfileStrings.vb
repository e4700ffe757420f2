' Stand-in for the kernel32 profile-string calls (GetPrivateProfileString and
' WritePrivateProfileString), which cannot load here. Reads and writes real INI files
' ([section] lines and key=value lines) and answers as the Windows calls do. A bare file name
' resolves to the Windows folder, which here is the user's home.
Imports System.IO

Public Module ProfileStrings

    ''' <summary>
    ''' Copies the value of key in section, or sDefault when the key or the file is missing, into
    ''' the start of sReturnedString, cut to lSize - 1 characters and followed by a null, and
    ''' returns the number of characters copied.
    ''' </summary>
    Public Function GetPrivateProfileString(ByVal sSectionName As String, ByVal sKeyName As String, ByVal sDefault As String, ByRef sReturnedString As String, ByVal lSize As Integer, ByVal sFileName As String) As Integer
        If lSize <= 0 Then Return 0
        Dim found As String = Nothing
        Dim lines As List(Of String) = ReadLines(sFileName)
        If lines IsNot Nothing Then
            Dim at As Integer = FindKey(lines, sSectionName, sKeyName)
            If at >= 0 Then found = lines(at).Substring(lines(at).IndexOf("="c) + 1).Trim()
        End If
        If found Is Nothing Then found = If(sDefault, "").TrimEnd()
        If found.Length > lSize - 1 Then found = found.Substring(0, lSize - 1)
        Dim buffer As String = If(sReturnedString, "")
        Dim rest As String = If(buffer.Length > found.Length + 1, buffer.Substring(found.Length + 1), "")
        sReturnedString = found & ChrW(0) & rest
        Return found.Length
    End Function

    ''' <summary>
    ''' Sets key in section to sString, adding the section or the key where missing, and creates
    ''' the file but not its folder. Returns nonzero after a good write and 0 when it fails.
    ''' </summary>
    Public Function WritePrivateProfileString(ByVal sSectionName As String, ByVal sKeyName As String, ByVal sString As String, ByVal sFileName As String) As Integer
        Try
            Dim lines As List(Of String) = If(ReadLines(sFileName), New List(Of String))
            Dim entry As String = sKeyName & "=" & sString
            Dim at As Integer = FindKey(lines, sSectionName, sKeyName)
            If at >= 0 Then
                lines(at) = entry
            Else
                Dim header As Integer = FindSection(lines, sSectionName)
                If header < 0 Then
                    lines.Add("[" & sSectionName & "]")
                    lines.Add(entry)
                Else
                    Dim last As Integer = header
                    Do While last + 1 < lines.Count AndAlso Not IsSection(lines(last + 1))
                        last += 1
                    Loop
                    lines.Insert(last + 1, entry)
                End If
            End If
            File.WriteAllLines(Resolve(sFileName), lines.ToArray())
            Return 1
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException OrElse TypeOf ex Is ArgumentException
            Return 0
        End Try
    End Function

    Private Function Resolve(ByVal fileName As String) As String
        If Path.GetFileName(fileName) = fileName Then
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), fileName)
        End If
        Return fileName
    End Function

    Private Function ReadLines(ByVal fileName As String) As List(Of String)
        Dim full As String = Resolve(fileName)
        If Not File.Exists(full) Then Return Nothing
        Return New List(Of String)(File.ReadAllLines(full))
    End Function

    Private Function IsSection(ByVal line As String) As Boolean
        Dim t As String = line.Trim()
        Return t.StartsWith("[") AndAlso t.EndsWith("]")
    End Function

    Private Function FindSection(ByVal lines As List(Of String), ByVal section As String) As Integer
        For i As Integer = 0 To lines.Count - 1
            If IsSection(lines(i)) AndAlso String.Equals(lines(i).Trim().Trim("["c, "]"c).Trim(), section, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    Private Function FindKey(ByVal lines As List(Of String), ByVal section As String, ByVal key As String) As Integer
        Dim header As Integer = FindSection(lines, section)
        If header < 0 Then Return -1
        For i As Integer = header + 1 To lines.Count - 1
            If IsSection(lines(i)) Then Exit For
            Dim eq As Integer = lines(i).IndexOf("="c)
            If eq > 0 AndAlso String.Equals(lines(i).Substring(0, eq).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

End Module
