Option Strict Off
Option Explicit On
Partial Class form_main
    Inherits System.Windows.Forms.Form
	''' <summary>
	''' Each control field is declared WithEvents, so any handler that names the control in a
	''' Handles clause is wired up automatically whenever the field is assigned, and unwired when it
	''' is reassigned.
	''' </summary>
	Friend WithEvents rtb_code As System.Windows.Forms.RichTextBox
	Friend WithEvents tb_alisp_05 As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' Wraps an ActiveX tree view through its interop wrapper class. It is Public, while the other
    ''' control fields shown are Friend, so code outside this assembly can also reach it.
    ''' </summary>
    Public WithEvents tvDCLLarge As AxMSComctlLib.AxTreeView
    Friend WithEvents ImageListForToolbar As System.Windows.Forms.ImageList
	Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ImageListForLispToolbar As System.Windows.Forms.ImageList
	Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tb_alisp_04 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
	Friend WithEvents tb_alisp_03 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
	Friend WithEvents tb_alisp_02 As System.Windows.Forms.ToolBarButton
	Friend WithEvents tab_lispcode As System.Windows.Forms.TabPage
	Friend WithEvents rtb_lispcode As System.Windows.Forms.RichTextBox
	Friend WithEvents ToolBarButton12 As System.Windows.Forms.ToolBarButton
	Friend WithEvents tb_alisp As System.Windows.Forms.ToolBar
	Friend WithEvents ToolBarButton13 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton14 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton15 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton16 As System.Windows.Forms.ToolBarButton
	Friend WithEvents tb_alisp_01 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton17 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton18 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton19 As System.Windows.Forms.ToolBarButton
	Friend WithEvents displayTip As System.Windows.Forms.TextBox
	Friend WithEvents ToolBarButton20 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton21 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton22 As System.Windows.Forms.ToolBarButton
	Friend WithEvents tb_q_context_help As System.Windows.Forms.TextBox
	Friend WithEvents ToolBarButton23 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton24 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton25 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton26 As System.Windows.Forms.ToolBarButton
	Friend WithEvents cmb_commands As System.Windows.Forms.ComboBox
	Friend WithEvents ToolBarButton27 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton28 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton29 As System.Windows.Forms.ToolBarButton
	Friend WithEvents display_paraninfo As System.Windows.Forms.TextBox
	Friend WithEvents ToolBarButton30 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton31 As System.Windows.Forms.ToolBarButton
	Friend WithEvents tab_right As System.Windows.Forms.TabControl
	Friend WithEvents pnl_tab_lisp_tools As System.Windows.Forms.Panel
	Friend WithEvents tab_right_dcltiles As System.Windows.Forms.TabPage
	Friend WithEvents tab_right_attributes As System.Windows.Forms.TabPage
	Friend WithEvents mnuLISPCode As System.Windows.Forms.MenuItem
	Friend WithEvents mnuLispGenerate As System.Windows.Forms.MenuItem
	Friend WithEvents mnuLispParanBack As System.Windows.Forms.MenuItem
	Friend WithEvents mnuBuildSaveDCL As System.Windows.Forms.MenuItem
	Friend WithEvents mnuLispSaveLisp As System.Windows.Forms.MenuItem
	''' <summary>
	''' An ActiveX web browser hosted through its interop wrapper. Like the tree view, it depends on
	''' the wrapped COM control being registered on the machine.
	''' </summary>
	Friend WithEvents browser_help As AxSHDocVw.AxWebBrowser
	Friend WithEvents mnuLispParanNext As System.Windows.Forms.MenuItem
	Friend WithEvents tab_left_help As System.Windows.Forms.TabPage
	Friend WithEvents mnuLispParan As System.Windows.Forms.MenuItem
	Friend WithEvents mnuLispParanStart As System.Windows.Forms.MenuItem

	''' <summary>
	''' Besides building the controls, the constructor may record this instance as the shared
	''' default instance of the form. Only the first qualifying instance is kept.
	''' </summary>
	Public Sub New()
		MyBase.New()
		' Once a default instance exists, later instances never replace it. They are simply built
		' as ordinary forms.
		If m_vb6FormDefInstance Is Nothing Then
			' When m_InitializingDefInstance is set, this instance is being created specifically
			' to serve as the default, so it is stored without further checks.
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					' Otherwise the instance becomes the default only if this form's type declares
					' the executing assembly's entry point. If the entry point is Nothing, as it
					' is for a library assembly, the resulting exception is swallowed and the
					' default stays unset.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		InitializeComponent()
	End Sub

	''' <summary>
	''' Standard dispose pattern. Disposing is True for an explicit Dispose call and False when
	''' called from the finalizer.
	''' </summary>
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			' The components container can be Nothing, so it is checked before use. It is disposed
			' only on the explicit path, because managed objects must not be touched from the
			' finalizer.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base call runs in both cases, so the form's own window and control resources are
		' released even when components was never created.
		MyBase.Dispose(Disposing)
	End Sub
End Class
