' Common ground of the stand-ins for the ActiveX controls the main window hosts: the members the
' form's designer code sets on every hosted control.
Imports System.ComponentModel

Public Class OcxStandIn
    Inherits Control
    Implements ISupportInitialize

    Public Property ContainingControl() As ContainerControl
    Public Property OcxState() As AxHost.State

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class
