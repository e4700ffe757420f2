' Declares the program's main window as a Windows Forms form. It holds fields that reference the
' form's tool tip, main menu, tab pages, toolbars and their buttons, menu items, text boxes, a
' label, a combo box, an image list, a context menu and a help provider, plus a few private state
' fields. The control fields are declared WithEvents so that Handles clauses can bind event
' handlers to them. The shared fields keep one value for the form type rather than one per window.
' Option Strict Off allows late binding and implicit narrowing conversions throughout the class.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class form_main
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' These are Public fields without WithEvents, so no Handles clause can bind to the tool tip's
	''' or main menu's events through them, and any code that can reach the form may replace them.
	''' </summary>
	Public ToolTip1 As ToolTip
	Public MainMenu1 As MainMenu
    ''' <summary>
    ''' Assigning a WithEvents field moves its Handles-bound event handlers from the old control to
    ''' the new one, so replacing a control here keeps its handlers attached.
    ''' </summary>
    Friend WithEvents tab_dclcode As System.Windows.Forms.TabPage
    Friend WithEvents tab_dcltiles As System.Windows.Forms.TabPage
    Friend WithEvents tab_left As System.Windows.Forms.TabControl
    Friend WithEvents tb_DCLTiles As System.Windows.Forms.ToolBar
    Friend WithEvents ImageListForDClToolbar As System.Windows.Forms.ImageList
    ''' <summary>
    ''' A ToolBarButton has no click event of its own. A press is reported through the owning
    ''' ToolBar's ButtonClick event, whose arguments carry the pressed button.
    ''' </summary>
    Friend WithEvents tb_DCLEdit_01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tb_DCLEdit_02 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tb_DCLEdit_03 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuJNotesSep01 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBuildInsertCommand As System.Windows.Forms.MenuItem
    Friend WithEvents display_braceinfo As System.Windows.Forms.TextBox
    Friend WithEvents cmb_dclcommands As System.Windows.Forms.ComboBox
    Friend WithEvents tb_q_context_help_dcl As System.Windows.Forms.TextBox
    Friend WithEvents pnl_tab_dcl_tools As System.Windows.Forms.Panel
    Friend WithEvents tb_dclcode_09 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuLispSep03 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBuildSep03 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBuildOpenDCL As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLispSep01 As System.Windows.Forms.MenuItem
    Friend WithEvents tb_dclcode_line_02 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tb_dclcode_08 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tb_blank_05 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tb_blank_04 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tb_blank_03 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tb_blank_02 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tb_blank_01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuLispSep02 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBuildSep02 As System.Windows.Forms.MenuItem
    Friend WithEvents tb_dclcode_07 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tb_dclcode_line_01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tb_dclcode_06 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tb_dclcode_05 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tb_dclcode_04 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuBuildBraceChkClear As System.Windows.Forms.MenuItem
    Friend WithEvents tb_DCLEdit_04 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuBuildBraceChkBack As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBuildBraceChkNext As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLispParanClear As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBuildBraceChkStart As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBuildBraceChk As System.Windows.Forms.MenuItem
    Friend WithEvents tb_alisp_09 As System.Windows.Forms.ToolBarButton
    Friend WithEvents display_info As System.Windows.Forms.Label
    Friend WithEvents tb_jnotes_09 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tb_alisp_08 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tb_Open As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuJNotesOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLispOpenLisp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuJNotesSaveAs As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLispSaveAsLisp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBuildSaveAsDCL As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLispInsertCmd As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuFGDataOverride As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuFGDataDelete As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A ContextMenu appears only once it is attached to a control or shown explicitly, so
    ''' declaring it here does not display it anywhere.
    ''' </summary>
    Friend WithEvents cm_FGData As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuEditTextFormatUnderline As System.Windows.Forms.MenuItem
    Friend WithEvents tb_alisp_07 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuLispPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBuildPrintDCL As System.Windows.Forms.MenuItem
    Friend WithEvents tb_DCLEdit_05 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuJNotesPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuJNotesSave As System.Windows.Forms.MenuItem
    Friend WithEvents mnuJNotesNew As System.Windows.Forms.MenuItem
    Friend WithEvents tb_DCLEdit_06 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuJNotes As System.Windows.Forms.MenuItem
    Friend WithEvents tb_dclcode_03 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tb_dclcode_02 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tb_dclcode_01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tb_DCLEdit_07 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tb_dclcode As System.Windows.Forms.ToolBar
    ''' <summary>
    ''' A HelpProvider supplies F1 help only for the controls it has been configured on.
    ''' </summary>
    Friend WithEvents hhp_main As System.Windows.Forms.HelpProvider
    Friend WithEvents tab_left_todo As System.Windows.Forms.TabPage
    Friend WithEvents tb_todo As System.Windows.Forms.ToolBar
#Region "Windows Form Designer generated code "
	''' <summary>
	''' Shared, so one reference is kept for the whole form type, starting as Nothing until
	''' assigned.
	''' </summary>
	Private Shared m_vb6FormDefInstance As form_main
	''' <summary>
	''' Shared Boolean flag, False until set, common to every instance of the form.
	''' </summary>
	Private Shared m_InitializingDefInstance As Boolean
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
#End Region 
	
	
	' Define global event variables for dropdown and ok button.
	Dim dropDownFlag As Boolean
	
	''' <summary>
	''' Short holds -32768 to 32767, and both indexes start at 0. With Option Strict Off, a wider
	''' value assigned to them is narrowed implicitly and throws OverflowException if it falls
	''' outside that range.
	''' </summary>
	Dim parenIndex As Short
	Dim braceIndex As Short
	
	
End Class
