''' <summary>
''' Shows the message that cls_error.ThrowError builds, with a button that closes the form.
''' </summary>
Friend Class form_error
    Inherits System.Windows.Forms.Form

    Public WithEvents display_errormsg As System.Windows.Forms.Label
    Public WithEvents btnOK As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        display_errormsg = New System.Windows.Forms.Label
        btnOK = New System.Windows.Forms.Button
        ' The label and button share a right edge at 408 pixels (12 + 396 and 318 + 90), which
        ' leaves a 12-pixel margin inside the 420-wide client area.
        display_errormsg.Location = New System.Drawing.Point(12, 12)
        display_errormsg.Size = New System.Drawing.Size(396, 110)
        display_errormsg.Name = "display_errormsg"
        btnOK.Location = New System.Drawing.Point(318, 130)
        btnOK.Size = New System.Drawing.Size(90, 26)
        btnOK.Name = "btnOK"
        btnOK.Text = "OK"
        ' The button's bottom edge at 156 (130 + 26) leaves the same 12-pixel margin inside the
        ' 168-high client area.
        ClientSize = New System.Drawing.Size(420, 168)
        Controls.Add(display_errormsg)
        Controls.Add(btnOK)
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        Name = "form_error"
        StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Text = "Visual DCL Error"
        ' Pressing Enter raises btnOK's Click, so it closes the form just as a mouse click does.
        AcceptButton = btnOK
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Close()
    End Sub
End Class
