' Shows the application's quick help page in the main form's help browser.
Option Strict Off
Option Explicit On 
Imports Microsoft.VisualBasic.Compatibility
Module mod_quick_help
	
	Public Sub initQuickHelp()
		form_main.DefInstance.browser_help.Navigate(VB6.GetPath & "\help\quick_help.htm")
	End Sub
End Module
