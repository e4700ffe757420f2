Partial Module variables
    ' Public Variables Declarations
    Structure FileNameInfo
        Dim FileNameStr As String 'Filenamestr of the current Visual DCL file product
        Dim PathStr As String 'Path string for the current Visual DCL file product
        Dim FileAndPathStr As String
    End Structure

    Public ErrorClass As cls_error = New cls_error 'Class variable for the error handling class object
    Public ParanStateClass As cls_paran_info = New cls_paran_info

    Public ProjName As String ' File string for the current Visual DCL project name
    Public ProjNameandPath As String
    Public ProjNameOnly As String

    ''' <summary>
    ''' Declared without bounds, this array is Nothing until it is first sized with ReDim.
    ''' </summary>
    Public DCLObjectArray() As attributetypes.DCLObject 'Database array for the values of the current .dcl file being viewed
    ''' <summary>
    ''' DCLObject is a structure, so assigning an element here copies it, and later edits to the
    ''' array leave the clipboard unchanged.
    ''' </summary>
    Public DCLObjectClipBoard As attributetypes.DCLObject
    Public DCLObjectBlank As attributetypes.DCLObject
    ''' <summary>
    ''' Int16 caps object counts and positions at 32767.
    ''' </summary>
    Public DCLObjectQty As Int16
    Public DCLObjectCurrent As Int16
    Public AttributesArray() As String 'String array for all the possible attributes to a dcl object
    Public VBComponentNum As Int16 'Num of last component number to be opened

    ''' <summary>
    ''' Upper bounds are inclusive, so this holds 32 rows by 36 columns.
    ''' </summary>
    Public DCLComponents(31, 35) As Object
    Public DCLLines() As String
    Public LispLines() As String
    Public DialogName As String
    Public PathName As String
    Public NewFlag As Boolean
    Public initializeFlag As Boolean
    Structure CommandTip
        Dim CommandName As String
        Dim DescriptionStr As String
        Dim LengthyDescription As String
        Dim CommandSyntax As String
    End Structure
    Public CommandTips() As CommandTip
    Public DCLCommandTips() As CommandTip

    Structure AttributeTip
        Dim Example As String
        Dim DefaultStr As String
        Dim Tip As String
        Dim Paranthesis As Boolean
    End Structure
    ''' <summary>
    ''' Bound 35 gives 36 tips, indices 0 through 35.
    ''' </summary>
    Public AttributeTipsArray(35) As AttributeTip

    Public XMLClass As cls_xml = New cls_xml 'Class variable for the XML class object

    Public DisplayInfoClass As cls_info_display = New cls_info_display

    Public HHelpClass As cls_hhelp = New cls_hhelp

    Public recLength As Integer

    Public acadSuppOrig As String
    Public acadSuppRestore As String
End Module
