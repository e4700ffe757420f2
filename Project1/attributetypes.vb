''' <summary>
''' Declares two record shapes for dialog components that share one list of 35 attribute names, from
''' action to width, in the same order. DCLAttributes pairs a component type with one Boolean per
''' attribute. DCLObject holds one String per attribute, plus name, parent name, index, key name and
''' image name fields. Because both lists use the same names, each attribute field in one structure
''' has a counterpart of the same name in the other.
''' </summary>
Module attributetypes
    ''' <summary>
    ''' Each Boolean field starts as False in a new instance, so a flag stays off until code sets
    ''' it.
    ''' </summary>
    Structure DCLAttributes
        ''' <summary>
        ''' This is the only non-Boolean field here, and like any String field it starts as Nothing.
        ''' </summary>
        Dim ComponentType As String
        Dim action As Boolean
        Dim alignment As Boolean
        Dim allow_accept As Boolean
        Dim aspect_ratio As Boolean
        Dim big_increment As Boolean
        Dim children_alignment As Boolean
        Dim children_fixed_height As Boolean
        Dim children_fixed_width As Boolean
        Dim color As Boolean
        Dim edit_limit As Boolean
        Dim edit_width As Boolean
        Dim fixed_height As Boolean
        Dim fixed_width As Boolean
        Dim fixed_width_font As Boolean
        Dim height As Boolean
        Dim initial_focus As Boolean
        Dim is_bold As Boolean
        Dim is_cancel As Boolean
        Dim is_default As Boolean
        Dim is_enabled As Boolean
        Dim is_tab_stop As Boolean
        Dim key As Boolean
        Dim label As Boolean
        Dim layout As Boolean
        Dim list As Boolean
        Dim max_value As Boolean
        Dim min_value As Boolean
        Dim mnemonic As Boolean
        Dim multiple_select As Boolean
        Dim password_char As Boolean
        Dim small_increment As Boolean
        Dim tabs As Boolean
        Dim tab_truncate As Boolean
        Dim value As Boolean
        Dim width As Boolean
    End Structure
    ''' <summary>
    ''' Every String field starts as Nothing in a new instance, so an attribute that was never
    ''' assigned can be told apart from one that was given any text.
    ''' </summary>
    Structure DCLObject
        Dim Name As String
        Dim ParentName As String
        ''' <summary>
        ''' Int16 limits Index to the range -32768 through 32767.
        ''' </summary>
        Dim Index As Int16
        ''' <summary>
        ''' Same name and type as the ComponentType field of DCLAttributes.
        ''' </summary>
        Dim ComponentType As String
        Dim KeyName As String
        Dim ImageName As String
        Dim action As String
        Dim alignment As String
        Dim allow_accept As String
        Dim aspect_ratio As String
        Dim big_increment As String
        Dim children_alignment As String
        Dim children_fixed_height As String
        Dim children_fixed_width As String
        Dim color As String
        Dim edit_limit As String
        Dim edit_width As String
        Dim fixed_height As String
        Dim fixed_width As String
        Dim fixed_width_font As String
        Dim height As String
        Dim initial_focus As String
        Dim is_bold As String
        Dim is_cancel As String
        Dim is_default As String
        Dim is_enabled As String
        Dim is_tab_stop As String
        Dim key As String
        Dim label As String
        Dim layout As String
        Dim list As String
        Dim max_value As String
        Dim min_value As String
        Dim mnemonic As String
        Dim multiple_select As String
        Dim password_char As String
        Dim small_increment As String
        Dim tabs As String
        Dim tab_truncate As String
        Dim value As String
        Dim width As String
    End Structure
End Module
