Partial Class form_splash
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents btnExit As System.Windows.Forms.Button
    Public WithEvents frameReg As System.Windows.Forms.GroupBox
    Public WithEvents displayReg As System.Windows.Forms.Label
    Public WithEvents textReg As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents btnTry As System.Windows.Forms.Button
    Public WithEvents btnReg As System.Windows.Forms.Button
End Class
