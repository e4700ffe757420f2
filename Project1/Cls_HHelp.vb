' Points a HelpProvider at vdcl_help.chm in a help folder beside the executable, or opens that
' file for a control; both public functions share the private path builder.
Option Strict Off
Option Explicit On 
Imports Microsoft.VisualBasic.Compatibility
Public Class cls_hhelp
	
Function setHHelpCtrl(ByVal inHHelpProvider As System.Windows.Forms.HelpProvider)
inHHelpProvider.HelpNamespace = getHHelpFilePathAndName
End Function

Private Function getHHelpFilePathAndName()

Dim tempFilePath As String

tempFilePath = getFilePathFromFullPath(System.Windows.Forms.Application.ExecutablePath)

getHHelpFilePathAndName = tempFilePath & "help\vdcl_help.chm"

End Function

Function showHHelpMain(ByVal inControl As System.Windows.Forms.Control)

System.Windows.Forms.Help.ShowHelp(inControl, getHHelpFilePathAndName)

End Function
End Class
