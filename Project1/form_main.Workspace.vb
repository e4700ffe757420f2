' Lays out the main form's panes and controls, and sends menu commands to the form's file, help
' and tile-insertion routines. initializeWorkSpace places the right pane from the form width, then
' the toolbar against that pane, then the left pane from the toolbar, so each step reads
' coordinates set by the step before it. Inside each pane, child controls are sized from their tab
' page and from the tool strip above them. It also sizes the attribute grid and writes the
' AttributesArray names into its first column while initializeFlag is raised, then hides the input
' editors and clears dropDownFlag. Each menu item has a Popup handler that forwards to its Click
' handler, so both events end in the same call: FileOpenProject, FileSave, FileSaveAs, the about
' form, the help viewer, or addTile with a fixed tile-type string.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports MSComctlLib
Imports MSFlexGridLib
Partial Friend Class form_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Control positions and sizes are in pixels, but the margins used here (200, 10, 1000, 20,
    ''' 950, 1700) are in twips. Each margin is therefore applied by converting to twips with
    ''' VB6.PixelsToTwips, adjusting, and converting back. The method reads the tab pages' current
    ''' Width and Height, so child controls follow whatever size those pages have at the moment it
    ''' runs.
    ''' </summary>
    Sub initializeWorkSpace()

        ' These are Short, so under Option Strict Off the Double results of the divisions below
        ' are rounded to whole numbers on assignment.
        Dim leftPaneWidth As Short
        Dim leftPaneLeft As Short
        Dim twipsPerPixel As Short
        ' The z-order of displayNA is set relative to its siblings before it is hidden. It sits
        ' behind them when tb_codeline is visible and in front of them otherwise, and hiding it
        ' does not change that order.
        If tb_codeline.Visible = True Then
            displayNA.SendToBack()
        Else
            displayNA.BringToFront()
        End If
        displayNA.Visible = False

        ' The right pane is right-aligned with a 200-twip gap. For example, a form 1000 px wide
        ' (15000 twips) and a pane 300 px wide (4500 twips) give 15000 - 4700 = 10300 twips, about
        ' 687 px at 15 twips per pixel.
        tab_right.Left = (VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - (VB6.PixelsToTwipsX(tab_right.Width) + 200)))
        ' The right pane starts just under tb_main, and its height fills the rest of the client
        ' area down to the bottom edge.
        tab_right.Top = tb_main.Top + tb_main.Height
        tab_right.Height = ClientSize.Height - tab_right.Top

        tvTiles.Left = 0
        tvTiles.Top = tb_DCLTiles.Top + tb_DCLTiles.Height
        ' The tree sits below the DCL tiles strip and is 10 twips narrower than its tab page.
        tvTiles.Width = (VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(tab_right_dcltiles.Width) - 10))
        tvTiles.Height = tab_right_dcltiles.Height - (tb_DCLTiles.Top + tb_DCLTiles.Height)

        fgData.Top = 0
        fgData.Left = 0
        fgData.Width = (VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(tab_right_attributes.Width) - 10))
        ' Taking 1000 twips off the bottom leaves room for displayTip, which is placed 20 twips
        ' below the grid and is 950 twips tall, 970 twips in all.
        fgData.Height = (VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(tab_right_attributes.Height) - 1000))

        ' The toolbar ends exactly at the right pane's left edge, so it depends on tab_right.Left
        ' having been set above.
        ToolBar.Left = (VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(tab_right.Left) - VB6.PixelsToTwipsX(ToolBar.Width)))
        ToolBar.Top = tab_right.Top + 60

        ' initializeFlag is True while the grid is sized and the names are written into column 0,
        ' so moving the current cell here stores nothing into the current tile. It is cleared
        ' after the names loop, so an exception in either Try still leaves it False.
        initializeFlag = True
        'Init fgData sizes and column lengths
        Try
            ' Names go into rows 1 to UBound + 1, leaving row 0 and one spare row at the end. Ten
            ' names (UBound 9) give 12 rows. A zero-length array (UBound -1) gives 2 rows, and the
            ' names loop below then does nothing.
            fgData.Rows = UBound(AttributesArray) + 3
            fgData.Col = 0
            ' MSFlexGrid column widths are in twips, so 1600 here and the arithmetic on the next
            ' line stay in twips.
            fgData.set_ColWidth(0, 1600)
            ' Column 1 takes the rest of the grid width after column 0 and a 350-twip allowance. A
            ' grid 400 px wide (6000 twips) gives 6000 - (1600 + 350) = 4050 twips.
            fgData.set_ColWidth(1, VB6.PixelsToTwipsX(fgData.Width) - (fgData.get_ColWidth(0) + 350))
            ' Users can drag column widths only; the row heights stay as set.
            fgData.AllowUserResizing = MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns

        Catch
        End Try

        ' The tip box goes 20 twips below the grid's bottom, spans the grid width, and is 950
        ' twips tall, which fits the space reserved when fgData.Height was set.
        displayTip.Top = VB6.TwipsToPixelsY((VB6.PixelsToTwipsY(fgData.Height) + 20))
        displayTip.Left = 0
        displayTip.Width = fgData.Width
        displayTip.Height = (VB6.TwipsToPixelsY(950))
        displayTip.Visible = True

        tb_codeline.Top = 0
        tb_codeline.Left = 0
        ' The code-line box fills the area from the page top down to the tip, the same area the
        ' grid covers.
        tb_codeline.Height = displayTip.Top - tb_codeline.Top
        tb_codeline.Width = tab_right_attributes.Width


        ' This is the pixel-to-twip ratio used to turn twip margins into pixel counts, for example
        ' 15 on a display where one pixel is 15 twips.
        twipsPerPixel = VB6.TwipsPerPixelX()

        'Coordinates have been saved earlier but here they are more or less recalculated.


        ' this is a multiplier to normalize the twips per pixel values
        leftPaneLeft = 1200 / twipsPerPixel


        ' The left pane's width is the toolbar's left edge in twips, minus 1700 twips, turned into
        ' pixels. With ToolBar.Left at 600 px and 15 twips per pixel: 9000 - 1700 = 7300, and 7300
        ' / 15 = 486.67, stored as 487.
        leftPaneWidth = (VB6.PixelsToTwipsX(ToolBar.Left) - 1700) / twipsPerPixel

        tab_left.Left = (VB6.TwipsToPixelsX(leftPaneLeft))
        ' Like the right pane, the left pane runs from under tb_main to the bottom of the client
        ' area.
        tab_left.Top = tb_main.Top + tb_main.Height
        tab_left.Height = ClientSize.Height - tab_left.Top
        ' The width comes from leftPaneWidth, so the left pane's right edge follows the toolbar
        ' position computed above.
        tab_left.Width = leftPaneWidth

        tvDCLLarge.Left = 0
        tvDCLLarge.Top = 0
        ' The large DCL tree fills its whole tab page.
        tvDCLLarge.Height = tab_dcltiles.Height
        tvDCLLarge.Width = tab_dcltiles.Width

        rtb_code.Left = 0
        ' rtb_code is first placed under the tb_dclcode strip.
        rtb_code.Top = (tb_dclcode.Top + tb_dclcode.Height)
        rtb_code.Height = tab_dclcode.Height - (tb_dclcode.Top + tb_dclcode.Height)
        rtb_code.Width = tab_dclcode.Width

        ' Both tool panels are pinned to the top of their pages at full width. Their existing
        ' Height is kept and is used to place the editors below them.
        pnl_tab_lisp_tools.Top = 0
        pnl_tab_lisp_tools.Left = 0
        pnl_tab_lisp_tools.Width = tab_lispcode.Width

        pnl_tab_dcl_tools.Top = 0
        pnl_tab_dcl_tools.Left = 0
        pnl_tab_dcl_tools.Width = tab_dclcode.Width

        rtb_lispcode.Left = 0
        rtb_lispcode.Top = (pnl_tab_lisp_tools.Top + pnl_tab_lisp_tools.Height)
        ' The Lisp editor takes the page height left after the tools panel.
        rtb_lispcode.Height = tab_lispcode.Height - (pnl_tab_lisp_tools.Top + pnl_tab_lisp_tools.Height)
        rtb_lispcode.Width = tab_lispcode.Width

        ' These assignments override the rtb_code placement made above, so the DCL editor ends up
        ' directly beneath pnl_tab_dcl_tools.
        rtb_code.Left = 0
        rtb_code.Top = (pnl_tab_dcl_tools.Top + pnl_tab_dcl_tools.Height)
        rtb_code.Height = tab_dclcode.Height - (pnl_tab_dcl_tools.Top + pnl_tab_dcl_tools.Height)
        rtb_code.Width = tab_dclcode.Width

        rtb_todo.Left = 0
        ' The to-do editor sits under the tb_todo strip and fills the rest of its tab page.
        rtb_todo.Top = (tb_todo.Top + tb_todo.Height)
        rtb_todo.Height = tab_left_todo.Height - (tb_todo.Top + tb_todo.Height)
        rtb_todo.Width = tab_left_todo.Width

        ' The help browser covers its whole tab page.
        browser_help.Left = 0
        browser_help.Top = 0
        browser_help.Height = tab_left_help.Height
        browser_help.Width = tab_left_help.Width


        ' The info display stretches from its current left edge to the form's outer width.
        display_info.Width = Me.Width - display_info.Left

        ' If an exception is raised inside this Try, it is swallowed and the rest of the loop is
        ' skipped, so some names may be missing from the grid.
        Try
            Dim jj As Short
            For jj = 0 To UBound(AttributesArray)
                ' Column 0 is reselected on every pass before the row is set, so each name lands
                ' in column 0 of row jj + 1, leaving row 0 free.
                fgData.Col = 0
                fgData.Row = jj + 1
                fgData.Text = AttributesArray(jj)
            Next jj
        Catch

        End Try
        initializeFlag = False
        ' Both editors start hidden, and dropDownFlag is cleared to match the hidden drop-down, so
        ' no editing state survives a layout pass.
        textInput.Visible = False
        textDropDown.Visible = False
        dropDownFlag = False
    End Sub

    ''' <summary>
    ''' Every Popup handler in this file simply forwards to its Click handler, so whichever of the
    ''' two events a menu item raises, the same action runs.
    ''' </summary>
    Public Sub mnuFileOpen_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpen.Popup
        mnuFileOpen_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuFileOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpen.Click
        ' Opening a project is handled entirely by FileOpenProject; this handler passes no
        ' arguments to it.
        FileOpenProject()
    End Sub

    Public Sub mnuFileSave_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSave.Popup
        mnuFileSave_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuFileSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSave.Click
        ' Save and Save As stay separate calls, FileSave and FileSaveAs, and neither handler does
        ' anything else.
        FileSave()
    End Sub

    Public Sub mnuFileSaveAs_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSaveAs.Popup
        mnuFileSaveAs_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuFileSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSaveAs.Click
        FileSaveAs()
    End Sub

    Public Sub mnuHelpAbout_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Popup
        mnuHelpAbout_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click
        ' The about box is shown modelessly through its DefInstance, so the main form stays usable
        ' while it is open.
        form_about.DefInstance.Show()
    End Sub

    Public Sub mnuHelpTopics_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpTopics.Popup
        mnuHelpTopics_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuHelpTopics_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpTopics.Click
        ' The form passes itself to the help routine, which is the only work this handler does.
        HHelpClass.showHHelpMain(Me)
    End Sub

    Public Sub mnuInsertB_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertB.Popup
        mnuInsertB_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertB.Click
        ' Each Insert handler from here on differs only in the literal passed to addTile, so the
        ' tile that gets created depends entirely on that string.
        addTile("button")
    End Sub

    Public Sub mnuInsertBC_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertBC.Popup
        mnuInsertBC_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertBC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertBC.Click
        ' The boxed variants use their own strings, such as boxed_column and boxed_row, rather
        ' than column or row with an extra flag.
        addTile("boxed_column")
    End Sub

    Public Sub mnuInsertBR_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertBR.Popup
        mnuInsertBR_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertBR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertBR.Click
        addTile("boxed_row")
    End Sub

    Public Sub mnuInsertBRC_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertBRC.Popup
        mnuInsertBRC_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertBRC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertBRC.Click
        addTile("boxed_radio_column")
    End Sub

    Public Sub mnuInsertBRR_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertBRR.Popup
        mnuInsertBRR_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertBRR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertBRR.Click
        addTile("boxed_radio_row")
    End Sub

    Public Sub mnuInsertC_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertC.Popup
        mnuInsertC_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertC.Click
        addTile("column")
    End Sub

    Public Sub mnuInsertCon_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertCon.Popup
        mnuInsertCon_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertCon_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertCon.Click
        addTile("concatenation")
    End Sub

    Public Sub mnuInsertDia_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertDia.Popup
        mnuInsertDia_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertDia_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertDia.Click
        ' The whole dialog container is inserted through the same addTile call as the controls
        ' inside it.
        addTile("dialog")
    End Sub

    Public Sub mnuInsertEB_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertEB.Popup
        mnuInsertEB_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertEB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertEB.Click
        addTile("edit_box")
    End Sub

    Public Sub mnuInsertErr_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertErr.Popup
        mnuInsertErr_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertErr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertErr.Click
        ' errtile is inserted as a tile of its own here, and ok_cancel_help_errtile below is
        ' another combined choice.
        addTile("errtile")
    End Sub

    Public Sub mnuInsertIB_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertIB.Popup
        mnuInsertIB_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertIB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertIB.Click
        addTile("image_button")
    End Sub

    Public Sub mnuInsertImg_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertImg.Popup
        mnuInsertImg_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertImg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertImg.Click
        addTile("image")
    End Sub

    Public Sub mnuInsertLB_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertLB.Popup
        mnuInsertLB_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertLB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertLB.Click
        addTile("list_box")
    End Sub

    Public Sub mnuInsertOKC_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertOKC.Popup
        mnuInsertOKC_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertOKC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertOKC.Click
        addTile("ok_cancel")
    End Sub

    Public Sub mnuInsertOKCH_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertOKCH.Popup
        mnuInsertOKCH_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertOKCH_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertOKCH.Click
        addTile("ok_cancel_help")
    End Sub

    Public Sub mnuInsertOKCHE_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertOKCHE.Popup
        mnuInsertOKCHE_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertOKCHE_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertOKCHE.Click
        ' The combined button sets are each one addTile string, for example
        ' ok_cancel_help_errtile, not several separate calls.
        addTile("ok_cancel_help_errtile")
    End Sub

    Public Sub mnuInsertOKCHI_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertOKCHI.Popup
        mnuInsertOKCHI_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertOKCHI_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertOKCHI.Click
        addTile("ok_cancel_help_info")
    End Sub

    Public Sub mnuInsertOKO_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertOKO.Popup
        mnuInsertOKO_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertOKO_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertOKO.Click
        addTile("ok_only")
    End Sub

    Public Sub mnuInsertPar_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertPar.Popup
        mnuInsertPar_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertPar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertPar.Click
        addTile("paragraph")
    End Sub

    Public Sub mnuInsertPL_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertPL.Popup
        mnuInsertPL_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertPL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertPL.Click
        addTile("popup_list")
    End Sub

    Public Sub mnuInsertR_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertR.Popup
        mnuInsertR_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertR.Click
        addTile("row")
    End Sub

    Public Sub mnuInsertRB_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertRB.Popup
        mnuInsertRB_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertRB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertRB.Click
        addTile("radio_button")
    End Sub

    Public Sub mnuInsertRC_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertRC.Popup
        mnuInsertRC_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertRC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertRC.Click
        addTile("radio_column")
    End Sub

    Public Sub mnuInsertRR_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertRR.Popup
        mnuInsertRR_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertRR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertRR.Click
        addTile("radio_row")
    End Sub

    Public Sub mnuInsertS_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertS.Popup
        mnuInsertS_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertS.Click
        addTile("slider")
    End Sub

    Public Sub mnuInsertSpacer_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertSpacer.Popup
        mnuInsertSpacer_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertSpacer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertSpacer.Click
        addTile("spacer")
    End Sub

    Public Sub mnuInsertSpacer0_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertSpacer0.Popup
        ' spacer_0 and spacer_1 are passed as strings distinct from plain spacer, so addTile
        ' receives three different spacer names.
        mnuInsertSpacer0_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertSpacer0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertSpacer0.Click
        addTile("spacer_0")
    End Sub

    Public Sub mnuInsertSpacer1_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertSpacer1.Popup
        mnuInsertSpacer1_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertSpacer1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertSpacer1.Click
        addTile("spacer_1")
    End Sub

    Public Sub mnuInsertT_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertT.Popup
        mnuInsertT_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertT.Click
        addTile("text")
    End Sub

    Public Sub mnuInsertTog_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertTog.Popup
        mnuInsertTog_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertTog_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertTog.Click
        addTile("toggle")
    End Sub

    Public Sub mnuInsertTP_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertTP.Popup
        mnuInsertTP_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuInsertTP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertTP.Click
        ' text_part is the last Insert choice and follows the same single-call pattern as every
        ' other Insert handler.
        addTile("text_part")
    End Sub
End Class
