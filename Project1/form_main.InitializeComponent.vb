Partial Class form_main
	Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(form_main))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tvDCLLarge = New AxMSComctlLib.AxTreeView
        Me.displayNA = New System.Windows.Forms.TextBox
        Me.textDropDown = New System.Windows.Forms.ComboBox
        Me.cm_FGData = New System.Windows.Forms.ContextMenu
        Me.cmnuFGDataDelete = New System.Windows.Forms.MenuItem
        Me.cmnuFGDataOverride = New System.Windows.Forms.MenuItem
        Me.textInput = New System.Windows.Forms.TextBox
        Me.fgData = New AxMSFlexGridLib.AxMSFlexGrid
        Me.tvTiles = New AxMSComctlLib.AxTreeView
        Me.imageListTV = New AxMSComctlLib.AxImageList
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuFileNew = New System.Windows.Forms.MenuItem
        Me.mnuFileSep01 = New System.Windows.Forms.MenuItem
        Me.mnuFileOpen = New System.Windows.Forms.MenuItem
        Me.mnuFileSep02 = New System.Windows.Forms.MenuItem
        Me.mnuFileSave = New System.Windows.Forms.MenuItem
        Me.mnuFileSaveAs = New System.Windows.Forms.MenuItem
        Me.mnuFileSep03 = New System.Windows.Forms.MenuItem
        Me.mnuFileExit = New System.Windows.Forms.MenuItem
        Me.mnuEdit = New System.Windows.Forms.MenuItem
        Me.mnuEditCopyTile = New System.Windows.Forms.MenuItem
        Me.mnuEditPaste = New System.Windows.Forms.MenuItem
        Me.mnuEditDelete = New System.Windows.Forms.MenuItem
        Me.mnuEditLine1 = New System.Windows.Forms.MenuItem
        Me.mnuEditMoveLeft = New System.Windows.Forms.MenuItem
        Me.mnuEditMoveRight = New System.Windows.Forms.MenuItem
        Me.mnuEditMoveUp = New System.Windows.Forms.MenuItem
        Me.mnuEditMoveDown = New System.Windows.Forms.MenuItem
        Me.mnuInsert = New System.Windows.Forms.MenuItem
        Me.mnuInsertCodeline = New System.Windows.Forms.MenuItem
        Me.mnuInsertBC = New System.Windows.Forms.MenuItem
        Me.mnuInsertBRC = New System.Windows.Forms.MenuItem
        Me.mnuInsertBRR = New System.Windows.Forms.MenuItem
        Me.mnuInsertBR = New System.Windows.Forms.MenuItem
        Me.mnuInsertB = New System.Windows.Forms.MenuItem
        Me.mnuInsertC = New System.Windows.Forms.MenuItem
        Me.mnuInsertCon = New System.Windows.Forms.MenuItem
        Me.mnuInsertDia = New System.Windows.Forms.MenuItem
        Me.mnuInsertEB = New System.Windows.Forms.MenuItem
        Me.mnuInsertErr = New System.Windows.Forms.MenuItem
        Me.mnuInsertImg = New System.Windows.Forms.MenuItem
        Me.mnuInsertIB = New System.Windows.Forms.MenuItem
        Me.mnuInsertLB = New System.Windows.Forms.MenuItem
        Me.mnuInsertOKO = New System.Windows.Forms.MenuItem
        Me.mnuInsertOKC = New System.Windows.Forms.MenuItem
        Me.mnuInsertOKCH = New System.Windows.Forms.MenuItem
        Me.mnuInsertOKCHE = New System.Windows.Forms.MenuItem
        Me.mnuInsertOKCHI = New System.Windows.Forms.MenuItem
        Me.mnuInsertPar = New System.Windows.Forms.MenuItem
        Me.mnuInsertPL = New System.Windows.Forms.MenuItem
        Me.mnuInsertRB = New System.Windows.Forms.MenuItem
        Me.mnuInsertRC = New System.Windows.Forms.MenuItem
        Me.mnuInsertRR = New System.Windows.Forms.MenuItem
        Me.mnuInsertR = New System.Windows.Forms.MenuItem
        Me.mnuInsertS = New System.Windows.Forms.MenuItem
        Me.mnuInsertT = New System.Windows.Forms.MenuItem
        Me.mnuInsertTP = New System.Windows.Forms.MenuItem
        Me.mnuInsertTog = New System.Windows.Forms.MenuItem
        Me.mnuInsertSpacer = New System.Windows.Forms.MenuItem
        Me.mnuInsertSpacer0 = New System.Windows.Forms.MenuItem
        Me.mnuInsertSpacer1 = New System.Windows.Forms.MenuItem
        Me.mnuBuild = New System.Windows.Forms.MenuItem
        Me.mnuBuildDcl = New System.Windows.Forms.MenuItem
        Me.mnuBuildSep01 = New System.Windows.Forms.MenuItem
        Me.mnuBuildOpenDCL = New System.Windows.Forms.MenuItem
        Me.mnuBuildSaveDCL = New System.Windows.Forms.MenuItem
        Me.mnuBuildSaveAsDCL = New System.Windows.Forms.MenuItem
        Me.mnuBuildPrintDCL = New System.Windows.Forms.MenuItem
        Me.mnuBuildSep02 = New System.Windows.Forms.MenuItem
        Me.mnuBuildBraceChk = New System.Windows.Forms.MenuItem
        Me.mnuBuildBraceChkStart = New System.Windows.Forms.MenuItem
        Me.mnuBuildBraceChkNext = New System.Windows.Forms.MenuItem
        Me.mnuBuildBraceChkBack = New System.Windows.Forms.MenuItem
        Me.mnuBuildBraceChkClear = New System.Windows.Forms.MenuItem
        Me.mnuBuildSep03 = New System.Windows.Forms.MenuItem
        Me.mnuBuildInsertCommand = New System.Windows.Forms.MenuItem
        Me.mnuLISPCode = New System.Windows.Forms.MenuItem
        Me.mnuLispGenerate = New System.Windows.Forms.MenuItem
        Me.mnuLispSep01 = New System.Windows.Forms.MenuItem
        Me.mnuLispOpenLisp = New System.Windows.Forms.MenuItem
        Me.mnuLispSaveLisp = New System.Windows.Forms.MenuItem
        Me.mnuLispSaveAsLisp = New System.Windows.Forms.MenuItem
        Me.mnuLispPrint = New System.Windows.Forms.MenuItem
        Me.mnuLispSep02 = New System.Windows.Forms.MenuItem
        Me.mnuLispParan = New System.Windows.Forms.MenuItem
        Me.mnuLispParanStart = New System.Windows.Forms.MenuItem
        Me.mnuLispParanNext = New System.Windows.Forms.MenuItem
        Me.mnuLispParanBack = New System.Windows.Forms.MenuItem
        Me.mnuLispParanClear = New System.Windows.Forms.MenuItem
        Me.mnuLispSep03 = New System.Windows.Forms.MenuItem
        Me.mnuLispInsertCmd = New System.Windows.Forms.MenuItem
        Me.mnuJNotes = New System.Windows.Forms.MenuItem
        Me.mnuJNotesNew = New System.Windows.Forms.MenuItem
        Me.mnuJNotesOpen = New System.Windows.Forms.MenuItem
        Me.mnuJNotesSave = New System.Windows.Forms.MenuItem
        Me.mnuJNotesSaveAs = New System.Windows.Forms.MenuItem
        Me.mnuJNotesPrint = New System.Windows.Forms.MenuItem
        Me.mnuEditTextFormat = New System.Windows.Forms.MenuItem
        Me.mnuEditTextFormatBold = New System.Windows.Forms.MenuItem
        Me.mnuEditTextFormatItalic = New System.Windows.Forms.MenuItem
        Me.mnuEditTextFormatStrike = New System.Windows.Forms.MenuItem
        Me.mnuEditTextFormatUnderline = New System.Windows.Forms.MenuItem
        Me.mnuEditTextFormatNormal = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuHelpTopics = New System.Windows.Forms.MenuItem
        Me.HelpLine1 = New System.Windows.Forms.MenuItem
        Me.mnuHelpAbout = New System.Windows.Forms.MenuItem
        Me.tab_left = New System.Windows.Forms.TabControl
        Me.tab_dcltiles = New System.Windows.Forms.TabPage
        Me.tab_dclcode = New System.Windows.Forms.TabPage
        Me.pnl_tab_dcl_tools = New System.Windows.Forms.Panel
        Me.display_braceinfo = New System.Windows.Forms.TextBox
        Me.cmb_dclcommands = New System.Windows.Forms.ComboBox
        Me.tb_q_context_help_dcl = New System.Windows.Forms.TextBox
        Me.tb_dclcode = New System.Windows.Forms.ToolBar
        Me.tb_blank_01 = New System.Windows.Forms.ToolBarButton
        Me.tb_blank_02 = New System.Windows.Forms.ToolBarButton
        Me.tb_blank_03 = New System.Windows.Forms.ToolBarButton
        Me.tb_blank_04 = New System.Windows.Forms.ToolBarButton
        Me.tb_blank_05 = New System.Windows.Forms.ToolBarButton
        Me.tb_dclcode_08 = New System.Windows.Forms.ToolBarButton
        Me.tb_dclcode_line_02 = New System.Windows.Forms.ToolBarButton
        Me.tb_dclcode_04 = New System.Windows.Forms.ToolBarButton
        Me.tb_dclcode_05 = New System.Windows.Forms.ToolBarButton
        Me.tb_dclcode_06 = New System.Windows.Forms.ToolBarButton
        Me.tb_dclcode_07 = New System.Windows.Forms.ToolBarButton
        Me.tb_dclcode_line_01 = New System.Windows.Forms.ToolBarButton
        Me.tb_dclcode_01 = New System.Windows.Forms.ToolBarButton
        Me.tb_dclcode_09 = New System.Windows.Forms.ToolBarButton
        Me.tb_dclcode_02 = New System.Windows.Forms.ToolBarButton
        Me.tb_dclcode_03 = New System.Windows.Forms.ToolBarButton
        Me.ImageListForMainToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.rtb_code = New System.Windows.Forms.RichTextBox
        Me.tab_lispcode = New System.Windows.Forms.TabPage
        Me.pnl_tab_lisp_tools = New System.Windows.Forms.Panel
        Me.tb_q_context_help = New System.Windows.Forms.TextBox
        Me.cmb_commands = New System.Windows.Forms.ComboBox
        Me.display_paraninfo = New System.Windows.Forms.TextBox
        Me.tb_alisp = New System.Windows.Forms.ToolBar
        Me.blank_01 = New System.Windows.Forms.ToolBarButton
        Me.blank_02 = New System.Windows.Forms.ToolBarButton
        Me.blank_03 = New System.Windows.Forms.ToolBarButton
        Me.blank_04 = New System.Windows.Forms.ToolBarButton
        Me.blank_05 = New System.Windows.Forms.ToolBarButton
        Me.tb_alisp_01 = New System.Windows.Forms.ToolBarButton
        Me.tb_alisp_sep_01 = New System.Windows.Forms.ToolBarButton
        Me.tb_alisp_02 = New System.Windows.Forms.ToolBarButton
        Me.tb_alisp_03 = New System.Windows.Forms.ToolBarButton
        Me.tb_alisp_04 = New System.Windows.Forms.ToolBarButton
        Me.tb_alisp_09 = New System.Windows.Forms.ToolBarButton
        Me.tb_alisp_sep_02 = New System.Windows.Forms.ToolBarButton
        Me.tb_alisp_07 = New System.Windows.Forms.ToolBarButton
        Me.tb_alisp_08 = New System.Windows.Forms.ToolBarButton
        Me.tb_alisp_06 = New System.Windows.Forms.ToolBarButton
        Me.tb_alisp_05 = New System.Windows.Forms.ToolBarButton
        Me.ImageListForLispToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.rtb_lispcode = New System.Windows.Forms.RichTextBox
        Me.tab_left_todo = New System.Windows.Forms.TabPage
        Me.rtb_todo = New System.Windows.Forms.RichTextBox
        Me.tb_todo = New System.Windows.Forms.ToolBar
        Me.tb_jnotes_01 = New System.Windows.Forms.ToolBarButton
        Me.tb_jnotes_09 = New System.Windows.Forms.ToolBarButton
        Me.tb_jnotes_02 = New System.Windows.Forms.ToolBarButton
        Me.tb_jnotes_03 = New System.Windows.Forms.ToolBarButton
        Me.tb_jnotes_sep_01 = New System.Windows.Forms.ToolBarButton
        Me.tb_jnotes_04 = New System.Windows.Forms.ToolBarButton
        Me.tb_jnotes_05 = New System.Windows.Forms.ToolBarButton
        Me.tb_jnotes_06 = New System.Windows.Forms.ToolBarButton
        Me.tb_jnotes_08 = New System.Windows.Forms.ToolBarButton
        Me.tb_jnotes_07 = New System.Windows.Forms.ToolBarButton
        Me.tab_left_help = New System.Windows.Forms.TabPage
        Me.browser_help = New AxSHDocVw.AxWebBrowser
        Me.ImageListForToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolBar = New System.Windows.Forms.ToolBar
        Me.tb_tile_insertcode = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton12 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton13 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton14 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton15 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton16 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton17 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton18 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton19 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton20 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton21 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton22 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton23 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton24 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton25 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton26 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton27 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton28 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton29 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton30 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton31 = New System.Windows.Forms.ToolBarButton
        Me.tab_right = New System.Windows.Forms.TabControl
        Me.tab_right_dcltiles = New System.Windows.Forms.TabPage
        Me.tb_DCLTiles = New System.Windows.Forms.ToolBar
        Me.tb_DCLEdit_01 = New System.Windows.Forms.ToolBarButton
        Me.tb_DCLEdit_02 = New System.Windows.Forms.ToolBarButton
        Me.tb_DCLEdit_03 = New System.Windows.Forms.ToolBarButton
        Me.tb_DCLEdit_04 = New System.Windows.Forms.ToolBarButton
        Me.tb_DCLEdit_05 = New System.Windows.Forms.ToolBarButton
        Me.tb_DCLEdit_06 = New System.Windows.Forms.ToolBarButton
        Me.tb_DCLEdit_07 = New System.Windows.Forms.ToolBarButton
        Me.ImageListForDClToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.tab_right_attributes = New System.Windows.Forms.TabPage
        Me.tb_codeline = New System.Windows.Forms.TextBox
        Me.displayTip = New System.Windows.Forms.TextBox
        Me.tb_main = New System.Windows.Forms.ToolBar
        Me.tb_New = New System.Windows.Forms.ToolBarButton
        Me.tb_Open = New System.Windows.Forms.ToolBarButton
        Me.tb_Save = New System.Windows.Forms.ToolBarButton
        Me.hhp_main = New System.Windows.Forms.HelpProvider
        Me.display_info = New System.Windows.Forms.Label
        Me.mnuJNotesSep01 = New System.Windows.Forms.MenuItem
        CType(Me.tvDCLLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tvTiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageListTV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_left.SuspendLayout()
        Me.tab_dcltiles.SuspendLayout()
        Me.tab_dclcode.SuspendLayout()
        Me.pnl_tab_dcl_tools.SuspendLayout()
        Me.tab_lispcode.SuspendLayout()
        Me.pnl_tab_lisp_tools.SuspendLayout()
        Me.tab_left_todo.SuspendLayout()
        Me.tab_left_help.SuspendLayout()
        CType(Me.browser_help, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_right.SuspendLayout()
        Me.tab_right_dcltiles.SuspendLayout()
        Me.tab_right_attributes.SuspendLayout()
        Me.SuspendLayout()
        '
        'tvDCLLarge
        '
        Me.tvDCLLarge.ContainingControl = Me
        Me.tvDCLLarge.Location = New System.Drawing.Point(16, 40)
        Me.tvDCLLarge.Name = "tvDCLLarge"
        Me.tvDCLLarge.OcxState = CType(resources.GetObject("tvDCLLarge.OcxState"), System.Windows.Forms.AxHost.State)
        Me.tvDCLLarge.Size = New System.Drawing.Size(168, 88)
        Me.tvDCLLarge.TabIndex = 17
        '
        'displayNA
        '
        Me.displayNA.AcceptsReturn = True
        Me.displayNA.AutoSize = False
        Me.displayNA.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.displayNA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.displayNA.Cursor = System.Windows.Forms.Cursors.Default
        Me.displayNA.Enabled = False
        Me.displayNA.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.displayNA.ForeColor = System.Drawing.Color.Black
        Me.displayNA.Location = New System.Drawing.Point(192, 136)
        Me.displayNA.MaxLength = 0
        Me.displayNA.Multiline = True
        Me.displayNA.Name = "displayNA"
        Me.displayNA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.displayNA.Size = New System.Drawing.Size(88, 17)
        Me.displayNA.TabIndex = 8
        Me.displayNA.Text = "Not Applicable" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'textDropDown
        '
        Me.textDropDown.BackColor = System.Drawing.SystemColors.Window
        Me.textDropDown.ContextMenu = Me.cm_FGData
        Me.textDropDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.textDropDown.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.textDropDown.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textDropDown.ForeColor = System.Drawing.SystemColors.WindowText
        Me.textDropDown.Location = New System.Drawing.Point(192, 104)
        Me.textDropDown.Name = "textDropDown"
        Me.textDropDown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.textDropDown.Size = New System.Drawing.Size(81, 22)
        Me.textDropDown.TabIndex = 7
        '
        'cm_FGData
        '
        Me.cm_FGData.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuFGDataDelete, Me.cmnuFGDataOverride})
        '
        'cmnuFGDataDelete
        '
        Me.cmnuFGDataDelete.Index = 0
        Me.cmnuFGDataDelete.Text = "Delete"
        '
        'cmnuFGDataOverride
        '
        Me.cmnuFGDataOverride.Index = 1
        Me.cmnuFGDataOverride.Text = "Override"
        '
        'textInput
        '
        Me.textInput.AcceptsReturn = True
        Me.textInput.AutoSize = False
        Me.textInput.BackColor = System.Drawing.SystemColors.Window
        Me.textInput.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textInput.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.textInput.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textInput.ForeColor = System.Drawing.SystemColors.WindowText
        Me.textInput.Location = New System.Drawing.Point(192, 72)
        Me.textInput.MaxLength = 0
        Me.textInput.Name = "textInput"
        Me.textInput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.textInput.Size = New System.Drawing.Size(73, 25)
        Me.textInput.TabIndex = 6
        Me.textInput.Text = ""
        Me.textInput.Visible = False
        '
        'fgData
        '
        Me.fgData.ContainingControl = Me
        Me.fgData.Name = "fgData"
        Me.fgData.OcxState = CType(resources.GetObject("fgData.OcxState"), System.Windows.Forms.AxHost.State)
        Me.fgData.Size = New System.Drawing.Size(190, 529)
        Me.fgData.TabIndex = 4
        '
        'tvTiles
        '
        Me.tvTiles.ContainingControl = Me
        Me.tvTiles.Location = New System.Drawing.Point(8, 40)
        Me.tvTiles.Name = "tvTiles"
        Me.tvTiles.OcxState = CType(resources.GetObject("tvTiles.OcxState"), System.Windows.Forms.AxHost.State)
        Me.tvTiles.Size = New System.Drawing.Size(160, 145)
        Me.tvTiles.TabIndex = 3
        '
        'imageListTV
        '
        Me.imageListTV.Enabled = True
        Me.imageListTV.Location = New System.Drawing.Point(568, 520)
        Me.imageListTV.Name = "imageListTV"
        Me.imageListTV.OcxState = CType(resources.GetObject("imageListTV.OcxState"), System.Windows.Forms.AxHost.State)
        Me.imageListTV.Size = New System.Drawing.Size(38, 38)
        Me.imageListTV.TabIndex = 19
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuInsert, Me.mnuBuild, Me.mnuLISPCode, Me.mnuJNotes, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileNew, Me.mnuFileSep01, Me.mnuFileOpen, Me.mnuFileSep02, Me.mnuFileSave, Me.mnuFileSaveAs, Me.mnuFileSep03, Me.mnuFileExit})
        Me.mnuFile.Text = "VDCL &File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Index = 0
        Me.mnuFileNew.Text = "&New"
        '
        'mnuFileSep01
        '
        Me.mnuFileSep01.Index = 1
        Me.mnuFileSep01.Text = "-"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Index = 2
        Me.mnuFileOpen.Text = "&Open"
        '
        'mnuFileSep02
        '
        Me.mnuFileSep02.Index = 3
        Me.mnuFileSep02.Text = "-"
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Index = 4
        Me.mnuFileSave.Text = "&Save"
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Index = 5
        Me.mnuFileSaveAs.Text = "Save &As"
        '
        'mnuFileSep03
        '
        Me.mnuFileSep03.Index = 6
        Me.mnuFileSep03.Text = "-"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Index = 7
        Me.mnuFileExit.Text = "&Exit"
        '
        'mnuEdit
        '
        Me.mnuEdit.Index = 1
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEditCopyTile, Me.mnuEditPaste, Me.mnuEditDelete, Me.mnuEditLine1, Me.mnuEditMoveLeft, Me.mnuEditMoveRight, Me.mnuEditMoveUp, Me.mnuEditMoveDown})
        Me.mnuEdit.Text = "Edit &Tiles"
        '
        'mnuEditCopyTile
        '
        Me.mnuEditCopyTile.Index = 0
        Me.mnuEditCopyTile.Text = "&Copy Tile"
        '
        'mnuEditPaste
        '
        Me.mnuEditPaste.Enabled = False
        Me.mnuEditPaste.Index = 1
        Me.mnuEditPaste.Text = "&Paste Tile"
        '
        'mnuEditDelete
        '
        Me.mnuEditDelete.Index = 2
        Me.mnuEditDelete.Text = "&Delete Tile"
        '
        'mnuEditLine1
        '
        Me.mnuEditLine1.Index = 3
        Me.mnuEditLine1.Text = "-"
        '
        'mnuEditMoveLeft
        '
        Me.mnuEditMoveLeft.Index = 4
        Me.mnuEditMoveLeft.Text = "Move Tile &Left"
        '
        'mnuEditMoveRight
        '
        Me.mnuEditMoveRight.Index = 5
        Me.mnuEditMoveRight.Text = "Move Tile &Right"
        '
        'mnuEditMoveUp
        '
        Me.mnuEditMoveUp.Index = 6
        Me.mnuEditMoveUp.Text = "Move Tile &Up"
        '
        'mnuEditMoveDown
        '
        Me.mnuEditMoveDown.Index = 7
        Me.mnuEditMoveDown.Text = "Move Tile &Down"
        '
        'mnuInsert
        '
        Me.mnuInsert.Index = 2
        Me.mnuInsert.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuInsertCodeline, Me.mnuInsertBC, Me.mnuInsertBRC, Me.mnuInsertBRR, Me.mnuInsertBR, Me.mnuInsertB, Me.mnuInsertC, Me.mnuInsertCon, Me.mnuInsertDia, Me.mnuInsertEB, Me.mnuInsertErr, Me.mnuInsertImg, Me.mnuInsertIB, Me.mnuInsertLB, Me.mnuInsertOKO, Me.mnuInsertOKC, Me.mnuInsertOKCH, Me.mnuInsertOKCHE, Me.mnuInsertOKCHI, Me.mnuInsertPar, Me.mnuInsertPL, Me.mnuInsertRB, Me.mnuInsertRC, Me.mnuInsertRR, Me.mnuInsertR, Me.mnuInsertS, Me.mnuInsertT, Me.mnuInsertTP, Me.mnuInsertTog, Me.mnuInsertSpacer, Me.mnuInsertSpacer0, Me.mnuInsertSpacer1})
        Me.mnuInsert.Text = "&Insert Tiles"
        '
        'mnuInsertCodeline
        '
        Me.mnuInsertCodeline.Index = 0
        Me.mnuInsertCodeline.Text = "&codeline"
        '
        'mnuInsertBC
        '
        Me.mnuInsertBC.Index = 1
        Me.mnuInsertBC.Text = "&boxed_column"
        '
        'mnuInsertBRC
        '
        Me.mnuInsertBRC.Index = 2
        Me.mnuInsertBRC.Text = "&boxed_radio_column"
        '
        'mnuInsertBRR
        '
        Me.mnuInsertBRR.Index = 3
        Me.mnuInsertBRR.Text = "&boxed_radio_row"
        '
        'mnuInsertBR
        '
        Me.mnuInsertBR.Index = 4
        Me.mnuInsertBR.Text = "&boxed_row"
        '
        'mnuInsertB
        '
        Me.mnuInsertB.Index = 5
        Me.mnuInsertB.Text = "&button"
        '
        'mnuInsertC
        '
        Me.mnuInsertC.Index = 6
        Me.mnuInsertC.Text = "&column"
        '
        'mnuInsertCon
        '
        Me.mnuInsertCon.Index = 7
        Me.mnuInsertCon.Text = "&concatenation"
        '
        'mnuInsertDia
        '
        Me.mnuInsertDia.Index = 8
        Me.mnuInsertDia.Text = "&dialog"
        '
        'mnuInsertEB
        '
        Me.mnuInsertEB.Index = 9
        Me.mnuInsertEB.Text = "&edit_box"
        '
        'mnuInsertErr
        '
        Me.mnuInsertErr.Index = 10
        Me.mnuInsertErr.Text = "&errtile"
        '
        'mnuInsertImg
        '
        Me.mnuInsertImg.Index = 11
        Me.mnuInsertImg.Text = "&image"
        '
        'mnuInsertIB
        '
        Me.mnuInsertIB.Index = 12
        Me.mnuInsertIB.Text = "&image_button"
        '
        'mnuInsertLB
        '
        Me.mnuInsertLB.Index = 13
        Me.mnuInsertLB.Text = "&list_box"
        '
        'mnuInsertOKO
        '
        Me.mnuInsertOKO.Index = 14
        Me.mnuInsertOKO.Text = "&ok_only"
        '
        'mnuInsertOKC
        '
        Me.mnuInsertOKC.Index = 15
        Me.mnuInsertOKC.Text = "&ok_cancel"
        '
        'mnuInsertOKCH
        '
        Me.mnuInsertOKCH.Index = 16
        Me.mnuInsertOKCH.Text = "&ok_cancel_help"
        '
        'mnuInsertOKCHE
        '
        Me.mnuInsertOKCHE.Index = 17
        Me.mnuInsertOKCHE.Text = "&ok_cancel_help_errtile"
        '
        'mnuInsertOKCHI
        '
        Me.mnuInsertOKCHI.Index = 18
        Me.mnuInsertOKCHI.Text = "&ok_cancel_help_info"
        '
        'mnuInsertPar
        '
        Me.mnuInsertPar.Index = 19
        Me.mnuInsertPar.Text = "&paragraph"
        '
        'mnuInsertPL
        '
        Me.mnuInsertPL.Index = 20
        Me.mnuInsertPL.Text = "&popup_list"
        '
        'mnuInsertRB
        '
        Me.mnuInsertRB.Index = 21
        Me.mnuInsertRB.Text = "&radio_button"
        '
        'mnuInsertRC
        '
        Me.mnuInsertRC.Index = 22
        Me.mnuInsertRC.Text = "&radio_column"
        '
        'mnuInsertRR
        '
        Me.mnuInsertRR.Index = 23
        Me.mnuInsertRR.Text = "&radio_row"
        '
        'mnuInsertR
        '
        Me.mnuInsertR.Index = 24
        Me.mnuInsertR.Text = "&row"
        '
        'mnuInsertS
        '
        Me.mnuInsertS.Index = 25
        Me.mnuInsertS.Text = "&slider"
        '
        'mnuInsertT
        '
        Me.mnuInsertT.Index = 26
        Me.mnuInsertT.Text = "&text"
        '
        'mnuInsertTP
        '
        Me.mnuInsertTP.Index = 27
        Me.mnuInsertTP.Text = "&text_part"
        '
        'mnuInsertTog
        '
        Me.mnuInsertTog.Index = 28
        Me.mnuInsertTog.Text = "&toggle"
        '
        'mnuInsertSpacer
        '
        Me.mnuInsertSpacer.Index = 29
        Me.mnuInsertSpacer.Text = "&spacer"
        '
        'mnuInsertSpacer0
        '
        Me.mnuInsertSpacer0.Index = 30
        Me.mnuInsertSpacer0.Text = "&spacer_0"
        '
        'mnuInsertSpacer1
        '
        Me.mnuInsertSpacer1.Index = 31
        Me.mnuInsertSpacer1.Text = "&spacer_1"
        '
        'mnuBuild
        '
        Me.mnuBuild.Index = 3
        Me.mnuBuild.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuBuildDcl, Me.mnuBuildSep01, Me.mnuBuildOpenDCL, Me.mnuBuildSaveDCL, Me.mnuBuildSaveAsDCL, Me.mnuBuildPrintDCL, Me.mnuBuildSep02, Me.mnuBuildBraceChk, Me.mnuBuildSep03, Me.mnuBuildInsertCommand})
        Me.mnuBuild.Text = "&DCL Code"
        '
        'mnuBuildDcl
        '
        Me.mnuBuildDcl.Index = 0
        Me.mnuBuildDcl.Text = "Build &DCL"
        '
        'mnuBuildSep01
        '
        Me.mnuBuildSep01.Index = 1
        Me.mnuBuildSep01.Text = "-"
        '
        'mnuBuildOpenDCL
        '
        Me.mnuBuildOpenDCL.Index = 2
        Me.mnuBuildOpenDCL.Text = "&Open DCL File"
        '
        'mnuBuildSaveDCL
        '
        Me.mnuBuildSaveDCL.Index = 3
        Me.mnuBuildSaveDCL.Text = "&Save DCL File"
        '
        'mnuBuildSaveAsDCL
        '
        Me.mnuBuildSaveAsDCL.Index = 4
        Me.mnuBuildSaveAsDCL.Text = "Save DCL File &As"
        '
        'mnuBuildPrintDCL
        '
        Me.mnuBuildPrintDCL.Index = 5
        Me.mnuBuildPrintDCL.Text = "&Print DCL File"
        '
        'mnuBuildSep02
        '
        Me.mnuBuildSep02.Index = 6
        Me.mnuBuildSep02.Text = "-"
        '
        'mnuBuildBraceChk
        '
        Me.mnuBuildBraceChk.Index = 7
        Me.mnuBuildBraceChk.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuBuildBraceChkStart, Me.mnuBuildBraceChkNext, Me.mnuBuildBraceChkBack, Me.mnuBuildBraceChkClear})
        Me.mnuBuildBraceChk.Text = "&Braces Check"
        '
        'mnuBuildBraceChkStart
        '
        Me.mnuBuildBraceChkStart.Index = 0
        Me.mnuBuildBraceChkStart.Text = "&Start"
        '
        'mnuBuildBraceChkNext
        '
        Me.mnuBuildBraceChkNext.Index = 1
        Me.mnuBuildBraceChkNext.Text = "&Next"
        '
        'mnuBuildBraceChkBack
        '
        Me.mnuBuildBraceChkBack.Index = 2
        Me.mnuBuildBraceChkBack.Text = "&Back"
        '
        'mnuBuildBraceChkClear
        '
        Me.mnuBuildBraceChkClear.Index = 3
        Me.mnuBuildBraceChkClear.Text = "&Clear Formatting"
        '
        'mnuBuildSep03
        '
        Me.mnuBuildSep03.Index = 8
        Me.mnuBuildSep03.Text = "-"
        '
        'mnuBuildInsertCommand
        '
        Me.mnuBuildInsertCommand.Index = 9
        Me.mnuBuildInsertCommand.Text = "&Insert Command"
        '
        'mnuLISPCode
        '
        Me.mnuLISPCode.Index = 4
        Me.mnuLISPCode.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuLispGenerate, Me.mnuLispSep01, Me.mnuLispOpenLisp, Me.mnuLispSaveLisp, Me.mnuLispSaveAsLisp, Me.mnuLispPrint, Me.mnuLispSep02, Me.mnuLispParan, Me.mnuLispSep03, Me.mnuLispInsertCmd})
        Me.mnuLISPCode.Text = "&LISP Code"
        '
        'mnuLispGenerate
        '
        Me.mnuLispGenerate.Index = 0
        Me.mnuLispGenerate.Text = "&Generate LISP Template Code"
        '
        'mnuLispSep01
        '
        Me.mnuLispSep01.Index = 1
        Me.mnuLispSep01.Text = "-"
        '
        'mnuLispOpenLisp
        '
        Me.mnuLispOpenLisp.Index = 2
        Me.mnuLispOpenLisp.Text = "&Open LISP File"
        '
        'mnuLispSaveLisp
        '
        Me.mnuLispSaveLisp.Index = 3
        Me.mnuLispSaveLisp.Text = "&Save LISP File"
        '
        'mnuLispSaveAsLisp
        '
        Me.mnuLispSaveAsLisp.Index = 4
        Me.mnuLispSaveAsLisp.Text = "Save LISP File &As"
        '
        'mnuLispPrint
        '
        Me.mnuLispPrint.Index = 5
        Me.mnuLispPrint.Text = "&Print LISP File"
        '
        'mnuLispSep02
        '
        Me.mnuLispSep02.Index = 6
        Me.mnuLispSep02.Text = "-"
        '
        'mnuLispParan
        '
        Me.mnuLispParan.Index = 7
        Me.mnuLispParan.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuLispParanStart, Me.mnuLispParanNext, Me.mnuLispParanBack, Me.mnuLispParanClear})
        Me.mnuLispParan.Text = "&Paranthesis Check"
        '
        'mnuLispParanStart
        '
        Me.mnuLispParanStart.Index = 0
        Me.mnuLispParanStart.Text = "&Start"
        '
        'mnuLispParanNext
        '
        Me.mnuLispParanNext.Index = 1
        Me.mnuLispParanNext.Text = "&Next"
        '
        'mnuLispParanBack
        '
        Me.mnuLispParanBack.Index = 2
        Me.mnuLispParanBack.Text = "&Back"
        '
        'mnuLispParanClear
        '
        Me.mnuLispParanClear.Index = 3
        Me.mnuLispParanClear.Text = "&Clear Formatting"
        '
        'mnuLispSep03
        '
        Me.mnuLispSep03.Index = 8
        Me.mnuLispSep03.Text = "-"
        '
        'mnuLispInsertCmd
        '
        Me.mnuLispInsertCmd.Index = 9
        Me.mnuLispInsertCmd.Text = "&Insert Command"
        '
        'mnuJNotes
        '
        Me.mnuJNotes.Index = 5
        Me.mnuJNotes.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuJNotesNew, Me.mnuJNotesOpen, Me.mnuJNotesSave, Me.mnuJNotesSaveAs, Me.mnuJNotesPrint, Me.mnuJNotesSep01, Me.mnuEditTextFormat})
        Me.mnuJNotes.Text = "&Jot Notes"
        '
        'mnuJNotesNew
        '
        Me.mnuJNotesNew.Index = 0
        Me.mnuJNotesNew.Text = "&New Notes File"
        '
        'mnuJNotesOpen
        '
        Me.mnuJNotesOpen.Index = 1
        Me.mnuJNotesOpen.Text = "&Open Notes File"
        '
        'mnuJNotesSave
        '
        Me.mnuJNotesSave.Index = 2
        Me.mnuJNotesSave.Text = "&Save Notes File"
        '
        'mnuJNotesSaveAs
        '
        Me.mnuJNotesSaveAs.Index = 3
        Me.mnuJNotesSaveAs.Text = "Save Notes File &As"
        '
        'mnuJNotesPrint
        '
        Me.mnuJNotesPrint.Index = 4
        Me.mnuJNotesPrint.Text = "&Print Notes"
        '
        'mnuEditTextFormat
        '
        Me.mnuEditTextFormat.Index = 6
        Me.mnuEditTextFormat.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEditTextFormatBold, Me.mnuEditTextFormatItalic, Me.mnuEditTextFormatStrike, Me.mnuEditTextFormatUnderline, Me.mnuEditTextFormatNormal})
        Me.mnuEditTextFormat.Text = "&Format"
        '
        'mnuEditTextFormatBold
        '
        Me.mnuEditTextFormatBold.Index = 0
        Me.mnuEditTextFormatBold.Shortcut = System.Windows.Forms.Shortcut.CtrlB
        Me.mnuEditTextFormatBold.Text = "&Bold"
        '
        'mnuEditTextFormatItalic
        '
        Me.mnuEditTextFormatItalic.Index = 1
        Me.mnuEditTextFormatItalic.Shortcut = System.Windows.Forms.Shortcut.CtrlI
        Me.mnuEditTextFormatItalic.Text = "&Italic"
        '
        'mnuEditTextFormatStrike
        '
        Me.mnuEditTextFormatStrike.Index = 2
        Me.mnuEditTextFormatStrike.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.mnuEditTextFormatStrike.Text = "&Strikethrough"
        '
        'mnuEditTextFormatUnderline
        '
        Me.mnuEditTextFormatUnderline.Index = 3
        Me.mnuEditTextFormatUnderline.Shortcut = System.Windows.Forms.Shortcut.CtrlU
        Me.mnuEditTextFormatUnderline.Text = "&Underline"
        '
        'mnuEditTextFormatNormal
        '
        Me.mnuEditTextFormatNormal.Index = 4
        Me.mnuEditTextFormatNormal.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.mnuEditTextFormatNormal.Text = "&Normal"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 6
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpTopics, Me.HelpLine1, Me.mnuHelpAbout})
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpTopics
        '
        Me.mnuHelpTopics.Index = 0
        Me.mnuHelpTopics.Text = "&Help Topics"
        '
        'HelpLine1
        '
        Me.HelpLine1.Index = 1
        Me.HelpLine1.Text = "-"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Index = 2
        Me.mnuHelpAbout.Text = "&About Visual DCL"
        '
        'tab_left
        '
        Me.tab_left.Controls.AddRange(New System.Windows.Forms.Control() {Me.tab_dcltiles, Me.tab_dclcode, Me.tab_lispcode, Me.tab_left_todo, Me.tab_left_help})
        Me.hhp_main.SetHelpString(Me.tab_left, "")
        Me.tab_left.Location = New System.Drawing.Point(8, 52)
        Me.tab_left.Name = "tab_left"
        Me.tab_left.SelectedIndex = 0
        Me.hhp_main.SetShowHelp(Me.tab_left, True)
        Me.tab_left.Size = New System.Drawing.Size(552, 216)
        Me.tab_left.TabIndex = 20
        '
        'tab_dcltiles
        '
        Me.tab_dcltiles.Controls.AddRange(New System.Windows.Forms.Control() {Me.tvDCLLarge})
        Me.tab_dcltiles.Location = New System.Drawing.Point(4, 23)
        Me.tab_dcltiles.Name = "tab_dcltiles"
        Me.tab_dcltiles.Size = New System.Drawing.Size(544, 189)
        Me.tab_dcltiles.TabIndex = 0
        Me.tab_dcltiles.Text = "DCL Tiles w/ Attributes"
        '
        'tab_dclcode
        '
        Me.tab_dclcode.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnl_tab_dcl_tools, Me.rtb_code})
        Me.tab_dclcode.Location = New System.Drawing.Point(4, 22)
        Me.tab_dclcode.Name = "tab_dclcode"
        Me.tab_dclcode.Size = New System.Drawing.Size(544, 190)
        Me.tab_dclcode.TabIndex = 1
        Me.tab_dclcode.Text = "DCL Code"
        '
        'pnl_tab_dcl_tools
        '
        Me.pnl_tab_dcl_tools.Controls.AddRange(New System.Windows.Forms.Control() {Me.display_braceinfo, Me.cmb_dclcommands, Me.tb_q_context_help_dcl, Me.tb_dclcode})
        Me.pnl_tab_dcl_tools.Location = New System.Drawing.Point(4, 4)
        Me.pnl_tab_dcl_tools.Name = "pnl_tab_dcl_tools"
        Me.pnl_tab_dcl_tools.Size = New System.Drawing.Size(528, 108)
        Me.pnl_tab_dcl_tools.TabIndex = 5
        '
        'display_braceinfo
        '
        Me.display_braceinfo.BackColor = System.Drawing.SystemColors.Control
        Me.display_braceinfo.Location = New System.Drawing.Point(464, 8)
        Me.display_braceinfo.Name = "display_braceinfo"
        Me.display_braceinfo.Size = New System.Drawing.Size(48, 20)
        Me.display_braceinfo.TabIndex = 7
        Me.display_braceinfo.Text = ""
        '
        'cmb_dclcommands
        '
        Me.cmb_dclcommands.Location = New System.Drawing.Point(4, 8)
        Me.cmb_dclcommands.Name = "cmb_dclcommands"
        Me.cmb_dclcommands.Size = New System.Drawing.Size(148, 22)
        Me.cmb_dclcommands.TabIndex = 6
        '
        'tb_q_context_help_dcl
        '
        Me.tb_q_context_help_dcl.BackColor = System.Drawing.Color.Linen
        Me.tb_q_context_help_dcl.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tb_q_context_help_dcl.Location = New System.Drawing.Point(12, 36)
        Me.tb_q_context_help_dcl.Multiline = True
        Me.tb_q_context_help_dcl.Name = "tb_q_context_help_dcl"
        Me.tb_q_context_help_dcl.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tb_q_context_help_dcl.Size = New System.Drawing.Size(504, 64)
        Me.tb_q_context_help_dcl.TabIndex = 5
        Me.tb_q_context_help_dcl.Text = ""
        '
        'tb_dclcode
        '
        Me.tb_dclcode.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tb_dclcode.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tb_blank_01, Me.tb_blank_02, Me.tb_blank_03, Me.tb_blank_04, Me.tb_blank_05, Me.tb_dclcode_08, Me.tb_dclcode_line_02, Me.tb_dclcode_04, Me.tb_dclcode_05, Me.tb_dclcode_06, Me.tb_dclcode_07, Me.tb_dclcode_line_01, Me.tb_dclcode_01, Me.tb_dclcode_09, Me.tb_dclcode_02, Me.tb_dclcode_03})
        Me.tb_dclcode.ButtonSize = New System.Drawing.Size(26, 26)
        Me.tb_dclcode.DropDownArrows = True
        Me.tb_dclcode.ImageList = Me.ImageListForMainToolbar
        Me.tb_dclcode.Name = "tb_dclcode"
        Me.tb_dclcode.ShowToolTips = True
        Me.tb_dclcode.Size = New System.Drawing.Size(528, 33)
        Me.tb_dclcode.TabIndex = 1
        '
        'tb_dclcode_08
        '
        Me.tb_dclcode_08.ImageIndex = 18
        Me.tb_dclcode_08.Tag = "pastecommand"
        Me.tb_dclcode_08.ToolTipText = "Insert Selected Command"
        '
        'tb_dclcode_line_02
        '
        Me.tb_dclcode_line_02.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tb_dclcode_04
        '
        Me.tb_dclcode_04.ImageIndex = 15
        Me.tb_dclcode_04.Tag = "bracestart"
        Me.tb_dclcode_04.ToolTipText = "Start Brace Check"
        '
        'tb_dclcode_05
        '
        Me.tb_dclcode_05.ImageIndex = 16
        Me.tb_dclcode_05.Tag = "bracenext"
        Me.tb_dclcode_05.ToolTipText = "Brace Check Next"
        '
        'tb_dclcode_06
        '
        Me.tb_dclcode_06.ImageIndex = 17
        Me.tb_dclcode_06.Tag = "braceback"
        Me.tb_dclcode_06.ToolTipText = "Brace Check Previous"
        '
        'tb_dclcode_07
        '
        Me.tb_dclcode_07.ImageIndex = 14
        Me.tb_dclcode_07.Tag = "braceclear"
        Me.tb_dclcode_07.ToolTipText = "Clear Text Formatting"
        '
        'tb_dclcode_line_01
        '
        Me.tb_dclcode_line_01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tb_dclcode_01
        '
        Me.tb_dclcode_01.ImageIndex = 11
        Me.tb_dclcode_01.Tag = "builddcl"
        Me.tb_dclcode_01.ToolTipText = "Build DCL Code"
        '
        'tb_dclcode_09
        '
        Me.tb_dclcode_09.ImageIndex = 13
        Me.tb_dclcode_09.Tag = "opendclfile"
        Me.tb_dclcode_09.ToolTipText = "Open DCL File"
        '
        'tb_dclcode_02
        '
        Me.tb_dclcode_02.ImageIndex = 7
        Me.tb_dclcode_02.Tag = "savedclcode"
        Me.tb_dclcode_02.ToolTipText = "Save DCL Code"
        '
        'tb_dclcode_03
        '
        Me.tb_dclcode_03.ImageIndex = 5
        Me.tb_dclcode_03.Tag = "printdclcode"
        Me.tb_dclcode_03.ToolTipText = "Print DCL Code"
        '
        'ImageListForMainToolbar
        '
        Me.ImageListForMainToolbar.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageListForMainToolbar.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImageListForMainToolbar.ImageStream = CType(resources.GetObject("ImageListForMainToolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListForMainToolbar.TransparentColor = System.Drawing.Color.Transparent
        '
        'rtb_code
        '
        Me.rtb_code.AcceptsTab = True
        Me.rtb_code.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtb_code.Location = New System.Drawing.Point(8, 140)
        Me.rtb_code.Name = "rtb_code"
        Me.rtb_code.Size = New System.Drawing.Size(120, 40)
        Me.rtb_code.TabIndex = 0
        Me.rtb_code.Text = ""
        Me.rtb_code.WordWrap = False
        '
        'tab_lispcode
        '
        Me.tab_lispcode.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnl_tab_lisp_tools, Me.rtb_lispcode})
        Me.tab_lispcode.Location = New System.Drawing.Point(4, 22)
        Me.tab_lispcode.Name = "tab_lispcode"
        Me.tab_lispcode.Size = New System.Drawing.Size(544, 190)
        Me.tab_lispcode.TabIndex = 2
        Me.tab_lispcode.Text = "LISP Code"
        '
        'pnl_tab_lisp_tools
        '
        Me.pnl_tab_lisp_tools.Controls.AddRange(New System.Windows.Forms.Control() {Me.tb_q_context_help, Me.cmb_commands, Me.display_paraninfo, Me.tb_alisp})
        Me.pnl_tab_lisp_tools.Location = New System.Drawing.Point(8, 8)
        Me.pnl_tab_lisp_tools.Name = "pnl_tab_lisp_tools"
        Me.pnl_tab_lisp_tools.Size = New System.Drawing.Size(528, 112)
        Me.pnl_tab_lisp_tools.TabIndex = 1
        '
        'tb_q_context_help
        '
        Me.tb_q_context_help.BackColor = System.Drawing.Color.Linen
        Me.tb_q_context_help.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tb_q_context_help.Location = New System.Drawing.Point(12, 40)
        Me.tb_q_context_help.Multiline = True
        Me.tb_q_context_help.Name = "tb_q_context_help"
        Me.tb_q_context_help.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tb_q_context_help.Size = New System.Drawing.Size(504, 64)
        Me.tb_q_context_help.TabIndex = 2
        Me.tb_q_context_help.Text = ""
        '
        'cmb_commands
        '
        Me.cmb_commands.Location = New System.Drawing.Point(4, 8)
        Me.cmb_commands.Name = "cmb_commands"
        Me.cmb_commands.Size = New System.Drawing.Size(148, 22)
        Me.cmb_commands.TabIndex = 1
        '
        'display_paraninfo
        '
        Me.display_paraninfo.BackColor = System.Drawing.SystemColors.Control
        Me.display_paraninfo.Location = New System.Drawing.Point(468, 8)
        Me.display_paraninfo.Name = "display_paraninfo"
        Me.display_paraninfo.Size = New System.Drawing.Size(48, 20)
        Me.display_paraninfo.TabIndex = 0
        Me.display_paraninfo.Text = ""
        '
        'tb_alisp
        '
        Me.tb_alisp.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tb_alisp.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.blank_01, Me.blank_02, Me.blank_03, Me.blank_04, Me.blank_05, Me.tb_alisp_01, Me.tb_alisp_sep_01, Me.tb_alisp_02, Me.tb_alisp_03, Me.tb_alisp_04, Me.tb_alisp_09, Me.tb_alisp_sep_02, Me.tb_alisp_07, Me.tb_alisp_08, Me.tb_alisp_06, Me.tb_alisp_05})
        Me.tb_alisp.ButtonSize = New System.Drawing.Size(26, 26)
        Me.tb_alisp.DropDownArrows = True
        Me.tb_alisp.ImageList = Me.ImageListForLispToolbar
        Me.tb_alisp.Name = "tb_alisp"
        Me.tb_alisp.ShowToolTips = True
        Me.tb_alisp.Size = New System.Drawing.Size(528, 33)
        Me.tb_alisp.TabIndex = 23
        '
        'blank_01
        '
        Me.blank_01.Enabled = False
        '
        'blank_02
        '
        Me.blank_02.Enabled = False
        '
        'blank_03
        '
        Me.blank_03.Enabled = False
        '
        'blank_04
        '
        Me.blank_04.Enabled = False
        '
        'blank_05
        '
        Me.blank_05.Enabled = False
        '
        'tb_alisp_01
        '
        Me.tb_alisp_01.ImageIndex = 1
        Me.tb_alisp_01.Tag = "insertCmd"
        Me.tb_alisp_01.ToolTipText = "Insert Selected AutoLisp Command"
        '
        'tb_alisp_sep_01
        '
        Me.tb_alisp_sep_01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tb_alisp_02
        '
        Me.tb_alisp_02.ImageIndex = 4
        Me.tb_alisp_02.Tag = "paranStart"
        Me.tb_alisp_02.ToolTipText = "Start Parenthesis Check"
        '
        'tb_alisp_03
        '
        Me.tb_alisp_03.ImageIndex = 5
        Me.tb_alisp_03.Tag = "paranNext"
        Me.tb_alisp_03.ToolTipText = "Parenthesis Check Next"
        '
        'tb_alisp_04
        '
        Me.tb_alisp_04.ImageIndex = 6
        Me.tb_alisp_04.Tag = "paranBack"
        Me.tb_alisp_04.ToolTipText = "Parenthesis Check Previous"
        '
        'tb_alisp_09
        '
        Me.tb_alisp_09.ImageIndex = 9
        Me.tb_alisp_09.Tag = "clearFormatting"
        Me.tb_alisp_09.ToolTipText = "Clear Text Formatting"
        '
        'tb_alisp_sep_02
        '
        Me.tb_alisp_sep_02.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tb_alisp_07
        '
        Me.tb_alisp_07.ImageIndex = 7
        Me.tb_alisp_07.Tag = "generatelisp"
        Me.tb_alisp_07.ToolTipText = "Generate LISP Template Code"
        '
        'tb_alisp_08
        '
        Me.tb_alisp_08.ImageIndex = 8
        Me.tb_alisp_08.Tag = "openLisp"
        Me.tb_alisp_08.ToolTipText = "Open AutoLISP File"
        '
        'tb_alisp_06
        '
        Me.tb_alisp_06.ImageIndex = 0
        Me.tb_alisp_06.Tag = "saveLisp"
        Me.tb_alisp_06.ToolTipText = "Save AutoLisp File"
        '
        'tb_alisp_05
        '
        Me.tb_alisp_05.ImageIndex = 2
        Me.tb_alisp_05.Tag = "printLisp"
        Me.tb_alisp_05.ToolTipText = "Print AutoLisp Code"
        '
        'ImageListForLispToolbar
        '
        Me.ImageListForLispToolbar.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageListForLispToolbar.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImageListForLispToolbar.ImageStream = CType(resources.GetObject("ImageListForLispToolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListForLispToolbar.TransparentColor = System.Drawing.Color.Transparent
        '
        'rtb_lispcode
        '
        Me.rtb_lispcode.AcceptsTab = True
        Me.rtb_lispcode.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtb_lispcode.Location = New System.Drawing.Point(8, 132)
        Me.rtb_lispcode.Name = "rtb_lispcode"
        Me.rtb_lispcode.Size = New System.Drawing.Size(112, 44)
        Me.rtb_lispcode.TabIndex = 0
        Me.rtb_lispcode.Text = ""
        Me.rtb_lispcode.WordWrap = False
        '
        'tab_left_todo
        '
        Me.tab_left_todo.Controls.AddRange(New System.Windows.Forms.Control() {Me.rtb_todo, Me.tb_todo})
        Me.tab_left_todo.Location = New System.Drawing.Point(4, 22)
        Me.tab_left_todo.Name = "tab_left_todo"
        Me.tab_left_todo.Size = New System.Drawing.Size(544, 190)
        Me.tab_left_todo.TabIndex = 4
        Me.tab_left_todo.Text = "Jot Notes"
        '
        'rtb_todo
        '
        Me.rtb_todo.AcceptsTab = True
        Me.rtb_todo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtb_todo.Location = New System.Drawing.Point(24, 60)
        Me.rtb_todo.Name = "rtb_todo"
        Me.rtb_todo.Size = New System.Drawing.Size(140, 76)
        Me.rtb_todo.TabIndex = 2
        Me.rtb_todo.Text = ""
        '
        'tb_todo
        '
        Me.tb_todo.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tb_todo.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tb_jnotes_01, Me.tb_jnotes_09, Me.tb_jnotes_02, Me.tb_jnotes_03, Me.tb_jnotes_sep_01, Me.tb_jnotes_04, Me.tb_jnotes_05, Me.tb_jnotes_06, Me.tb_jnotes_08, Me.tb_jnotes_07})
        Me.tb_todo.ButtonSize = New System.Drawing.Size(26, 26)
        Me.tb_todo.DropDownArrows = True
        Me.tb_todo.ImageList = Me.ImageListForMainToolbar
        Me.tb_todo.Name = "tb_todo"
        Me.tb_todo.ShowToolTips = True
        Me.tb_todo.Size = New System.Drawing.Size(544, 33)
        Me.tb_todo.TabIndex = 1
        '
        'tb_jnotes_01
        '
        Me.tb_jnotes_01.ImageIndex = 4
        Me.tb_jnotes_01.Tag = "newdoc"
        Me.tb_jnotes_01.ToolTipText = "Start New Document"
        '
        'tb_jnotes_09
        '
        Me.tb_jnotes_09.ImageIndex = 13
        Me.tb_jnotes_09.Tag = "opendoc"
        Me.tb_jnotes_09.ToolTipText = "Open Document"
        '
        'tb_jnotes_02
        '
        Me.tb_jnotes_02.ImageIndex = 7
        Me.tb_jnotes_02.Tag = "savedoc"
        Me.tb_jnotes_02.ToolTipText = "Save Document"
        '
        'tb_jnotes_03
        '
        Me.tb_jnotes_03.ImageIndex = 5
        Me.tb_jnotes_03.Tag = "printdoc"
        Me.tb_jnotes_03.ToolTipText = "Print Document"
        '
        'tb_jnotes_sep_01
        '
        Me.tb_jnotes_sep_01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tb_jnotes_04
        '
        Me.tb_jnotes_04.ImageIndex = 0
        Me.tb_jnotes_04.Tag = "formatbold"
        Me.tb_jnotes_04.ToolTipText = "Format Selected Text as Bold"
        '
        'tb_jnotes_05
        '
        Me.tb_jnotes_05.ImageIndex = 1
        Me.tb_jnotes_05.Tag = "formatitalic"
        Me.tb_jnotes_05.ToolTipText = "Format Selected Text as Italics"
        '
        'tb_jnotes_06
        '
        Me.tb_jnotes_06.ImageIndex = 3
        Me.tb_jnotes_06.Tag = "formatstrike"
        Me.tb_jnotes_06.ToolTipText = "Format Selected Text as Strikethrough"
        '
        'tb_jnotes_08
        '
        Me.tb_jnotes_08.ImageIndex = 8
        Me.tb_jnotes_08.Tag = "formatunder"
        Me.tb_jnotes_08.ToolTipText = "Format Selected Text as Underline"
        '
        'tb_jnotes_07
        '
        Me.tb_jnotes_07.ImageIndex = 2
        Me.tb_jnotes_07.Tag = "formatnone"
        Me.tb_jnotes_07.ToolTipText = "Remove Formatiing"
        '
        'tab_left_help
        '
        Me.tab_left_help.Controls.AddRange(New System.Windows.Forms.Control() {Me.browser_help})
        Me.tab_left_help.Location = New System.Drawing.Point(4, 22)
        Me.tab_left_help.Name = "tab_left_help"
        Me.tab_left_help.Size = New System.Drawing.Size(544, 190)
        Me.tab_left_help.TabIndex = 3
        Me.tab_left_help.Text = "Quick Tutorial"
        '
        'browser_help
        '
        Me.browser_help.ContainingControl = Me
        Me.browser_help.Enabled = True
        Me.browser_help.Location = New System.Drawing.Point(24, 8)
        Me.browser_help.OcxState = CType(resources.GetObject("browser_help.OcxState"), System.Windows.Forms.AxHost.State)
        Me.browser_help.Size = New System.Drawing.Size(300, 150)
        Me.browser_help.TabIndex = 23
        '
        'ImageListForToolbar
        '
        Me.ImageListForToolbar.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageListForToolbar.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImageListForToolbar.ImageStream = CType(resources.GetObject("ImageListForToolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListForToolbar.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolBar
        '
        Me.ToolBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tb_tile_insertcode, Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton6, Me.ToolBarButton7, Me.ToolBarButton8, Me.ToolBarButton9, Me.ToolBarButton10, Me.ToolBarButton11, Me.ToolBarButton12, Me.ToolBarButton13, Me.ToolBarButton14, Me.ToolBarButton15, Me.ToolBarButton16, Me.ToolBarButton17, Me.ToolBarButton18, Me.ToolBarButton19, Me.ToolBarButton20, Me.ToolBarButton21, Me.ToolBarButton22, Me.ToolBarButton23, Me.ToolBarButton24, Me.ToolBarButton25, Me.ToolBarButton26, Me.ToolBarButton27, Me.ToolBarButton28, Me.ToolBarButton29, Me.ToolBarButton30, Me.ToolBarButton31})
        Me.ToolBar.ButtonSize = New System.Drawing.Size(30, 30)
        Me.ToolBar.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolBar.DropDownArrows = True
        Me.ToolBar.ImageList = Me.ImageListForToolbar
        Me.ToolBar.Location = New System.Drawing.Point(388, 272)
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.ShowToolTips = True
        Me.ToolBar.Size = New System.Drawing.Size(64, 515)
        Me.ToolBar.TabIndex = 21
        '
        'tb_tile_insertcode
        '
        Me.tb_tile_insertcode.ImageIndex = 31
        Me.tb_tile_insertcode.Tag = "codeline"
        Me.tb_tile_insertcode.ToolTipText = "Insert Line of Code/ Comment"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Tag = "boxed_column"
        Me.ToolBarButton1.ToolTipText = "Insert boxed_column"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 1
        Me.ToolBarButton2.Tag = "boxed_radio_column"
        Me.ToolBarButton2.ToolTipText = "Insert boxed_radio_column"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 2
        Me.ToolBarButton3.Tag = "boxed_radio_row"
        Me.ToolBarButton3.ToolTipText = "Insert boxed_radio_row"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 3
        Me.ToolBarButton4.Tag = "boxed_row"
        Me.ToolBarButton4.ToolTipText = "Insert boxed_row"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 4
        Me.ToolBarButton5.Tag = "button"
        Me.ToolBarButton5.ToolTipText = "Insert button"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.ImageIndex = 5
        Me.ToolBarButton6.Tag = "column"
        Me.ToolBarButton6.ToolTipText = "Insert column"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.ImageIndex = 6
        Me.ToolBarButton7.Tag = "concatenation"
        Me.ToolBarButton7.ToolTipText = "Insert concatenation"
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.ImageIndex = 7
        Me.ToolBarButton8.Tag = "dialog"
        Me.ToolBarButton8.ToolTipText = "Insert dialog"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.ImageIndex = 8
        Me.ToolBarButton9.Tag = "edit_box"
        Me.ToolBarButton9.ToolTipText = "Insert edit_box"
        '
        'ToolBarButton10
        '
        Me.ToolBarButton10.ImageIndex = 9
        Me.ToolBarButton10.Tag = "errtile"
        Me.ToolBarButton10.ToolTipText = "Insert errtile"
        '
        'ToolBarButton11
        '
        Me.ToolBarButton11.ImageIndex = 10
        Me.ToolBarButton11.Tag = "image"
        Me.ToolBarButton11.ToolTipText = "Insert image"
        '
        'ToolBarButton12
        '
        Me.ToolBarButton12.ImageIndex = 11
        Me.ToolBarButton12.Tag = "image_button"
        Me.ToolBarButton12.ToolTipText = "Insert image_button"
        '
        'ToolBarButton13
        '
        Me.ToolBarButton13.ImageIndex = 12
        Me.ToolBarButton13.Tag = "list_box"
        Me.ToolBarButton13.ToolTipText = "Insert list_box"
        '
        'ToolBarButton14
        '
        Me.ToolBarButton14.ImageIndex = 17
        Me.ToolBarButton14.Tag = "ok_only"
        Me.ToolBarButton14.ToolTipText = "Insert ok_only button"
        '
        'ToolBarButton15
        '
        Me.ToolBarButton15.ImageIndex = 13
        Me.ToolBarButton15.Tag = "ok_cancel"
        Me.ToolBarButton15.ToolTipText = "Insert ok_cancel button"
        '
        'ToolBarButton16
        '
        Me.ToolBarButton16.ImageIndex = 14
        Me.ToolBarButton16.Tag = "ok_cancel_help"
        Me.ToolBarButton16.ToolTipText = "Insert ok_cancel_help button"
        '
        'ToolBarButton17
        '
        Me.ToolBarButton17.ImageIndex = 15
        Me.ToolBarButton17.Tag = "ok_cancel_help_errtile"
        Me.ToolBarButton17.ToolTipText = "Insert ok_cancel_help_errtile button"
        '
        'ToolBarButton18
        '
        Me.ToolBarButton18.ImageIndex = 16
        Me.ToolBarButton18.Tag = "ok_cancel_help_info"
        Me.ToolBarButton18.ToolTipText = "Insert ok_cancel_help_info button"
        '
        'ToolBarButton19
        '
        Me.ToolBarButton19.ImageIndex = 18
        Me.ToolBarButton19.Tag = "paragraph"
        Me.ToolBarButton19.ToolTipText = "Insert paragraph"
        '
        'ToolBarButton20
        '
        Me.ToolBarButton20.ImageIndex = 19
        Me.ToolBarButton20.Tag = "popup_list"
        Me.ToolBarButton20.ToolTipText = "Insert popup_list"
        '
        'ToolBarButton21
        '
        Me.ToolBarButton21.ImageIndex = 20
        Me.ToolBarButton21.Tag = "radio_button"
        Me.ToolBarButton21.ToolTipText = "Insert radio_button"
        '
        'ToolBarButton22
        '
        Me.ToolBarButton22.ImageIndex = 21
        Me.ToolBarButton22.Tag = "radio_column"
        Me.ToolBarButton22.ToolTipText = "Insert radio_column"
        '
        'ToolBarButton23
        '
        Me.ToolBarButton23.ImageIndex = 22
        Me.ToolBarButton23.Tag = "radio_row"
        Me.ToolBarButton23.ToolTipText = "Insert radio_row"
        '
        'ToolBarButton24
        '
        Me.ToolBarButton24.ImageIndex = 23
        Me.ToolBarButton24.Tag = "row"
        Me.ToolBarButton24.ToolTipText = "Insert row"
        '
        'ToolBarButton25
        '
        Me.ToolBarButton25.ImageIndex = 24
        Me.ToolBarButton25.Tag = "slider"
        Me.ToolBarButton25.ToolTipText = "Insert slider"
        '
        'ToolBarButton26
        '
        Me.ToolBarButton26.ImageIndex = 28
        Me.ToolBarButton26.Tag = "text"
        Me.ToolBarButton26.ToolTipText = "Insert text"
        '
        'ToolBarButton27
        '
        Me.ToolBarButton27.ImageIndex = 29
        Me.ToolBarButton27.Tag = "text_part"
        Me.ToolBarButton27.ToolTipText = "Insert text_part"
        '
        'ToolBarButton28
        '
        Me.ToolBarButton28.ImageIndex = 30
        Me.ToolBarButton28.Tag = "toggle"
        Me.ToolBarButton28.ToolTipText = "Insert toggle"
        '
        'ToolBarButton29
        '
        Me.ToolBarButton29.ImageIndex = 25
        Me.ToolBarButton29.Tag = "spacer"
        Me.ToolBarButton29.ToolTipText = "Insert spacer"
        '
        'ToolBarButton30
        '
        Me.ToolBarButton30.ImageIndex = 26
        Me.ToolBarButton30.Tag = "spacer_0"
        Me.ToolBarButton30.ToolTipText = "Insert spacer_0"
        '
        'ToolBarButton31
        '
        Me.ToolBarButton31.ImageIndex = 27
        Me.ToolBarButton31.Tag = "spacer_1"
        Me.ToolBarButton31.ToolTipText = "Insert spacer_1"
        '
        'tab_right
        '
        Me.tab_right.Controls.AddRange(New System.Windows.Forms.Control() {Me.tab_right_dcltiles, Me.tab_right_attributes})
        Me.tab_right.Location = New System.Drawing.Point(608, 360)
        Me.tab_right.Name = "tab_right"
        Me.tab_right.SelectedIndex = 0
        Me.tab_right.Size = New System.Drawing.Size(376, 264)
        Me.tab_right.TabIndex = 22
        '
        'tab_right_dcltiles
        '
        Me.tab_right_dcltiles.Controls.AddRange(New System.Windows.Forms.Control() {Me.tb_DCLTiles, Me.tvTiles})
        Me.tab_right_dcltiles.Location = New System.Drawing.Point(4, 23)
        Me.tab_right_dcltiles.Name = "tab_right_dcltiles"
        Me.tab_right_dcltiles.Size = New System.Drawing.Size(368, 237)
        Me.tab_right_dcltiles.TabIndex = 0
        Me.tab_right_dcltiles.Text = "DCL Tiles"
        '
        'tb_DCLTiles
        '
        Me.tb_DCLTiles.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tb_DCLTiles.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tb_DCLEdit_01, Me.tb_DCLEdit_02, Me.tb_DCLEdit_03, Me.tb_DCLEdit_04, Me.tb_DCLEdit_05, Me.tb_DCLEdit_06, Me.tb_DCLEdit_07})
        Me.tb_DCLTiles.ButtonSize = New System.Drawing.Size(26, 26)
        Me.tb_DCLTiles.DropDownArrows = True
        Me.tb_DCLTiles.ImageList = Me.ImageListForDClToolbar
        Me.tb_DCLTiles.Name = "tb_DCLTiles"
        Me.tb_DCLTiles.ShowToolTips = True
        Me.tb_DCLTiles.Size = New System.Drawing.Size(368, 33)
        Me.tb_DCLTiles.TabIndex = 4
        '
        'tb_DCLEdit_01
        '
        Me.tb_DCLEdit_01.ImageIndex = 0
        Me.tb_DCLEdit_01.Tag = "copyTile"
        Me.tb_DCLEdit_01.ToolTipText = "Copy Tile To Clipboard"
        '
        'tb_DCLEdit_02
        '
        Me.tb_DCLEdit_02.ImageIndex = 6
        Me.tb_DCLEdit_02.Tag = "pasteTile"
        Me.tb_DCLEdit_02.ToolTipText = "Paste Tile from Clipboard"
        '
        'tb_DCLEdit_03
        '
        Me.tb_DCLEdit_03.ImageIndex = 3
        Me.tb_DCLEdit_03.Tag = "moveTileLeft"
        Me.tb_DCLEdit_03.ToolTipText = "Move Tile Left in hierarchy"
        '
        'tb_DCLEdit_04
        '
        Me.tb_DCLEdit_04.ImageIndex = 4
        Me.tb_DCLEdit_04.Tag = "moveTileRight"
        Me.tb_DCLEdit_04.ToolTipText = "Move Tile Right in hierarchy"
        '
        'tb_DCLEdit_05
        '
        Me.tb_DCLEdit_05.ImageIndex = 5
        Me.tb_DCLEdit_05.Tag = "moveTileUp"
        Me.tb_DCLEdit_05.ToolTipText = "Move Tile Up in hierarchy"
        '
        'tb_DCLEdit_06
        '
        Me.tb_DCLEdit_06.ImageIndex = 2
        Me.tb_DCLEdit_06.Tag = "moveTileDown"
        Me.tb_DCLEdit_06.ToolTipText = "Move Tile Down in hierarchy"
        '
        'tb_DCLEdit_07
        '
        Me.tb_DCLEdit_07.ImageIndex = 1
        Me.tb_DCLEdit_07.Tag = "deleteTile"
        Me.tb_DCLEdit_07.ToolTipText = "Delete Tile"
        '
        'ImageListForDClToolbar
        '
        Me.ImageListForDClToolbar.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageListForDClToolbar.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImageListForDClToolbar.ImageStream = CType(resources.GetObject("ImageListForDClToolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListForDClToolbar.TransparentColor = System.Drawing.Color.Transparent
        '
        'tab_right_attributes
        '
        Me.tab_right_attributes.Controls.AddRange(New System.Windows.Forms.Control() {Me.tb_codeline, Me.displayTip, Me.displayNA, Me.textDropDown, Me.textInput, Me.fgData})
        Me.tab_right_attributes.Location = New System.Drawing.Point(4, 22)
        Me.tab_right_attributes.Name = "tab_right_attributes"
        Me.tab_right_attributes.Size = New System.Drawing.Size(368, 238)
        Me.tab_right_attributes.TabIndex = 1
        Me.tab_right_attributes.Text = "DCL Tile Atributes"
        '
        'tb_codeline
        '
        Me.tb_codeline.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_codeline.Location = New System.Drawing.Point(220, 16)
        Me.tb_codeline.Multiline = True
        Me.tb_codeline.Name = "tb_codeline"
        Me.tb_codeline.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tb_codeline.Size = New System.Drawing.Size(80, 40)
        Me.tb_codeline.TabIndex = 10
        Me.tb_codeline.Text = ""
        '
        'displayTip
        '
        Me.displayTip.BackColor = System.Drawing.Color.White
        Me.displayTip.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.displayTip.Location = New System.Drawing.Point(208, 176)
        Me.displayTip.Multiline = True
        Me.displayTip.Name = "displayTip"
        Me.displayTip.ReadOnly = True
        Me.displayTip.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.displayTip.Size = New System.Drawing.Size(128, 40)
        Me.displayTip.TabIndex = 9
        Me.displayTip.Text = ""
        '
        'tb_main
        '
        Me.tb_main.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tb_main.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tb_New, Me.tb_Open, Me.tb_Save})
        Me.tb_main.ButtonSize = New System.Drawing.Size(26, 26)
        Me.tb_main.DropDownArrows = True
        Me.tb_main.ImageList = Me.ImageListForMainToolbar
        Me.tb_main.Name = "tb_main"
        Me.tb_main.ShowToolTips = True
        Me.tb_main.Size = New System.Drawing.Size(992, 33)
        Me.tb_main.TabIndex = 23
        '
        'tb_New
        '
        Me.tb_New.ImageIndex = 10
        Me.tb_New.Tag = "newvdcl"
        Me.tb_New.ToolTipText = "Start New VisualDCL File"
        '
        'tb_Open
        '
        Me.tb_Open.ImageIndex = 13
        Me.tb_Open.Tag = "openvdcl"
        Me.tb_Open.ToolTipText = "Open VisualDCL File"
        '
        'tb_Save
        '
        Me.tb_Save.ImageIndex = 9
        Me.tb_Save.Tag = "savevdcl"
        Me.tb_Save.ToolTipText = "Save Current VisualDCL File"
        '
        'display_info
        '
        Me.display_info.Location = New System.Drawing.Point(112, 4)
        Me.display_info.Name = "display_info"
        Me.display_info.Size = New System.Drawing.Size(836, 24)
        Me.display_info.TabIndex = 24
        Me.display_info.Text = "Label1"
        '
        'mnuJNotesSep01
        '
        Me.mnuJNotesSep01.Index = 5
        Me.mnuJNotesSep01.Text = "-"
        '
        'form_main
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(992, 697)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.display_info, Me.tb_main, Me.tab_right, Me.ToolBar, Me.tab_left, Me.imageListTV})
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hhp_main.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(11, 49)
        Me.Menu = Me.MainMenu1
        Me.Name = "form_main"
        Me.hhp_main.SetShowHelp(Me, True)
        Me.Text = "Visual DCL"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.tvDCLLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tvTiles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageListTV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_left.ResumeLayout(False)
        Me.tab_dcltiles.ResumeLayout(False)
        Me.tab_dclcode.ResumeLayout(False)
        Me.pnl_tab_dcl_tools.ResumeLayout(False)
        Me.tab_lispcode.ResumeLayout(False)
        Me.pnl_tab_lisp_tools.ResumeLayout(False)
        Me.tab_left_todo.ResumeLayout(False)
        Me.tab_left_help.ResumeLayout(False)
        CType(Me.browser_help, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_right.ResumeLayout(False)
        Me.tab_right_dcltiles.ResumeLayout(False)
        Me.tab_right_attributes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class 'form_main
