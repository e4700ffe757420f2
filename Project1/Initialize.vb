Option Strict Off
Option Explicit On
''' <summary>
''' Startup wiring for the designer. The panes, the component/attribute grid and the attribute name
''' list are all filled from the single routine below.
''' </summary>
Module initialize
''' <summary>
''' The steps run in a fixed order: information pane, help pane, the DCLComponents grid,
''' AttributesArray, and the tooltip data last. Calling it again writes the same values into every
''' grid cell and reallocates AttributesArray.
''' </summary>
Sub startUp()
	
	'Initilizes the Display Information Window
	DisplayInfoClass.InitDisplayBox(form_main.DefInstance.display_info)
	' This call is passed no control. The display_info box reaches DisplayInfoClass only through
	' InitDisplayBox just above, so this call must stay after it.
	DisplayInfoClass.SetStartupInfo()
	
	'Initilizes the Help Information Window
	HHelpClass.setHHelpCtrl(form_main.DefInstance.hhp_main)

'this grid data determines which attributes can be applied to a given component

    DCLComponents(1, 0) = "boxed_column"
    ' Grid layout: the first index picks a component, and rows 1 to 31 are filled here (row 0 is
    ' not). Column 0 holds the component name, and columns 1 to 35 each hold one flag, where
    ' column n refers to AttributesArray(n). For example, DCLComponents(5, 18) = True lets
    ' "button" carry AttributesArray(18), "is_cancel". DCLComponents is not resized in this
    ' routine, so its declared bounds must reach at least (31, 35) or these assignments raise an
    ' out-of-range error. Columns 1, 2, 12, 13, 15, 20, 21, 22, 28 and 35 are True in every row.
    ' The comments on the rows below name only what sets each row apart. Rows 1 to 4 and row 6 are
    ' identical: besides the shared columns they allow 6, 7 and 8 (the children_ attributes), 23
    ' (label) and 34 (value).
    DCLComponents(1, 1) = True
    ' A lookup pairs the two indexes. DCLComponents(1, 2) sits in column 2, which matches
    ' AttributesArray(2), "alignment", so boxed_column may take alignment. The name list is filled
    ' only near the end of this routine, so nothing in the grid section reads it while the flags
    ' are being written.
    DCLComponents(1, 2) = True
    DCLComponents(1, 3) = False
    DCLComponents(1, 4) = False
    DCLComponents(1, 5) = False
    ' Columns 6, 7 and 8 always change together: in each of the 31 rows they are either all True
    ' or all False. Eight rows have them True: the four boxed_ rows, column, radio_column,
    ' radio_row and row.
    DCLComponents(1, 6) = True
    DCLComponents(1, 7) = True
    ' Rows 1 and 6, boxed_column and column, match in every flag, so in this grid the box adds no
    ' attribute over the plain column.
    DCLComponents(1, 8) = True
    DCLComponents(1, 9) = False
    DCLComponents(1, 10) = False
    DCLComponents(1, 11) = False
    DCLComponents(1, 12) = True
    DCLComponents(1, 13) = True
    DCLComponents(1, 14) = False
    DCLComponents(1, 15) = True
    DCLComponents(1, 16) = False
    DCLComponents(1, 17) = False
    DCLComponents(1, 18) = False
    DCLComponents(1, 19) = False
    DCLComponents(1, 20) = True
    DCLComponents(1, 21) = True
    DCLComponents(1, 22) = True
    ' Label (column 23) is True in 14 of the 31 rows. It splits the rows that have children_
    ' flags: the boxed_ rows and column allow it, while radio_column, radio_row and row do not.
    DCLComponents(1, 23) = True
    DCLComponents(1, 24) = False
    DCLComponents(1, 25) = False
    DCLComponents(1, 26) = False
    DCLComponents(1, 27) = False
    DCLComponents(1, 28) = True
    DCLComponents(1, 29) = False
    DCLComponents(1, 30) = False
    DCLComponents(1, 31) = False
    DCLComponents(1, 32) = False
    DCLComponents(1, 33) = False
    ' Value (column 34) is True in 28 rows. Button, image and image_button are the three rows with
    ' it False.
    DCLComponents(1, 34) = True
    ' Row 1 ends with 15 True cells out of its 35 flags, the same count as rows 2 to 4 and 6.
    DCLComponents(1, 35) = True


    ' Same flags as row 1; only the name in column 0 differs.
    DCLComponents(2, 0) = "boxed_radio_column"
    DCLComponents(2, 1) = True
    DCLComponents(2, 2) = True
    DCLComponents(2, 3) = False
    DCLComponents(2, 4) = False
    DCLComponents(2, 5) = False
    DCLComponents(2, 6) = True
    DCLComponents(2, 7) = True
    DCLComponents(2, 8) = True
    DCLComponents(2, 9) = False
    DCLComponents(2, 10) = False
    DCLComponents(2, 11) = False
    DCLComponents(2, 12) = True
    DCLComponents(2, 13) = True
    DCLComponents(2, 14) = False
    DCLComponents(2, 15) = True
    DCLComponents(2, 16) = False
    DCLComponents(2, 17) = False
    DCLComponents(2, 18) = False
    DCLComponents(2, 19) = False
    DCLComponents(2, 20) = True
    DCLComponents(2, 21) = True
    DCLComponents(2, 22) = True
    ' Label is the single cell that separates this row from radio_column (row 22); every other
    ' flag of the two rows agrees.
    DCLComponents(2, 23) = True
    DCLComponents(2, 24) = False
    DCLComponents(2, 25) = False
    DCLComponents(2, 26) = False
    DCLComponents(2, 27) = False
    DCLComponents(2, 28) = True
    DCLComponents(2, 29) = False
    DCLComponents(2, 30) = False
    DCLComponents(2, 31) = False
    DCLComponents(2, 32) = False
    DCLComponents(2, 33) = False
    DCLComponents(2, 34) = True
    DCLComponents(2, 35) = True


    ' Same flags as row 1; only the name in column 0 differs.
    DCLComponents(3, 0) = "boxed_radio_row"
    DCLComponents(3, 1) = True
    DCLComponents(3, 2) = True
    DCLComponents(3, 3) = False
    DCLComponents(3, 4) = False
    DCLComponents(3, 5) = False
    DCLComponents(3, 6) = True
    DCLComponents(3, 7) = True
    DCLComponents(3, 8) = True
    DCLComponents(3, 9) = False
    DCLComponents(3, 10) = False
    DCLComponents(3, 11) = False
    DCLComponents(3, 12) = True
    DCLComponents(3, 13) = True
    DCLComponents(3, 14) = False
    DCLComponents(3, 15) = True
    DCLComponents(3, 16) = False
    DCLComponents(3, 17) = False
    DCLComponents(3, 18) = False
    DCLComponents(3, 19) = False
    DCLComponents(3, 20) = True
    DCLComponents(3, 21) = True
    DCLComponents(3, 22) = True
    ' This row and radio_row (row 23) differ only in this label cell, the same way row 2 differs
    ' from its unboxed form.
    DCLComponents(3, 23) = True
    DCLComponents(3, 24) = False
    DCLComponents(3, 25) = False
    DCLComponents(3, 26) = False
    DCLComponents(3, 27) = False
    DCLComponents(3, 28) = True
    DCLComponents(3, 29) = False
    DCLComponents(3, 30) = False
    DCLComponents(3, 31) = False
    DCLComponents(3, 32) = False
    DCLComponents(3, 33) = False
    DCLComponents(3, 34) = True
    DCLComponents(3, 35) = True


    ' Same flags as row 1; only the name in column 0 differs.
    DCLComponents(4, 0) = "boxed_row"
    DCLComponents(4, 1) = True
    DCLComponents(4, 2) = True
    DCLComponents(4, 3) = False
    DCLComponents(4, 4) = False
    DCLComponents(4, 5) = False
    DCLComponents(4, 6) = True
    DCLComponents(4, 7) = True
    DCLComponents(4, 8) = True
    DCLComponents(4, 9) = False
    DCLComponents(4, 10) = False
    DCLComponents(4, 11) = False
    DCLComponents(4, 12) = True
    DCLComponents(4, 13) = True
    DCLComponents(4, 14) = False
    DCLComponents(4, 15) = True
    DCLComponents(4, 16) = False
    DCLComponents(4, 17) = False
    DCLComponents(4, 18) = False
    DCLComponents(4, 19) = False
    DCLComponents(4, 20) = True
    DCLComponents(4, 21) = True
    DCLComponents(4, 22) = True
    ' boxed_row and row (row 24) differ only here, at label.
    DCLComponents(4, 23) = True
    DCLComponents(4, 24) = False
    DCLComponents(4, 25) = False
    DCLComponents(4, 26) = False
    DCLComponents(4, 27) = False
    DCLComponents(4, 28) = True
    DCLComponents(4, 29) = False
    DCLComponents(4, 30) = False
    DCLComponents(4, 31) = False
    DCLComponents(4, 32) = False
    DCLComponents(4, 33) = False
    DCLComponents(4, 34) = True
    DCLComponents(4, 35) = True


    ' The only row with columns 18 and 19 (is_cancel, is_default) set. It allows label (23) but,
    ' like image and image_button, not value (34).
    DCLComponents(5, 0) = "button"
    DCLComponents(5, 1) = True
    DCLComponents(5, 2) = True
    DCLComponents(5, 3) = False
    DCLComponents(5, 4) = False
    DCLComponents(5, 5) = False
    ' Unlike rows 1 to 4 and 6, button has all three children_ columns False, yet it still allows
    ' label as they do.
    DCLComponents(5, 6) = False
    DCLComponents(5, 7) = False
    DCLComponents(5, 8) = False
    DCLComponents(5, 9) = False
    DCLComponents(5, 10) = False
    DCLComponents(5, 11) = False
    DCLComponents(5, 12) = True
    DCLComponents(5, 13) = True
    DCLComponents(5, 14) = False
    DCLComponents(5, 15) = True
    DCLComponents(5, 16) = False
    DCLComponents(5, 17) = False
    DCLComponents(5, 18) = True
    DCLComponents(5, 19) = True
    DCLComponents(5, 20) = True
    DCLComponents(5, 21) = True
    DCLComponents(5, 22) = True
    DCLComponents(5, 23) = True
    DCLComponents(5, 24) = False
    DCLComponents(5, 25) = False
    DCLComponents(5, 26) = False
    DCLComponents(5, 27) = False
    DCLComponents(5, 28) = True
    DCLComponents(5, 29) = False
    DCLComponents(5, 30) = False
    DCLComponents(5, 31) = False
    DCLComponents(5, 32) = False
    DCLComponents(5, 33) = False
    DCLComponents(5, 34) = False
    ' Button totals 13 True cells: the ten shared columns plus is_cancel, is_default and label.
    DCLComponents(5, 35) = True


    ' Same flags as rows 1 to 4. Unlike radio_column, radio_row and row, it keeps label (23)
    ' alongside the children_ flags.
    DCLComponents(6, 0) = "column"
    DCLComponents(6, 1) = True
    DCLComponents(6, 2) = True
    DCLComponents(6, 3) = False
    DCLComponents(6, 4) = False
    DCLComponents(6, 5) = False
    ' Nothing in this routine copies one row into another. A change meant for all five rows that
    ' hold both label and the children_ flags must therefore be written into rows 1 to 4 and 6
    ' separately, or they stop matching.
    DCLComponents(6, 6) = True
    DCLComponents(6, 7) = True
    DCLComponents(6, 8) = True
    DCLComponents(6, 9) = False
    DCLComponents(6, 10) = False
    DCLComponents(6, 11) = False
    DCLComponents(6, 12) = True
    DCLComponents(6, 13) = True
    DCLComponents(6, 14) = False
    DCLComponents(6, 15) = True
    DCLComponents(6, 16) = False
    DCLComponents(6, 17) = False
    DCLComponents(6, 18) = False
    DCLComponents(6, 19) = False
    DCLComponents(6, 20) = True
    DCLComponents(6, 21) = True
    DCLComponents(6, 22) = True
    DCLComponents(6, 23) = True
    DCLComponents(6, 24) = False
    DCLComponents(6, 25) = False
    DCLComponents(6, 26) = False
    DCLComponents(6, 27) = False
    DCLComponents(6, 28) = True
    DCLComponents(6, 29) = False
    DCLComponents(6, 30) = False
    DCLComponents(6, 31) = False
    DCLComponents(6, 32) = False
    DCLComponents(6, 33) = False
    DCLComponents(6, 34) = True
    DCLComponents(6, 35) = True


    ' Only the shared columns plus value (34): no children_ flags and no label (23). Rows 10, 14
    ' to 19 and 29 to 31 carry exactly these flags.
    DCLComponents(7, 0) = "concatenation"
    DCLComponents(7, 1) = True
    DCLComponents(7, 2) = True
    DCLComponents(7, 3) = False
    DCLComponents(7, 4) = False
    DCLComponents(7, 5) = False
    DCLComponents(7, 6) = False
    DCLComponents(7, 7) = False
    DCLComponents(7, 8) = False
    DCLComponents(7, 9) = False
    DCLComponents(7, 10) = False
    DCLComponents(7, 11) = False
    DCLComponents(7, 12) = True
    DCLComponents(7, 13) = True
    DCLComponents(7, 14) = False
    DCLComponents(7, 15) = True
    DCLComponents(7, 16) = False
    DCLComponents(7, 17) = False
    DCLComponents(7, 18) = False
    DCLComponents(7, 19) = False
    DCLComponents(7, 20) = True
    DCLComponents(7, 21) = True
    DCLComponents(7, 22) = True
    ' Label is False here. Setting it True would turn this row into a copy of radio_button (row
    ' 21).
    DCLComponents(7, 23) = False
    DCLComponents(7, 24) = False
    DCLComponents(7, 25) = False
    DCLComponents(7, 26) = False
    DCLComponents(7, 27) = False
    DCLComponents(7, 28) = True
    DCLComponents(7, 29) = False
    DCLComponents(7, 30) = False
    DCLComponents(7, 31) = False
    DCLComponents(7, 32) = False
    DCLComponents(7, 33) = False
    ' With value on, row 7 holds 11 True cells, the fewest of any row. Eleven of the 31 rows, this
    ' one and the ten listed above it, share this exact pattern, which makes it the most common
    ' row in the grid.
    DCLComponents(7, 34) = True
    DCLComponents(7, 35) = True


    ' Adds initial_focus (16), which no other row sets, and label (23).
    DCLComponents(8, 0) = "dialog"
    DCLComponents(8, 1) = True
    DCLComponents(8, 2) = True
    DCLComponents(8, 3) = False
    DCLComponents(8, 4) = False
    DCLComponents(8, 5) = False
    DCLComponents(8, 6) = False
    DCLComponents(8, 7) = False
    DCLComponents(8, 8) = False
    DCLComponents(8, 9) = False
    DCLComponents(8, 10) = False
    DCLComponents(8, 11) = False
    DCLComponents(8, 12) = True
    DCLComponents(8, 13) = True
    DCLComponents(8, 14) = False
    DCLComponents(8, 15) = True
    DCLComponents(8, 16) = True
    DCLComponents(8, 17) = False
    DCLComponents(8, 18) = False
    DCLComponents(8, 19) = False
    DCLComponents(8, 20) = True
    DCLComponents(8, 21) = True
    DCLComponents(8, 22) = True
    DCLComponents(8, 23) = True
    DCLComponents(8, 24) = False
    DCLComponents(8, 25) = False
    DCLComponents(8, 26) = False
    DCLComponents(8, 27) = False
    DCLComponents(8, 28) = True
    DCLComponents(8, 29) = False
    DCLComponents(8, 30) = False
    DCLComponents(8, 31) = False
    DCLComponents(8, 32) = False
    DCLComponents(8, 33) = False
    DCLComponents(8, 34) = True
    ' Worked count: the 11 True cells of row 7, plus initial_focus and label, give dialog 13 True
    ' cells.
    DCLComponents(8, 35) = True

    ' Adds allow_accept (3), edit_limit (10, no other row), edit_width (11), label (23) and
    ' password_char (30, no other row).
    DCLComponents(9, 0) = "edit_box"
    DCLComponents(9, 1) = True
    DCLComponents(9, 2) = True
    ' Allow_accept (column 3) is True in three rows only: edit_box, image_button and list_box.
    ' Popup_list, which is close to list_box in other columns, has it False.
    DCLComponents(9, 3) = True
    DCLComponents(9, 4) = False
    DCLComponents(9, 5) = False
    DCLComponents(9, 6) = False
    DCLComponents(9, 7) = False
    DCLComponents(9, 8) = False
    DCLComponents(9, 9) = False
    DCLComponents(9, 10) = True
    ' Edit_width is True in this row and in popup_list (row 20), and False in the other 29 rows.
    DCLComponents(9, 11) = True
    DCLComponents(9, 12) = True
    DCLComponents(9, 13) = True
    DCLComponents(9, 14) = False
    DCLComponents(9, 15) = True
    DCLComponents(9, 16) = False
    DCLComponents(9, 17) = False
    DCLComponents(9, 18) = False
    DCLComponents(9, 19) = False
    DCLComponents(9, 20) = True
    DCLComponents(9, 21) = True
    DCLComponents(9, 22) = True
    DCLComponents(9, 23) = True
    DCLComponents(9, 24) = False
    DCLComponents(9, 25) = False
    DCLComponents(9, 26) = False
    DCLComponents(9, 27) = False
    DCLComponents(9, 28) = True
    DCLComponents(9, 29) = False
    DCLComponents(9, 30) = True
    DCLComponents(9, 31) = False
    DCLComponents(9, 32) = False
    DCLComponents(9, 33) = False
    DCLComponents(9, 34) = True
    ' Edit_box totals 16 True cells, tied with slider. Only list_box (18) and popup_list (17) have
    ' more.
    DCLComponents(9, 35) = True

    ' Same flags as row 7.
    DCLComponents(10, 0) = "errtile"
    ' Row 10 copies row 7, and so does ok_cancel_help_errtile (row 17). The grid therefore gives
    ' errtile and that combined row the same attributes.
    DCLComponents(10, 1) = True
    DCLComponents(10, 2) = True
    DCLComponents(10, 3) = False
    DCLComponents(10, 4) = False
    DCLComponents(10, 5) = False
    DCLComponents(10, 6) = False
    DCLComponents(10, 7) = False
    DCLComponents(10, 8) = False
    DCLComponents(10, 9) = False
    DCLComponents(10, 10) = False
    DCLComponents(10, 11) = False
    DCLComponents(10, 12) = True
    DCLComponents(10, 13) = True
    DCLComponents(10, 14) = False
    DCLComponents(10, 15) = True
    DCLComponents(10, 16) = False
    DCLComponents(10, 17) = False
    DCLComponents(10, 18) = False
    DCLComponents(10, 19) = False
    DCLComponents(10, 20) = True
    DCLComponents(10, 21) = True
    DCLComponents(10, 22) = True
    DCLComponents(10, 23) = False
    DCLComponents(10, 24) = False
    DCLComponents(10, 25) = False
    DCLComponents(10, 26) = False
    DCLComponents(10, 27) = False
    DCLComponents(10, 28) = True
    DCLComponents(10, 29) = False
    DCLComponents(10, 30) = False
    DCLComponents(10, 31) = False
    DCLComponents(10, 32) = False
    DCLComponents(10, 33) = False
    DCLComponents(10, 34) = True
    DCLComponents(10, 35) = True


    ' Adds aspect_ratio (4) and color (9), which only image and image_button allow. Value (34) is
    ' off here.
    DCLComponents(11, 0) = "image"
    DCLComponents(11, 1) = True
    DCLComponents(11, 2) = True
    DCLComponents(11, 3) = False
    ' Worked lookup: for image and aspect_ratio the pair of indexes is (11, 4), which reads True
    ' here. The same column reads False for button in row 5.
    DCLComponents(11, 4) = True
    DCLComponents(11, 5) = False
    DCLComponents(11, 6) = False
    DCLComponents(11, 7) = False
    DCLComponents(11, 8) = False
    ' Column 9 (color) follows column 4 exactly: both are True in rows 11 and 12 and False in all
    ' the others.
    DCLComponents(11, 9) = True
    DCLComponents(11, 10) = False
    DCLComponents(11, 11) = False
    DCLComponents(11, 12) = True
    DCLComponents(11, 13) = True
    DCLComponents(11, 14) = False
    DCLComponents(11, 15) = True
    DCLComponents(11, 16) = False
    DCLComponents(11, 17) = False
    DCLComponents(11, 18) = False
    DCLComponents(11, 19) = False
    DCLComponents(11, 20) = True
    DCLComponents(11, 21) = True
    DCLComponents(11, 22) = True
    DCLComponents(11, 23) = False
    DCLComponents(11, 24) = False
    DCLComponents(11, 25) = False
    DCLComponents(11, 26) = False
    DCLComponents(11, 27) = False
    DCLComponents(11, 28) = True
    DCLComponents(11, 29) = False
    DCLComponents(11, 30) = False
    DCLComponents(11, 31) = False
    DCLComponents(11, 32) = False
    DCLComponents(11, 33) = False
    DCLComponents(11, 34) = False
    ' Image totals 12 True cells: the ten shared columns plus aspect_ratio and color.
    DCLComponents(11, 35) = True

    ' The flags of image (row 11) plus allow_accept (3).
    DCLComponents(12, 0) = "image_button"
    DCLComponents(12, 1) = True
    DCLComponents(12, 2) = True
    ' This cell is the only difference from row 11. Clearing it would make image_button identical
    ' to image.
    DCLComponents(12, 3) = True
    DCLComponents(12, 4) = True
    DCLComponents(12, 5) = False
    DCLComponents(12, 6) = False
    DCLComponents(12, 7) = False
    DCLComponents(12, 8) = False
    DCLComponents(12, 9) = True
    DCLComponents(12, 10) = False
    DCLComponents(12, 11) = False
    DCLComponents(12, 12) = True
    DCLComponents(12, 13) = True
    DCLComponents(12, 14) = False
    DCLComponents(12, 15) = True
    DCLComponents(12, 16) = False
    DCLComponents(12, 17) = False
    DCLComponents(12, 18) = False
    DCLComponents(12, 19) = False
    DCLComponents(12, 20) = True
    DCLComponents(12, 21) = True
    DCLComponents(12, 22) = True
    DCLComponents(12, 23) = False
    DCLComponents(12, 24) = False
    DCLComponents(12, 25) = False
    DCLComponents(12, 26) = False
    DCLComponents(12, 27) = False
    DCLComponents(12, 28) = True
    DCLComponents(12, 29) = False
    DCLComponents(12, 30) = False
    DCLComponents(12, 31) = False
    DCLComponents(12, 32) = False
    DCLComponents(12, 33) = False
    DCLComponents(12, 34) = False
    ' Image_button totals 13 True cells, one more than image.
    DCLComponents(12, 35) = True

    ' Adds allow_accept (3), fixed_width_font (14), label (23), list (25), multiple_select (29, no
    ' other row), tabs (32) and tab_truncate (33).
    DCLComponents(13, 0) = "list_box"
    DCLComponents(13, 1) = True
    DCLComponents(13, 2) = True
    DCLComponents(13, 3) = True
    DCLComponents(13, 4) = False
    DCLComponents(13, 5) = False
    DCLComponents(13, 6) = False
    DCLComponents(13, 7) = False
    DCLComponents(13, 8) = False
    DCLComponents(13, 9) = False
    DCLComponents(13, 10) = False
    DCLComponents(13, 11) = False
    DCLComponents(13, 12) = True
    DCLComponents(13, 13) = True
    ' Columns 14, 25, 32 and 33 move together: each is True for list_box and popup_list and False
    ' for every other row.
    DCLComponents(13, 14) = True
    DCLComponents(13, 15) = True
    DCLComponents(13, 16) = False
    DCLComponents(13, 17) = False
    DCLComponents(13, 18) = False
    DCLComponents(13, 19) = False
    DCLComponents(13, 20) = True
    DCLComponents(13, 21) = True
    DCLComponents(13, 22) = True
    DCLComponents(13, 23) = True
    DCLComponents(13, 24) = False
    DCLComponents(13, 25) = True
    DCLComponents(13, 26) = False
    DCLComponents(13, 27) = False
    DCLComponents(13, 28) = True
    DCLComponents(13, 29) = True
    DCLComponents(13, 30) = False
    DCLComponents(13, 31) = False
    DCLComponents(13, 32) = True
    DCLComponents(13, 33) = True
    DCLComponents(13, 34) = True
    ' List_box holds 18 True cells, the most of any row in the grid.
    DCLComponents(13, 35) = True

    ' Rows 14 to 18 all carry the same flags as row 7.
    DCLComponents(14, 0) = "ok_only"
    DCLComponents(14, 1) = True
    DCLComponents(14, 2) = True
    DCLComponents(14, 3) = False
    DCLComponents(14, 4) = False
    DCLComponents(14, 5) = False
    DCLComponents(14, 6) = False
    DCLComponents(14, 7) = False
    DCLComponents(14, 8) = False
    DCLComponents(14, 9) = False
    DCLComponents(14, 10) = False
    DCLComponents(14, 11) = False
    DCLComponents(14, 12) = True
    DCLComponents(14, 13) = True
    DCLComponents(14, 14) = False
    DCLComponents(14, 15) = True
    DCLComponents(14, 16) = False
    DCLComponents(14, 17) = False
    ' The ok_ rows have neither is_cancel nor is_default. They also have label False, though they
    ' keep value True.
    DCLComponents(14, 18) = False
    DCLComponents(14, 19) = False
    DCLComponents(14, 20) = True
    DCLComponents(14, 21) = True
    DCLComponents(14, 22) = True
    DCLComponents(14, 23) = False
    DCLComponents(14, 24) = False
    DCLComponents(14, 25) = False
    DCLComponents(14, 26) = False
    DCLComponents(14, 27) = False
    DCLComponents(14, 28) = True
    DCLComponents(14, 29) = False
    DCLComponents(14, 30) = False
    DCLComponents(14, 31) = False
    DCLComponents(14, 32) = False
    DCLComponents(14, 33) = False
    DCLComponents(14, 34) = True
    DCLComponents(14, 35) = True

    ' Same flags as row 7.
    DCLComponents(15, 0) = "ok_cancel"
    ' Ok_only comes before ok_cancel, and the spacer rows come after toggle, so column 0 is not in
    ' sorted order. A search that assumes sorted names can miss entries, so a lookup by name has
    ' to check the rows one by one.
    DCLComponents(15, 1) = True
    DCLComponents(15, 2) = True
    DCLComponents(15, 3) = False
    DCLComponents(15, 4) = False
    DCLComponents(15, 5) = False
    DCLComponents(15, 6) = False
    DCLComponents(15, 7) = False
    DCLComponents(15, 8) = False
    DCLComponents(15, 9) = False
    DCLComponents(15, 10) = False
    DCLComponents(15, 11) = False
    DCLComponents(15, 12) = True
    DCLComponents(15, 13) = True
    DCLComponents(15, 14) = False
    DCLComponents(15, 15) = True
    DCLComponents(15, 16) = False
    DCLComponents(15, 17) = False
    DCLComponents(15, 18) = False
    DCLComponents(15, 19) = False
    DCLComponents(15, 20) = True
    DCLComponents(15, 21) = True
    DCLComponents(15, 22) = True
    DCLComponents(15, 23) = False
    DCLComponents(15, 24) = False
    DCLComponents(15, 25) = False
    DCLComponents(15, 26) = False
    DCLComponents(15, 27) = False
    DCLComponents(15, 28) = True
    DCLComponents(15, 29) = False
    DCLComponents(15, 30) = False
    DCLComponents(15, 31) = False
    DCLComponents(15, 32) = False
    DCLComponents(15, 33) = False
    DCLComponents(15, 34) = True
    DCLComponents(15, 35) = True

    ' Same flags as row 7.
    DCLComponents(16, 0) = "ok_cancel_help"
    ' Ok_cancel_help and the two rows after it gain no flag over ok_cancel. In this grid, the four
    ' ok_cancel rows and ok_only carry identical attributes.
    DCLComponents(16, 1) = True
    DCLComponents(16, 2) = True
    DCLComponents(16, 3) = False
    DCLComponents(16, 4) = False
    DCLComponents(16, 5) = False
    DCLComponents(16, 6) = False
    DCLComponents(16, 7) = False
    DCLComponents(16, 8) = False
    DCLComponents(16, 9) = False
    DCLComponents(16, 10) = False
    DCLComponents(16, 11) = False
    DCLComponents(16, 12) = True
    DCLComponents(16, 13) = True
    DCLComponents(16, 14) = False
    DCLComponents(16, 15) = True
    DCLComponents(16, 16) = False
    DCLComponents(16, 17) = False
    DCLComponents(16, 18) = False
    DCLComponents(16, 19) = False
    DCLComponents(16, 20) = True
    DCLComponents(16, 21) = True
    DCLComponents(16, 22) = True
    DCLComponents(16, 23) = False
    DCLComponents(16, 24) = False
    DCLComponents(16, 25) = False
    DCLComponents(16, 26) = False
    DCLComponents(16, 27) = False
    DCLComponents(16, 28) = True
    DCLComponents(16, 29) = False
    DCLComponents(16, 30) = False
    DCLComponents(16, 31) = False
    DCLComponents(16, 32) = False
    DCLComponents(16, 33) = False
    DCLComponents(16, 34) = True
    DCLComponents(16, 35) = True

    ' Same flags as row 7.
    DCLComponents(17, 0) = "ok_cancel_help_errtile"
    DCLComponents(17, 1) = True
    DCLComponents(17, 2) = True
    DCLComponents(17, 3) = False
    DCLComponents(17, 4) = False
    DCLComponents(17, 5) = False
    DCLComponents(17, 6) = False
    DCLComponents(17, 7) = False
    DCLComponents(17, 8) = False
    DCLComponents(17, 9) = False
    DCLComponents(17, 10) = False
    DCLComponents(17, 11) = False
    DCLComponents(17, 12) = True
    DCLComponents(17, 13) = True
    DCLComponents(17, 14) = False
    DCLComponents(17, 15) = True
    DCLComponents(17, 16) = False
    DCLComponents(17, 17) = False
    DCLComponents(17, 18) = False
    DCLComponents(17, 19) = False
    DCLComponents(17, 20) = True
    DCLComponents(17, 21) = True
    DCLComponents(17, 22) = True
    DCLComponents(17, 23) = False
    DCLComponents(17, 24) = False
    DCLComponents(17, 25) = False
    DCLComponents(17, 26) = False
    DCLComponents(17, 27) = False
    DCLComponents(17, 28) = True
    DCLComponents(17, 29) = False
    DCLComponents(17, 30) = False
    DCLComponents(17, 31) = False
    DCLComponents(17, 32) = False
    DCLComponents(17, 33) = False
    DCLComponents(17, 34) = True
    ' Eleven True cells, as in every row that copies row 7.
    DCLComponents(17, 35) = True

    ' Same flags as row 7.
    DCLComponents(18, 0) = "ok_cancel_help_info"
    ' Because no row is copied from another, a change meant for every ok_ row must be written into
    ' rows 14 to 18 one by one.
    DCLComponents(18, 1) = True
    DCLComponents(18, 2) = True
    DCLComponents(18, 3) = False
    DCLComponents(18, 4) = False
    DCLComponents(18, 5) = False
    DCLComponents(18, 6) = False
    DCLComponents(18, 7) = False
    DCLComponents(18, 8) = False
    DCLComponents(18, 9) = False
    DCLComponents(18, 10) = False
    DCLComponents(18, 11) = False
    DCLComponents(18, 12) = True
    DCLComponents(18, 13) = True
    DCLComponents(18, 14) = False
    DCLComponents(18, 15) = True
    DCLComponents(18, 16) = False
    DCLComponents(18, 17) = False
    DCLComponents(18, 18) = False
    DCLComponents(18, 19) = False
    DCLComponents(18, 20) = True
    DCLComponents(18, 21) = True
    DCLComponents(18, 22) = True
    DCLComponents(18, 23) = False
    DCLComponents(18, 24) = False
    DCLComponents(18, 25) = False
    DCLComponents(18, 26) = False
    DCLComponents(18, 27) = False
    DCLComponents(18, 28) = True
    DCLComponents(18, 29) = False
    DCLComponents(18, 30) = False
    DCLComponents(18, 31) = False
    DCLComponents(18, 32) = False
    DCLComponents(18, 33) = False
    DCLComponents(18, 34) = True
    DCLComponents(18, 35) = True

    ' Same flags as row 7; unlike column and row, none of the children_ flags (6, 7, 8) are set.
    DCLComponents(19, 0) = "paragraph"
    DCLComponents(19, 1) = True
    DCLComponents(19, 2) = True
    DCLComponents(19, 3) = False
    DCLComponents(19, 4) = False
    DCLComponents(19, 5) = False
    DCLComponents(19, 6) = False
    DCLComponents(19, 7) = False
    DCLComponents(19, 8) = False
    DCLComponents(19, 9) = False
    DCLComponents(19, 10) = False
    DCLComponents(19, 11) = False
    DCLComponents(19, 12) = True
    DCLComponents(19, 13) = True
    DCLComponents(19, 14) = False
    DCLComponents(19, 15) = True
    DCLComponents(19, 16) = False
    DCLComponents(19, 17) = False
    DCLComponents(19, 18) = False
    DCLComponents(19, 19) = False
    DCLComponents(19, 20) = True
    DCLComponents(19, 21) = True
    DCLComponents(19, 22) = True
    ' Paragraph has label False, while text and text_part (rows 26 and 27) have it True.
    DCLComponents(19, 23) = False
    DCLComponents(19, 24) = False
    DCLComponents(19, 25) = False
    DCLComponents(19, 26) = False
    DCLComponents(19, 27) = False
    DCLComponents(19, 28) = True
    DCLComponents(19, 29) = False
    DCLComponents(19, 30) = False
    DCLComponents(19, 31) = False
    DCLComponents(19, 32) = False
    DCLComponents(19, 33) = False
    DCLComponents(19, 34) = True
    DCLComponents(19, 35) = True

    ' Shares fixed_width_font (14), list (25), tabs (32) and tab_truncate (33) with list_box, and
    ' edit_width (11) with edit_box. It lacks allow_accept (3) and multiple_select (29), and adds
    ' label (23).
    DCLComponents(20, 0) = "popup_list"
    DCLComponents(20, 1) = True
    DCLComponents(20, 2) = True
    DCLComponents(20, 3) = False
    DCLComponents(20, 4) = False
    DCLComponents(20, 5) = False
    DCLComponents(20, 6) = False
    DCLComponents(20, 7) = False
    DCLComponents(20, 8) = False
    DCLComponents(20, 9) = False
    DCLComponents(20, 10) = False
    DCLComponents(20, 11) = True
    DCLComponents(20, 12) = True
    DCLComponents(20, 13) = True
    DCLComponents(20, 14) = True
    DCLComponents(20, 15) = True
    DCLComponents(20, 16) = False
    DCLComponents(20, 17) = False
    DCLComponents(20, 18) = False
    DCLComponents(20, 19) = False
    DCLComponents(20, 20) = True
    DCLComponents(20, 21) = True
    DCLComponents(20, 22) = True
    DCLComponents(20, 23) = True
    DCLComponents(20, 24) = False
    ' Worked lookup: DCLComponents(20, 25) pairs with AttributesArray(25), "list", and reads True.
    ' Slider in row 25 reads False at the same column.
    DCLComponents(20, 25) = True
    DCLComponents(20, 26) = False
    DCLComponents(20, 27) = False
    DCLComponents(20, 28) = True
    DCLComponents(20, 29) = False
    DCLComponents(20, 30) = False
    DCLComponents(20, 31) = False
    DCLComponents(20, 32) = True
    DCLComponents(20, 33) = True
    DCLComponents(20, 34) = True
    ' Popup_list totals 17 True cells, one fewer than list_box.
    DCLComponents(20, 35) = True

    ' Adds label (23) to the shared columns and value (34). Toggle (row 28) and text_part (row 27)
    ' carry the same flags.
    DCLComponents(21, 0) = "radio_button"
    DCLComponents(21, 1) = True
    DCLComponents(21, 2) = True
    DCLComponents(21, 3) = False
    DCLComponents(21, 4) = False
    DCLComponents(21, 5) = False
    DCLComponents(21, 6) = False
    DCLComponents(21, 7) = False
    DCLComponents(21, 8) = False
    DCLComponents(21, 9) = False
    DCLComponents(21, 10) = False
    DCLComponents(21, 11) = False
    DCLComponents(21, 12) = True
    DCLComponents(21, 13) = True
    DCLComponents(21, 14) = False
    DCLComponents(21, 15) = True
    DCLComponents(21, 16) = False
    DCLComponents(21, 17) = False
    DCLComponents(21, 18) = False
    DCLComponents(21, 19) = False
    DCLComponents(21, 20) = True
    DCLComponents(21, 21) = True
    DCLComponents(21, 22) = True
    ' Radio_button keeps label but has no children_ columns. Radio_column and radio_row (rows 22
    ' and 23) are the reverse.
    DCLComponents(21, 23) = True
    DCLComponents(21, 24) = False
    DCLComponents(21, 25) = False
    DCLComponents(21, 26) = False
    DCLComponents(21, 27) = False
    DCLComponents(21, 28) = True
    DCLComponents(21, 29) = False
    DCLComponents(21, 30) = False
    DCLComponents(21, 31) = False
    DCLComponents(21, 32) = False
    DCLComponents(21, 33) = False
    DCLComponents(21, 34) = True
    ' Twelve True cells, as in text_part and toggle.
    DCLComponents(21, 35) = True

    ' Keeps the children_ flags (6, 7, 8) but, unlike boxed_radio_column, not label (23). Rows 23
    ' and 24 carry the same flags.
    DCLComponents(22, 0) = "radio_column"
    DCLComponents(22, 1) = True
    DCLComponents(22, 2) = True
    DCLComponents(22, 3) = False
    DCLComponents(22, 4) = False
    DCLComponents(22, 5) = False
    ' Rows 22 to 24 are the only rows with children_ flags and no label. The other five rows with
    ' children_ flags all allow label.
    DCLComponents(22, 6) = True
    DCLComponents(22, 7) = True
    DCLComponents(22, 8) = True
    DCLComponents(22, 9) = False
    DCLComponents(22, 10) = False
    DCLComponents(22, 11) = False
    DCLComponents(22, 12) = True
    DCLComponents(22, 13) = True
    DCLComponents(22, 14) = False
    DCLComponents(22, 15) = True
    DCLComponents(22, 16) = False
    DCLComponents(22, 17) = False
    DCLComponents(22, 18) = False
    DCLComponents(22, 19) = False
    DCLComponents(22, 20) = True
    DCLComponents(22, 21) = True
    DCLComponents(22, 22) = True
    DCLComponents(22, 23) = False
    DCLComponents(22, 24) = False
    DCLComponents(22, 25) = False
    DCLComponents(22, 26) = False
    DCLComponents(22, 27) = False
    DCLComponents(22, 28) = True
    DCLComponents(22, 29) = False
    DCLComponents(22, 30) = False
    DCLComponents(22, 31) = False
    DCLComponents(22, 32) = False
    DCLComponents(22, 33) = False
    DCLComponents(22, 34) = True
    ' Radio_column totals 14 True cells.
    DCLComponents(22, 35) = True

    ' Same flags as row 22.
    DCLComponents(23, 0) = "radio_row"
    DCLComponents(23, 1) = True
    DCLComponents(23, 2) = True
    DCLComponents(23, 3) = False
    DCLComponents(23, 4) = False
    DCLComponents(23, 5) = False
    DCLComponents(23, 6) = True
    DCLComponents(23, 7) = True
    DCLComponents(23, 8) = True
    DCLComponents(23, 9) = False
    DCLComponents(23, 10) = False
    DCLComponents(23, 11) = False
    DCLComponents(23, 12) = True
    DCLComponents(23, 13) = True
    DCLComponents(23, 14) = False
    DCLComponents(23, 15) = True
    DCLComponents(23, 16) = False
    DCLComponents(23, 17) = False
    DCLComponents(23, 18) = False
    DCLComponents(23, 19) = False
    DCLComponents(23, 20) = True
    DCLComponents(23, 21) = True
    DCLComponents(23, 22) = True
    DCLComponents(23, 23) = False
    DCLComponents(23, 24) = False
    DCLComponents(23, 25) = False
    DCLComponents(23, 26) = False
    DCLComponents(23, 27) = False
    DCLComponents(23, 28) = True
    DCLComponents(23, 29) = False
    DCLComponents(23, 30) = False
    DCLComponents(23, 31) = False
    DCLComponents(23, 32) = False
    DCLComponents(23, 33) = False
    DCLComponents(23, 34) = True
    ' Radio_row totals 14 True cells, as do rows 22 and 24.
    DCLComponents(23, 35) = True

    ' Same flags as row 22; compared with column (row 6), only label (23) is off.
    DCLComponents(24, 0) = "row"
    DCLComponents(24, 1) = True
    DCLComponents(24, 2) = True
    DCLComponents(24, 3) = False
    DCLComponents(24, 4) = False
    DCLComponents(24, 5) = False
    DCLComponents(24, 6) = True
    DCLComponents(24, 7) = True
    DCLComponents(24, 8) = True
    DCLComponents(24, 9) = False
    DCLComponents(24, 10) = False
    DCLComponents(24, 11) = False
    DCLComponents(24, 12) = True
    DCLComponents(24, 13) = True
    DCLComponents(24, 14) = False
    DCLComponents(24, 15) = True
    DCLComponents(24, 16) = False
    DCLComponents(24, 17) = False
    DCLComponents(24, 18) = False
    DCLComponents(24, 19) = False
    DCLComponents(24, 20) = True
    DCLComponents(24, 21) = True
    DCLComponents(24, 22) = True
    DCLComponents(24, 23) = False
    DCLComponents(24, 24) = False
    DCLComponents(24, 25) = False
    DCLComponents(24, 26) = False
    DCLComponents(24, 27) = False
    DCLComponents(24, 28) = True
    DCLComponents(24, 29) = False
    DCLComponents(24, 30) = False
    DCLComponents(24, 31) = False
    DCLComponents(24, 32) = False
    DCLComponents(24, 33) = False
    DCLComponents(24, 34) = True
    DCLComponents(24, 35) = True


    ' The only row with big_increment (5), layout (24), max_value (26), min_value (27) and
    ' small_increment (31) set. Label (23) is off.
    DCLComponents(25, 0) = "slider"
    DCLComponents(25, 1) = True
    DCLComponents(25, 2) = True
    DCLComponents(25, 3) = False
    DCLComponents(25, 4) = False
    ' Columns 5, 24, 26, 27 and 31 form a group that is all True in this row and all False in the
    ' other 30. A new row that needs any of them has to set its own cells, since no other row
    ' supplies a pattern with them.
    DCLComponents(25, 5) = True
    DCLComponents(25, 6) = False
    DCLComponents(25, 7) = False
    DCLComponents(25, 8) = False
    DCLComponents(25, 9) = False
    DCLComponents(25, 10) = False
    DCLComponents(25, 11) = False
    DCLComponents(25, 12) = True
    DCLComponents(25, 13) = True
    DCLComponents(25, 14) = False
    DCLComponents(25, 15) = True
    DCLComponents(25, 16) = False
    DCLComponents(25, 17) = False
    DCLComponents(25, 18) = False
    DCLComponents(25, 19) = False
    DCLComponents(25, 20) = True
    DCLComponents(25, 21) = True
    DCLComponents(25, 22) = True
    DCLComponents(25, 23) = False
    DCLComponents(25, 24) = True
    DCLComponents(25, 25) = False
    ' Worked lookup: for slider and max_value the pair is (25, 26), which is True. For list_box
    ' the same column, (13, 26), is False.
    DCLComponents(25, 26) = True
    DCLComponents(25, 27) = True
    DCLComponents(25, 28) = True
    DCLComponents(25, 29) = False
    DCLComponents(25, 30) = False
    DCLComponents(25, 31) = True
    DCLComponents(25, 32) = False
    DCLComponents(25, 33) = False
    DCLComponents(25, 34) = True
    ' Slider totals 16 True cells, tied with edit_box.
    DCLComponents(25, 35) = True

    ' The flags of text_part (row 27) plus is_bold (17), which no other row sets.
    DCLComponents(26, 0) = "text"
    DCLComponents(26, 1) = True
    DCLComponents(26, 2) = True
    DCLComponents(26, 3) = False
    DCLComponents(26, 4) = False
    DCLComponents(26, 5) = False
    DCLComponents(26, 6) = False
    DCLComponents(26, 7) = False
    DCLComponents(26, 8) = False
    DCLComponents(26, 9) = False
    DCLComponents(26, 10) = False
    DCLComponents(26, 11) = False
    DCLComponents(26, 12) = True
    DCLComponents(26, 13) = True
    DCLComponents(26, 14) = False
    DCLComponents(26, 15) = True
    DCLComponents(26, 16) = False
    DCLComponents(26, 17) = True
    DCLComponents(26, 18) = False
    DCLComponents(26, 19) = False
    DCLComponents(26, 20) = True
    DCLComponents(26, 21) = True
    DCLComponents(26, 22) = True
    ' Label and is_bold are the two columns where text differs from paragraph (row 19); every
    ' other flag agrees.
    DCLComponents(26, 23) = True
    DCLComponents(26, 24) = False
    DCLComponents(26, 25) = False
    DCLComponents(26, 26) = False
    DCLComponents(26, 27) = False
    DCLComponents(26, 28) = True
    DCLComponents(26, 29) = False
    DCLComponents(26, 30) = False
    DCLComponents(26, 31) = False
    DCLComponents(26, 32) = False
    DCLComponents(26, 33) = False
    DCLComponents(26, 34) = True
    ' Text totals 13 True cells.
    DCLComponents(26, 35) = True

    ' Same flags as radio_button (row 21).
    DCLComponents(27, 0) = "text_part"
    DCLComponents(27, 1) = True
    DCLComponents(27, 2) = True
    DCLComponents(27, 3) = False
    DCLComponents(27, 4) = False
    DCLComponents(27, 5) = False
    DCLComponents(27, 6) = False
    DCLComponents(27, 7) = False
    DCLComponents(27, 8) = False
    DCLComponents(27, 9) = False
    DCLComponents(27, 10) = False
    DCLComponents(27, 11) = False
    DCLComponents(27, 12) = True
    DCLComponents(27, 13) = True
    DCLComponents(27, 14) = False
    DCLComponents(27, 15) = True
    DCLComponents(27, 16) = False
    ' Is_bold is False here. Making it True would make text_part identical to text (row 26).
    DCLComponents(27, 17) = False
    DCLComponents(27, 18) = False
    DCLComponents(27, 19) = False
    DCLComponents(27, 20) = True
    DCLComponents(27, 21) = True
    DCLComponents(27, 22) = True
    DCLComponents(27, 23) = True
    DCLComponents(27, 24) = False
    DCLComponents(27, 25) = False
    DCLComponents(27, 26) = False
    DCLComponents(27, 27) = False
    DCLComponents(27, 28) = True
    DCLComponents(27, 29) = False
    DCLComponents(27, 30) = False
    DCLComponents(27, 31) = False
    DCLComponents(27, 32) = False
    DCLComponents(27, 33) = False
    DCLComponents(27, 34) = True
    ' Twelve True cells, as in radio_button and toggle.
    DCLComponents(27, 35) = True

    ' Same flags as radio_button (row 21).
    DCLComponents(28, 0) = "toggle"
    DCLComponents(28, 1) = True
    DCLComponents(28, 2) = True
    DCLComponents(28, 3) = False
    DCLComponents(28, 4) = False
    DCLComponents(28, 5) = False
    DCLComponents(28, 6) = False
    DCLComponents(28, 7) = False
    DCLComponents(28, 8) = False
    DCLComponents(28, 9) = False
    DCLComponents(28, 10) = False
    DCLComponents(28, 11) = False
    DCLComponents(28, 12) = True
    DCLComponents(28, 13) = True
    DCLComponents(28, 14) = False
    DCLComponents(28, 15) = True
    DCLComponents(28, 16) = False
    DCLComponents(28, 17) = False
    DCLComponents(28, 18) = False
    DCLComponents(28, 19) = False
    DCLComponents(28, 20) = True
    DCLComponents(28, 21) = True
    DCLComponents(28, 22) = True
    ' Toggle takes label; the three spacer rows below do not.
    DCLComponents(28, 23) = True
    DCLComponents(28, 24) = False
    DCLComponents(28, 25) = False
    DCLComponents(28, 26) = False
    DCLComponents(28, 27) = False
    DCLComponents(28, 28) = True
    DCLComponents(28, 29) = False
    DCLComponents(28, 30) = False
    DCLComponents(28, 31) = False
    DCLComponents(28, 32) = False
    DCLComponents(28, 33) = False
    DCLComponents(28, 34) = True
    DCLComponents(28, 35) = True

    ' Rows 29 to 31 carry the same flags as row 7.
    DCLComponents(29, 0) = "spacer"
    DCLComponents(29, 1) = True
    DCLComponents(29, 2) = True
    DCLComponents(29, 3) = False
    DCLComponents(29, 4) = False
    DCLComponents(29, 5) = False
    DCLComponents(29, 6) = False
    DCLComponents(29, 7) = False
    DCLComponents(29, 8) = False
    DCLComponents(29, 9) = False
    DCLComponents(29, 10) = False
    DCLComponents(29, 11) = False
    DCLComponents(29, 12) = True
    DCLComponents(29, 13) = True
    DCLComponents(29, 14) = False
    DCLComponents(29, 15) = True
    DCLComponents(29, 16) = False
    DCLComponents(29, 17) = False
    DCLComponents(29, 18) = False
    DCLComponents(29, 19) = False
    DCLComponents(29, 20) = True
    DCLComponents(29, 21) = True
    DCLComponents(29, 22) = True
    DCLComponents(29, 23) = False
    DCLComponents(29, 24) = False
    DCLComponents(29, 25) = False
    DCLComponents(29, 26) = False
    DCLComponents(29, 27) = False
    DCLComponents(29, 28) = True
    DCLComponents(29, 29) = False
    DCLComponents(29, 30) = False
    DCLComponents(29, 31) = False
    DCLComponents(29, 32) = False
    DCLComponents(29, 33) = False
    DCLComponents(29, 34) = True
    ' Eleven True cells. Spacer, spacer_0 and spacer_1 differ only in the text of column 0, so an
    ' exact name match needs each of the three rows.
    DCLComponents(29, 35) = True

    ' Same flags as row 7.
    DCLComponents(30, 0) = "spacer_0"
    DCLComponents(30, 1) = True
    DCLComponents(30, 2) = True
    DCLComponents(30, 3) = False
    DCLComponents(30, 4) = False
    DCLComponents(30, 5) = False
    DCLComponents(30, 6) = False
    DCLComponents(30, 7) = False
    DCLComponents(30, 8) = False
    DCLComponents(30, 9) = False
    DCLComponents(30, 10) = False
    DCLComponents(30, 11) = False
    DCLComponents(30, 12) = True
    DCLComponents(30, 13) = True
    DCLComponents(30, 14) = False
    DCLComponents(30, 15) = True
    DCLComponents(30, 16) = False
    DCLComponents(30, 17) = False
    DCLComponents(30, 18) = False
    DCLComponents(30, 19) = False
    DCLComponents(30, 20) = True
    DCLComponents(30, 21) = True
    DCLComponents(30, 22) = True
    DCLComponents(30, 23) = False
    DCLComponents(30, 24) = False
    DCLComponents(30, 25) = False
    DCLComponents(30, 26) = False
    DCLComponents(30, 27) = False
    DCLComponents(30, 28) = True
    DCLComponents(30, 29) = False
    DCLComponents(30, 30) = False
    DCLComponents(30, 31) = False
    DCLComponents(30, 32) = False
    DCLComponents(30, 33) = False
    DCLComponents(30, 34) = True
    DCLComponents(30, 35) = True

    ' Last row filled. A new component needs first index 32 and a declared bound for DCLComponents
    ' that reaches it. All 35 flag columns must be set as well, or the unset cells keep whatever
    ' the array was created with.
    DCLComponents(31, 0) = "spacer_1"
    DCLComponents(31, 1) = True
    DCLComponents(31, 2) = True
    DCLComponents(31, 3) = False
    DCLComponents(31, 4) = False
    DCLComponents(31, 5) = False
    DCLComponents(31, 6) = False
    DCLComponents(31, 7) = False
    DCLComponents(31, 8) = False
    DCLComponents(31, 9) = False
    DCLComponents(31, 10) = False
    DCLComponents(31, 11) = False
    DCLComponents(31, 12) = True
    DCLComponents(31, 13) = True
    DCLComponents(31, 14) = False
    DCLComponents(31, 15) = True
    DCLComponents(31, 16) = False
    DCLComponents(31, 17) = False
    DCLComponents(31, 18) = False
    DCLComponents(31, 19) = False
    DCLComponents(31, 20) = True
    DCLComponents(31, 21) = True
    DCLComponents(31, 22) = True
    DCLComponents(31, 23) = False
    DCLComponents(31, 24) = False
    DCLComponents(31, 25) = False
    DCLComponents(31, 26) = False
    DCLComponents(31, 27) = False
    DCLComponents(31, 28) = True
    DCLComponents(31, 29) = False
    DCLComponents(31, 30) = False
    DCLComponents(31, 31) = False
    DCLComponents(31, 32) = False
    DCLComponents(31, 33) = False
    DCLComponents(31, 34) = True
    ' After this line every cell from (1, 0) to (31, 35) has been written. Row 0, and any index
    ' past 31 or 35, keeps whatever the array held before.
    DCLComponents(31, 35) = True

    'this array stores all of the component attributes used by DCL
    ReDim AttributesArray(35)

    ' The ReDim to 35 above gives 36 entries, indexes 0 to 35, one per grid column; without
    ' Preserve it drops any earlier contents. Index 0, "NAME", lines up with grid column 0, which
    ' holds the component name rather than a flag. Adding an attribute means raising this bound
    ' and the grid's second bound, then setting the new column in all 31 rows. Moving an existing
    ' name to another index changes what that column means in every row.
    AttributesArray(0) = "NAME"
    ' From index 1 onward the names run in alphabetical order, except that tab_truncate (33)
    ' follows tabs (32) although it sorts before it by character code. A lookup of a name in this
    ' list therefore has to compare each entry rather than assume sorted order.
    AttributesArray(1) = "action"
    ' With alignment at index 2, a lookup for button reads DCLComponents(5, 2), which is True.
    AttributesArray(2) = "alignment"
    AttributesArray(3) = "allow_accept"
    AttributesArray(4) = "aspect_ratio"
    AttributesArray(5) = "big_increment"
    ' The three children_ names sit side by side at 6 to 8, matching the block of columns the grid
    ' always sets together.
    AttributesArray(6) = "children_alignment"
    AttributesArray(7) = "children_fixed_height"
    AttributesArray(8) = "children_fixed_width"
    AttributesArray(9) = "color"
    ' Edit_limit is allowed only in row 9. Its neighbour edit_width at 11 is allowed in rows 9 and
    ' 20.
    AttributesArray(10) = "edit_limit"
    AttributesArray(11) = "edit_width"
    ' Fixed_height and fixed_width are shared columns, True in every row. Fixed_width_font at 14,
    ' by contrast, is True only for list_box and popup_list.
    AttributesArray(12) = "fixed_height"
    AttributesArray(13) = "fixed_width"
    AttributesArray(14) = "fixed_width_font"
    ' Height at 15 and width at 35 are both shared columns, so every component in the grid may
    ' take both.
    AttributesArray(15) = "height"
    AttributesArray(16) = "initial_focus"
    AttributesArray(17) = "is_bold"
    AttributesArray(18) = "is_cancel"
    AttributesArray(19) = "is_default"
    ' Is_enabled, is_tab_stop and key, at 20 to 22, form the longest run of shared columns.
    AttributesArray(20) = "is_enabled"
    AttributesArray(21) = "is_tab_stop"
    AttributesArray(22) = "key"
    AttributesArray(23) = "label"
    ' Layout is True only for slider. It belongs to the five-column group at 5, 24, 26, 27 and 31.
    AttributesArray(24) = "layout"
    ' List at 25 is True only for list_box and popup_list.
    AttributesArray(25) = "list"
    AttributesArray(26) = "max_value"
    AttributesArray(27) = "min_value"
    ' Mnemonic at 28 is a shared column. It is True in every row, including rows such as spacer
    ' that have label False.
    AttributesArray(28) = "mnemonic"
    AttributesArray(29) = "multiple_select"
    AttributesArray(30) = "password_char"
    AttributesArray(31) = "small_increment"
    ' Tabs and tab_truncate, at 32 and 33, are True only for list_box and popup_list, and always
    ' together.
    AttributesArray(32) = "tabs"
    AttributesArray(33) = "tab_truncate"
    ' Value sits next to width. An attribute appended after width would take index 36.
    AttributesArray(34) = "value"
    ' Width is the highest index the ReDim allows, so a grid column past 35 would have no name
    ' here.
    AttributesArray(35) = "width"

    ' The three tip readers run last, once the grid and the attribute name list are both complete.
    XMLClass.readAttTipData()
    ' The three readers run in a fixed order: attribute tips, command tips, then DCL command tips.
    ' They are called as statements, so any value they return is not used here.
    XMLClass.readCommandTipData()
    ' No error handler surrounds these calls. An exception from any reader leaves startUp with the
    ' grid and AttributesArray already filled.
    XMLClass.readDCLCommandTipData()

End Sub
End Module
