' Adds five public menu item fields to the main form through a partial class declaration.
#Region "Imports"
Imports System.Math
Imports System.Data.OleDb
Imports System.Threading.Thread
#End Region

Partial Friend Class form_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these items, and reassigning a field moves its
    ''' handlers to the new item.
    ''' </summary>
    Public WithEvents mnuInsertSpacer1 As System.Windows.Forms.MenuItem
    Public WithEvents mnuBuildSep01 As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileSep01 As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileSep02 As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileSep03 As System.Windows.Forms.MenuItem


End Class
