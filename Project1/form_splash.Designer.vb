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

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.frameReg = New System.Windows.Forms.GroupBox
        Me.displayReg = New System.Windows.Forms.Label
        Me.textReg = New System.Windows.Forms.TextBox
        Me.btnReg = New System.Windows.Forms.Button
        Me.btnTry = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.frameReg.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'frameReg
        '
        Me.frameReg.Controls.Add(Me.displayReg)
        Me.frameReg.Controls.Add(Me.textReg)
        Me.frameReg.Location = New System.Drawing.Point(88, 8)
        Me.frameReg.Name = "frameReg"
        Me.frameReg.Size = New System.Drawing.Size(296, 76)
        Me.frameReg.TabIndex = 1
        Me.frameReg.TabStop = False
        Me.frameReg.Text = "Registration"
        '
        'displayReg
        '
        Me.displayReg.Location = New System.Drawing.Point(10, 20)
        Me.displayReg.Name = "displayReg"
        Me.displayReg.Size = New System.Drawing.Size(276, 18)
        Me.displayReg.TabIndex = 0
        Me.displayReg.Text = "Serial number:"
        '
        'textReg
        '
        Me.textReg.Location = New System.Drawing.Point(10, 42)
        Me.textReg.MaxLength = 20
        Me.textReg.Name = "textReg"
        Me.textReg.Size = New System.Drawing.Size(276, 20)
        Me.textReg.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.textReg, "Type the serial number you received with your purchase.")
        '
        'btnReg
        '
        Me.btnReg.Location = New System.Drawing.Point(88, 96)
        Me.btnReg.Name = "btnReg"
        Me.btnReg.Size = New System.Drawing.Size(90, 26)
        Me.btnReg.TabIndex = 2
        Me.btnReg.Text = "Register"
        '
        'btnTry
        '
        Me.btnTry.Location = New System.Drawing.Point(191, 96)
        Me.btnTry.Name = "btnTry"
        Me.btnTry.Size = New System.Drawing.Size(90, 26)
        Me.btnTry.TabIndex = 3
        Me.btnTry.Text = "Try"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(294, 96)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(90, 26)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "Exit"
        '
        'form_splash
        '
        Me.ClientSize = New System.Drawing.Size(396, 134)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.frameReg)
        Me.Controls.Add(Me.btnReg)
        Me.Controls.Add(Me.btnTry)
        Me.Controls.Add(Me.btnExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "form_splash"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Visual DCL"
        Me.frameReg.ResumeLayout(False)
        Me.frameReg.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents btnExit As System.Windows.Forms.Button
    Public WithEvents frameReg As System.Windows.Forms.GroupBox
    Public WithEvents displayReg As System.Windows.Forms.Label
    Public WithEvents textReg As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents btnTry As System.Windows.Forms.Button
    Public WithEvents btnReg As System.Windows.Forms.Button
End Class
