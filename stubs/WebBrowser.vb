' Stand-in for the web browser ActiveX control (AxSHDocVw), a renderer that cannot be hosted here.
' It shows the text of the local page it is sent to, with the markup left out.
Imports System.Text.RegularExpressions

Namespace AxSHDocVw

    Public Class AxWebBrowser
        Inherits OcxStandIn

        Private ReadOnly page As New RichTextBox

        Public Sub New()
            page.ReadOnly = True
            page.BorderStyle = BorderStyle.None
            page.BackColor = SystemColors.Window
            page.Dock = DockStyle.Fill
            Controls.Add(page)
        End Sub


        ''' <summary>Shows the page at URL, a local file path or file: address.</summary>
        Public Sub Navigate(ByVal URL As String)
            Dim path As String = If(URL.StartsWith("file:", StringComparison.OrdinalIgnoreCase), New Uri(URL).LocalPath, URL)
            Try
                page.Text = PageText(System.IO.File.ReadAllText(path))
            Catch ex As Exception When TypeOf ex Is System.IO.IOException OrElse TypeOf ex Is UnauthorizedAccessException
                page.Text = "The page cannot be displayed." & vbCrLf & URL
            End Try
        End Sub

        Private Shared Function PageText(ByVal html As String) As String
            Dim body As String = Regex.Replace(html, "<(head|script|style)[^>]*>.*?</\1>", "", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
            body = Regex.Replace(body, "<(br|/p|/h\d|/li|/tr|/div)[^>]*>", vbCrLf, RegexOptions.IgnoreCase)
            body = Regex.Replace(body, "<li[^>]*>", "  - ", RegexOptions.IgnoreCase)
            body = Regex.Replace(body, "<[^>]+>", "")
            body = Regex.Replace(body, "[ \t]*\r?\n[ \t]*", vbCrLf)
            body = Regex.Replace(body, "(\r\n){3,}", vbCrLf & vbCrLf)
            Return System.Net.WebUtility.HtmlDecode(body).Trim()
        End Function

    End Class

End Namespace
