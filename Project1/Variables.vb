' Holds program-wide state shared by the forms: string lists grouped by Lisp and DCL element kind,
' two alias strings, one file-info record for each editor (DCL, JNotes, Lisp), a hidden form, and
' three small record types. These are public members of a module, so any code in the project can
' use them without naming the module. The open routines in form_main write file names and paths
' straight into these fields.
Partial Module variables

    
#Region " All Variables "

    'for lisp expresions
    Public rxpn As New List(Of String)
    Public rxfunction As New List(Of String)
    Public rxcpnt As New List(Of String)
    Public rxsubrs As New List(Of String)
    Public rxcallbak As New List(Of String)
    Public rxkeyf As New List(Of String)
    Public rxvars As New List(Of String)
    Public rxargument As New List(Of String)
    Public rxkeywords As New List(Of String)
    Public rxquoted As New List(Of String)
    Public rxDCLquoted As New List(Of String)
    Public rxDCLcommands As New List(Of String)

    'Variables to alias
    Public ErrorAliasStr As String
    Public ThisModuleAliasStr As String

    'Variable to hold RTB file information
    Public DCLFileInfo As FileInfoClassType
    ''' <summary>
    ''' The three file-info fields are Structures, so each one is the only stored copy. Code such as
    ''' OpenLispFile sets their members in place; copying one into a local and editing the local
    ''' would leave the shared value unchanged.
    ''' </summary>
    Public JNotesFileInfo As FileInfoClassType
    Public LispFileInfo As FileInfoClassType


    Public phantomWindow As New System.Windows.Forms.Form 'used for printing the RTB

    ''' <summary>
    ''' Numbering starts at 1, so an unset variable of this type holds 0, which matches no member.
    ''' </summary>
    Public Enum enumFileExtensionType
        DCL = 1
        JNOTES = 2
        LISP = 3
    End Enum

#End Region


#Region " All enumerations "


#End Region
#Region " All types "

    Public Structure LayerPropertiesType
        Dim LockStr As String
        Dim LinetypeStr As String
        Dim ColorStr As String
    End Structure

    'File info
    Public Structure FileInfoClassType
        Dim SaveStr As String
        Dim FileAndPathStr As String
        Dim FileNameStr As String
        Dim PathStr As String
        Dim ClassNameStr As String
    End Structure

    'DCL command help
    Public Structure DCLCommandTipType
        Dim DescriptionStr As String
        Dim CommandSyntax As String
        Dim LengthyDescription As String
    End Structure

#End Region
#Region " All Objects "


#End Region
#Region " All Arrays "


#End Region

End Module
