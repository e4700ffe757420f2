Option Strict Off
Option Explicit On
Partial Friend Class form_main
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' WithEvents lets handlers declared with Handles on these fields attach automatically.
	''' Assigning another object to a field moves those handlers to it, and setting it to Nothing
	''' detaches them.
	''' </summary>
	Public WithEvents mnuInsertBR As System.Windows.Forms.MenuItem
	''' <summary>
	''' Declaration alone creates no MenuItem: each field is Nothing until an instance is assigned,
	''' and no Handles-based handler for it is attached before then. Although these fields are
	''' Public, only code in the same assembly can reach them, because form_main is Friend.
	''' </summary>
	Public WithEvents mnuInsertB As System.Windows.Forms.MenuItem
	Public WithEvents mnuInsertC As System.Windows.Forms.MenuItem
	Public WithEvents mnuInsertCon As System.Windows.Forms.MenuItem
	Public WithEvents mnuInsertDia As System.Windows.Forms.MenuItem
	Public WithEvents mnuInsertEB As System.Windows.Forms.MenuItem
	Public WithEvents mnuInsertErr As System.Windows.Forms.MenuItem
	Public WithEvents mnuInsertImg As System.Windows.Forms.MenuItem
	Public WithEvents mnuInsertIB As System.Windows.Forms.MenuItem
	Public WithEvents mnuInsertLB As System.Windows.Forms.MenuItem
	Public WithEvents mnuInsertOKO As System.Windows.Forms.MenuItem
	Public WithEvents mnuInsertOKC As System.Windows.Forms.MenuItem
	Public WithEvents mnuInsertOKCH As System.Windows.Forms.MenuItem
	''' <summary>
	''' Handlers for any of these fields can name MenuItem events such as Click, Popup and Select in
	''' their Handles clauses.
	''' </summary>
	Public WithEvents mnuInsertOKCHE As System.Windows.Forms.MenuItem
	Public WithEvents mnuInsertOKCHI As System.Windows.Forms.MenuItem
	Public WithEvents mnuInsertPar As System.Windows.Forms.MenuItem
	Public WithEvents mnuInsertPL As System.Windows.Forms.MenuItem
	Public WithEvents mnuInsertRB As System.Windows.Forms.MenuItem
	Public WithEvents mnuInsertRC As System.Windows.Forms.MenuItem
	Public WithEvents mnuInsertRR As System.Windows.Forms.MenuItem
	Public WithEvents mnuInsertR As System.Windows.Forms.MenuItem
	Public WithEvents mnuInsertS As System.Windows.Forms.MenuItem
	Public WithEvents mnuInsertT As System.Windows.Forms.MenuItem
	Public WithEvents mnuInsertTP As System.Windows.Forms.MenuItem
	Public WithEvents mnuInsertTog As System.Windows.Forms.MenuItem
	''' <summary>
	''' Any code in the assembly that holds a form_main reference can replace this item, so its
	''' handlers run for whichever object the field holds when the event fires.
	''' </summary>
	Public WithEvents mnuInsertSpacer As System.Windows.Forms.MenuItem
	Public WithEvents mnuInsertSpacer0 As System.Windows.Forms.MenuItem
	Public WithEvents mnuInsert As System.Windows.Forms.MenuItem
	Public WithEvents mnuBuildDcl As System.Windows.Forms.MenuItem
	Public WithEvents mnuBuild As System.Windows.Forms.MenuItem
	Public WithEvents mnuHelpTopics As System.Windows.Forms.MenuItem
	Public WithEvents HelpLine1 As System.Windows.Forms.MenuItem
	Public WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
	''' <summary>
	''' A Handles clause that names this field compiles only while the field is declared WithEvents,
	''' so removing that keyword breaks every such handler.
	''' </summary>
	Public WithEvents mnuHelp As System.Windows.Forms.MenuItem
End Class
