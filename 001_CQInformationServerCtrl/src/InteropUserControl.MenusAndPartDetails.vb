' Drives the control's main menu, context menus and part-detail view. A menu click or key choice
' reaches SetMainMode, which records MainMenuMode, lets ClearItems empty the views that belong to
' that mode, opens the matching tab and repaints the menu highlight through PaintNode. Context
' menus are reset to all-disabled by DisableContextMenuItems whenever they open or close, and each
' opener then enables only the entries its selection supports. Part details are rendered as an
' HTML page built from BuildPartsBody and AddImage. A price-and-availability request is sent for
' the checked rows of the order grid. State shared across these methods includes MainMenuMode,
' _PartsDisplayView, OperationMode, DoNotActivateTab, bEnableROExport, _StoreId and _oPartOrder.
Option Strict Off
Option Explicit On

Imports System.IO
Imports Microsoft.Web.Services3.Security
Imports Microsoft.Web.Services3.Security.Tokens
Imports System.Drawing.Text
Imports Microsoft.Web.Services3.Messaging
Imports System.Web.Services

Partial Public Class InteropUserControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The settings panel and the vehicle-info tab are dropped on every call. bClear only decides
    ''' whether the current mode's labels, trees and grids are emptied, so False keeps their
    ''' contents. SRCH, CAT and ACC clear the same set of controls. SETT and FPROD have no case here
    ''' and only get the panel and tab change.
    ''' </summary>
    Public Sub ClearItems(Optional ByVal bClear As Boolean = True)
        PanSettings.Visible = False
        tabMain.TabPages.Remove(TabVehInfo)
        Select Case MainMenuMode
            Case eMainMenuMode.eMainMenuMode_SRCH_PART
                If bClear Then
                    tvwPartsViewDet.Nodes.Clear()
                    grdPV.Rows.Clear()
                End If
            Case eMainMenuMode.eMainMenuMode_INTER
                If bClear Then
                    tvwPartsViewDet.Nodes.Clear()
                    grdPV.Rows.Clear()
                    grdVehInfo.Rows.Clear()
                End If
            Case eMainMenuMode.eMainMenuMode_SRCH
                If bClear Then
                    lblCatInfoSel.Text = "Category"
                    tvwCat.Nodes.Clear()
                    tvwPartsViewDet.Nodes.Clear()
                    grdPV.Rows.Clear()
                    grdVehInfo.Rows.Clear()
                End If
            Case eMainMenuMode.eMainMenuMode_LAB
                If bClear Then
                    ' The label is built from the same _LaborString_US_CAN prefix that the labour
                    ' context menu text uses.
                    lblLaborSel.Text = _LaborString_US_CAN & " Category"
                    tvwLab.Nodes.Clear()
                    grdLab.Rows.Clear()
                End If
            Case eMainMenuMode.eMainMenuMode_CAT
                If bClear Then
                    lblCatInfoSel.Text = "Category"
                    tvwCat.Nodes.Clear()
                    tvwPartsViewDet.Nodes.Clear()
                    grdPV.Rows.Clear()
                    grdVehInfo.Rows.Clear()
                End If
            Case eMainMenuMode.eMainMenuMode_ACC
                If bClear Then
                    lblCatInfoSel.Text = "Category"
                    tvwCat.Nodes.Clear()
                    tvwPartsViewDet.Nodes.Clear()
                    grdPV.Rows.Clear()
                    grdVehInfo.Rows.Clear()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Nodes whose check box RemoveNodeCheckbox took away stay unchecked, by click or by code.
    ''' </summary>
    Private Sub tvwPartsViewDet_BeforeCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvwPartsViewDet.BeforeCheck
        If e.Node.StateImageIndex = eNodeState.eNoCheckBox Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Every check change first resets the context menu. Only a check, not an uncheck, acts, and
    ''' the part's TAG2 picks the action: an empty TAG2 places the tree's parts on the RO, "SAS"
    ''' inserts from inventory, and any other value does nothing. A checked node must carry a
    ''' PartInvItem in Tag, because the cast and the TAG2 read are not guarded.
    ''' </summary>
    Private Sub tvwPartsViewDet_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwPartsViewDet.AfterCheck
        Dim oPartItem As PartInvItem = Nothing

        DisableContextMenuItems()

        If e.Node.Checked Then
            oPartItem = CType(e.Node.Tag, PartInvItem)

            If oPartItem.TAG2 = "" Then
                PlacePartsFromTreeViewToRO(True)
            ElseIf oPartItem.TAG2 = "SAS" Then
                InsertPartFromInventory()
            End If
        End If
    End Sub
    ''' <summary>
    ''' RowIndex -1 is the header row, so header clicks are ignored.
    ''' </summary>
    Private Sub grdLab_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdLab.CellContentClick
        If e.RowIndex = -1 Then
            Exit Sub
        End If

        Select Case e.ColumnIndex
            Case eGrdLaborViewColumns.eGrdLaborViewColumns_Select
                ' Clicking the select column selects the Skill cell as well as the clicked cell,
                ' so both are part of the grid's selection afterwards.
                grdLab.Rows(e.RowIndex).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_Skill).Selected = True
                grdLab.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True

        End Select

    End Sub

    Private Sub grdLab_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdLab.CellLeave

    End Sub

    ''' <summary>
    ''' A right-click on a real cell attaches ctnMenu to that cell and selects its Skill cell and
    ''' the clicked cell. It then renames the labour entry and leaves enabling to
    ''' EnableDisableLabourUIButtons before showing the menu. Every other mouse-up only leaves the
    ''' menu items disabled. The screen mouse position is converted to grid coordinates: with the
    ''' pointer at screen (500,300) and the grid's origin at (400,250), the menu opens at (100,50)
    ''' in the grid.
    ''' </summary>
    Private Sub grdLab_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdLab.CellMouseUp
        Dim dgvGrid As DataGridView
        Dim ptMouseLoc As Point


        DisableContextMenuItems()

        ' The terms are joined with And, so all of them are evaluated; none of them indexes a row,
        ' so a header hit with RowIndex -1 simply fails the test.
        If e.Button = Windows.Forms.MouseButtons.Right And grdLab.Rows.Count > 0 And e.RowIndex >= 0 And e.ColumnIndex >= 0 Then

            grdLab.Rows(e.RowIndex).Cells(e.ColumnIndex).ContextMenuStrip = ctnMenu

            grdLab.Rows(e.RowIndex).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_Skill).Selected = True
            grdLab.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True

            MenuItemAddLabourToRO.Text = "Place Selected " & _LaborString_US_CAN & " On RO"
            EnableDisableLabourUIButtons()

            dgvGrid = CType(sender, System.Windows.Forms.DataGridView)
            ptMouseLoc = dgvGrid.PointToClient(System.Windows.Forms.Control.MousePosition)

            grdLab.Rows(e.RowIndex).Cells(e.ColumnIndex).ContextMenuStrip.Show(grdLab, ptMouseLoc.X, ptMouseLoc.Y)
        End If

    End Sub

    Private Sub grdLab_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdLab.CellValueChanged

    End Sub

    Private Sub tvwMainMenu_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvwMainMenu.BeforeSelect
        UnselectNode()
    End Sub
    ''' <summary>
    ''' Only top-level nodes are examined. A node counts as highlighted when its back color equals
    ''' the exact FromArgb value that PaintNode assigns, and the comparison relies on both colors
    ''' being built the same way. Matching nodes get the default white back color and blue text.
    ''' </summary>
    Public Sub UnselectNode()
        Dim oNode As TreeNode

        For Each oNode In tvwMainMenu.Nodes
            If oNode.BackColor = Color.FromArgb(204, 219, 232) Then
                oNode.BackColor = Color.White
                oNode.ForeColor = Color.FromArgb(54, 94, 141)
            End If
        Next oNode

    End Sub

    ''' <summary>
    ''' Every top-level node is repainted: the node whose Tag matches the mode gets gray text on the
    ''' highlight color, and all others are reset. With Option Strict Off the Tag comparison is late
    ''' bound, so an untagged node's Nothing compares equal to whichever mode has the value zero.
    ''' </summary>
    Public Sub PaintNode(ByVal oNodeTag As eMainMenuMode)
        Dim oNode As TreeNode

        For Each oNode In tvwMainMenu.Nodes
            If oNode.Tag = oNodeTag Then
                oNode.ForeColor = Color.Gray
                oNode.BackColor = Color.FromArgb(204, 219, 232)
            Else
                oNode.BackColor = Color.White
                oNode.ForeColor = Color.FromArgb(54, 94, 141)
            End If
        Next oNode

    End Sub
    Private Sub tvwMainMenu_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvwMainMenu.NodeMouseClick
        ' Suppresses tabMain_SelectedIndexChanged while SetMainMode switches tabs, so a menu click runs
        ' SetMainMode only once and its clearing is not followed by a second, non-clearing pass.
        DoNotActivateTab = True
        ' Clearing is requested (bClear True) and the tab is shown. The node's Tag is converted
        ' late-bound to eMainMenuMode.
        SetMainMode(e.Node.Tag, False, True, True)
        DoNotActivateTab = False
    End Sub
    ''' <summary>
    ''' A node chosen with the keys does what a click does. Clicks are left to NodeMouseClick, so the
    ''' action runs once, and the tree's own choice of its first node on focus (Unknown) does nothing.
    ''' </summary>
    Private Sub tvwMainMenu_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwMainMenu.AfterSelect
        ' The synthesized click arguments carry only the node; the button is None and the click
        ' count and coordinates are zero, and NodeMouseClick reads nothing but e.Node.
        If e.Action = TreeViewAction.ByKeyboard Then tvwMainMenu_NodeMouseClick(sender, New TreeNodeMouseClickEventArgs(e.Node, MouseButtons.None, 0, 0, 0))
    End Sub
    ''' <summary>
    ''' MainMenuMode is assigned before ClearItems because ClearItems picks what to empty from that
    ''' field. The category label is reset even when bClear is False. bSetNodeBackColor is not read
    ''' here: PaintNode always runs, so the menu highlight follows the mode even when the mode is
    ''' set from code. SRCH and FPROD open no tab.
    ''' </summary>
    Public Sub SetMainMode(ByVal SetMode As eMainMenuMode, Optional ByVal bSetNodeBackColor As Boolean = False, Optional ByVal bShowTab As Boolean = True, Optional ByVal bClear As Boolean = True)
        MainMenuMode = SetMode
        ClearItems(bClear)
        lblCatInfoSel.Text = "Category"

        Select Case SetMode
            Case eMainMenuMode.eMainMenuMode_SETT
                ' ClearItems hides the panel on every call, so the settings mode must show it
                ' again after that call.
                PanSettings.Visible = True
            Case eMainMenuMode.eMainMenuMode_FPROD

            Case eMainMenuMode.eMainMenuMode_CAT
                ActivateCategoryTab(bShowTab)

            Case eMainMenuMode.eMainMenuMode_ACC
                ActivateCategoryTab(bShowTab)

            Case eMainMenuMode.eMainMenuMode_INTER
                ActivatePartSearch(bShowTab)

            Case eMainMenuMode.eMainMenuMode_SRCH_PART
                ActivatePartSearch(bShowTab)

            Case eMainMenuMode.eMainMenuMode_LAB
                ActivateLabourTab(bShowTab)

        End Select

        PaintNode(SetMode)

    End Sub

    Private Sub cmdResetVehicle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetVehicle.Click
        ' Forgetting the vehicle and raising MissingVehicleInfo with the year attribute hands the
        ' host the job of collecting vehicle data again.
        _oVehicle = Nothing

        RaiseEvent MissingVehicleInfo(WLVEH.ACESAttribute.year)

    End Sub

    Private Sub lblExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExit.Click
        ' The close is only signalled; whatever the host does on CloseAndExitCatalog does the
        ' work. picExit raises the same event.
        RaiseEvent CloseAndExitCatalog()
    End Sub

    Private Sub lblExit_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblExit.MouseMove
        ' The hand shows that the label is clickable.
        lblExit.Cursor = Cursors.Hand
    End Sub

    Private Sub picExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picExit.Click
        RaiseEvent CloseAndExitCatalog()
    End Sub


    Private Sub MenuItemAddPartsToRO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemAddPartsToRO.Click
        ' The action follows the current parts display. The tree path passes False, where the
        ' check-box path in AfterCheck passes True. Any other view value does nothing.
        Select Case _PartsDisplayView
            Case ePartsDisplayView.ePartsDisplayView_GridView
                PlacePartsFromGridToRO()
            Case ePartsDisplayView.ePartsDisplayView_TreeView
                PlacePartsFromTreeViewToRO(False)
        End Select
    End Sub

    Private Sub MenuItemAddLabourToRO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemAddLabourToRO.Click

        PlaceSelectedLabourOnRO()
    End Sub

    Private Sub MenuItemAddPartsToOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemAddPartsToOrder.Click

        ' Grid and tree views each have their own order routine; any other view value adds
        ' nothing.
        Select Case _PartsDisplayView
            Case ePartsDisplayView.ePartsDisplayView_GridView
                AddPartsFromGridToOrder()
            Case ePartsDisplayView.ePartsDisplayView_TreeView
                AddPartsFromTreeViewToOrder()
        End Select
    End Sub

    ''' <summary>
    ''' Attaching a handler is enough to stop the DataGridView's default error dialog, so with this
    ''' empty body data errors in the labour grid pass without any message.
    ''' </summary>
    Private Sub grdLab_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdLab.DataError

    End Sub

    ''' <summary>
    ''' A double-click toggles the select check box of the row under the pointer. HitTest gives
    ''' RowIndex -1 for headers and empty space, and read-only select cells are left unchanged. The
    ''' value is negated late-bound, so True becomes False and False becomes True.
    ''' </summary>
    Private Sub grdLab_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdLab.MouseDoubleClick
        If grdLab.HitTest(e.X, e.Y).RowIndex = -1 Then
            Exit Sub
        End If

        If grdLab.Rows(grdLab.HitTest(e.X, e.Y).RowIndex).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_Select).ReadOnly Then
            Exit Sub
        End If

        grdLab.Rows(grdLab.HitTest(e.X, e.Y).RowIndex).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_Select).Value = Not grdLab.Rows(grdLab.HitTest(e.X, e.Y).RowIndex).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_Select).Value

    End Sub

    ''' <summary>
    ''' Works like the labour grid's double-click on the order grid's select column, then recomputes
    ''' totals so they reflect the new selection.
    ''' </summary>
    Private Sub grdOrder_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdOrder.MouseDoubleClick
        If grdOrder.HitTest(e.X, e.Y).RowIndex = -1 Then
            Exit Sub
        End If

        If grdOrder.Rows(grdOrder.HitTest(e.X, e.Y).RowIndex).Cells(eGrdPartViewColumns.GrdPartViewColumns_Select).ReadOnly Then
            Exit Sub
        End If

        grdOrder.Rows(grdOrder.HitTest(e.X, e.Y).RowIndex).Cells(eGrdPartViewColumns.GrdPartViewColumns_Select).Value = Not grdOrder.Rows(grdOrder.HitTest(e.X, e.Y).RowIndex).Cells(eGrdPartViewColumns.GrdPartViewColumns_Select).Value

        UpdateTotals()

    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        ' Chr(13) is the Enter key, so pressing Enter in the search box runs the same search as
        ' the search button.
        If e.KeyChar = Chr(13) Then
            SearchClicked()
        End If
    End Sub
    ''' <summary>
    ''' A right-click makes the clicked node the selected node, which later menu handlers such as
    ''' the part-details and insert-from-inventory handlers read. The menu then opens with RO
    ''' placement enabled only for a checked node. Ordering and price lookup stay disabled and the
    ''' labour entry is hidden. Any exception is shown as a message rather than raised.
    ''' </summary>
    Private Sub tvwPartsViewDet_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvwPartsViewDet.NodeMouseClick
        Dim thisView As TreeView
        Dim ptMouseLoc As Point

        Dim oPartItem As PartInvItem

        thisView = CType(sender, TreeView)
        ptMouseLoc = thisView.PointToClient(Control.MousePosition)

        Try

            DisableContextMenuItems()

            If e.Button = Windows.Forms.MouseButtons.Right Then

                tvwPartsViewDet.SelectedNode = e.Node
                tvwPartsViewDet.ContextMenuStrip = ctnMenu

                MenuItemAddPartsToRO.Enabled = e.Node.Checked
                MenuItemAddPartsToOrder.Enabled = False
                MenuItemAddLabourToRO.Visible = False
                MenuPartDetailsToolStripMenuItem.Enabled = False
                MenuItemPriceAndAvailability.Enabled = False

                ' A child row without its own PartInvItem takes its part from GetParentPartItem;
                ' when neither yields a part, details and inventory insertion stay disabled.
                If TypeOf e.Node.Tag Is PartInvItem Then
                    oPartItem = CType(e.Node.Tag, PartInvItem)
                Else
                    oPartItem = GetParentPartItem(e.Node)
                End If

                If oPartItem IsNot Nothing Then
                    MenuPartDetailsToolStripMenuItem.Enabled = True
                    ' Val reads the leading number of MyQOH: "3" gives 3 and enables the entry, "2
                    ' ea" gives 2, and an empty string gives 0 and leaves it disabled. Export must
                    ' also be enabled.
                    MenuItemInsertPartFromInventory.Enabled = bEnableROExport And Val(oPartItem.MyQOH) > 0
                End If

                tvwPartsViewDet.ContextMenuStrip.Show(tvwPartsViewDet, ptMouseLoc.X, ptMouseLoc.Y)

            End If

        Catch ex As Exception
            DisplayErrorMessage(ex.Message.ToString)

        Finally
            oPartItem = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' In detail mode the part comes from the tree's selected node or its parent part. In full mode
    ''' it comes from the first selected row of the order grid when the order tab is showing, and of
    ''' grdPV otherwise, rebuilt by CreatePartItemFromGrid. Other operation modes show nothing, and
    ''' so does a call with no selection.
    ''' </summary>
    Private Sub MenuPartDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPartDetailsToolStripMenuItem.Click
        Dim grd As DataGridView
        Dim oPartItem As PartInvItem = Nothing

        If OperationMode = eOperationMode.opMod_Detail Then
            If tvwPartsViewDet.SelectedNode Is Nothing Then
                Exit Sub
            End If

            If TypeOf tvwPartsViewDet.SelectedNode.Tag Is PartInvItem Then
                oPartItem = CType(tvwPartsViewDet.SelectedNode.Tag, PartInvItem)
            Else
                oPartItem = GetParentPartItem(tvwPartsViewDet.SelectedNode)
            End If

            If oPartItem IsNot Nothing Then
                DisplayImage("", BuildPartDetailHTML("Part Information", oPartItem), "", True)
            End If
        ElseIf OperationMode = eOperationMode.opMod_Full Then
            If tabMain.SelectedTab Is TabOrder Then
                grd = grdOrder
            Else
                grd = grdPV
            End If

            If grd.SelectedRows.Count <= 0 Then
                Exit Sub
            End If

            DisplayImage("", BuildPartDetailHTML("Part Information", CreatePartItemFromGrid(grd.SelectedRows(0).Index, grd)), "", True)

        End If

    End Sub

    Private Sub TimerROStatus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerROStatus.Tick
        ' Each tick reports the current export flag to the host, so the host sees changes to
        ' bEnableROExport at the timer's interval.
        RaiseEvent ROStatusOn(bEnableROExport)
    End Sub


    ''' <summary>
    ''' An item without ImageInfo yields one "N/A" row. Otherwise one link row is emitted for each
    ''' entry whose uri is set, numbered by array position, so skipped entries leave gaps: entries
    ''' with uris at positions 0 and 2 produce "Image - 1" and "Image - 3". Any exception, such as
    ''' an entry that is Nothing, makes the result an empty string, so the page still renders
    ''' without image rows.
    ''' </summary>
    Private Function AddImage(ByVal oPartItem As PartInvItem) As String

        Dim StringBuild As String = ""

        Dim Name As String = ""
        Dim oData() As Object
        Dim X As Integer = 0

        Try

            If oPartItem.ImageInfo Is Nothing Then
                StringBuild = StringBuild & "<tr>"
                StringBuild = StringBuild & "<td valign='top' align='left'><B><font face='Arial'size='2'>Image</font></B></td>"
                StringBuild = StringBuild & "<td><font face='Arial'size='2'>N/A</td>"
                StringBuild = StringBuild & "</tr>"
            Else
                oData = oPartItem.ImageInfo
                For X = 0 To oData.Length - 1
                    ' The uri is read late-bound from each Object entry; IIf evaluates both
                    ' branches, which is harmless here because a missing uri only yields Nothing.
                    Name = IIf(oData(X).uri Is Nothing, "", oData(X).uri)

                    If Name <> String.Empty Then
                        StringBuild = StringBuild & "<tr>"
                        StringBuild = StringBuild & "<td valign='top' align='left'><B><font face='Arial'size='2'>Image - " & X + 1 & "</font></B></td>"
                        ' The link is HTML-encoded so quotes or ampersands in the uri cannot break
                        ' the href attribute.
                        StringBuild = StringBuild & "<td><a href=""" & HtmlText(Name) & """ target='_blank'>View Image</a></td>"
                        StringBuild = StringBuild & "</tr>"
                    End If
                Next
            End If

            AddImage = StringBuild
            Exit Function
        Catch ex As Exception
            AddImage = ""
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Label/value rows are built for the fields, with a gray background on every other row, and
    ''' every value passes through HtmlText. On any error control jumps to the label past the
    ''' Return, so the function returns Nothing; the caller's &amp; concatenation treats that as an
    ''' empty string and the page simply has no body rows.
    ''' </summary>
    Private Function BuildPartsBody(ByVal oPartItem As PartInvItem) As String

        Dim StringBuild As String = ""

        On Error GoTo Err_BuildPartsBody


        StringBuild = StringBuild & "<tr>"
        StringBuild = StringBuild & "<td width='323' bgcolor='#E0E0E0'  valign='top' align='left'><B><font face='Arial'size='2' color='#000000' >Line Code</font></B></td>"
        StringBuild = StringBuild & "<td bgcolor='#E0E0E0'><font face='Arial'size='2'>" & HtmlText(oPartItem.Linecode) & "</font></td>"
        StringBuild = StringBuild & "</tr>"

        StringBuild = StringBuild & "<tr>"
        StringBuild = StringBuild & "<td valign='top' align='left'><B><font face='Arial'size='2'>Part Number</font></B></td>"
        StringBuild = StringBuild & "<td><font face='Arial'size='2'>" & HtmlText(oPartItem.Partnumber) & "</td>"
        StringBuild = StringBuild & "</tr>"

        StringBuild = StringBuild & "<tr>"
        StringBuild = StringBuild & "<td  bgcolor='#E0E0E0'  valign='top' align='left'><B><font face='Arial'size='2' color='#000000' >Description</font></B></td>"
        StringBuild = StringBuild & "<td  bgcolor='#E0E0E0' ><font face='Arial'size='2'>" & HtmlText(oPartItem.PartDescription) & "</td>"
        StringBuild = StringBuild & "</tr>"

        StringBuild = StringBuild & "<tr>"
        StringBuild = StringBuild & "<td valign='top' align='left'><B><font face='Arial'size='2'>Sug.List</font></B></td>"
        StringBuild = StringBuild & "<td><font face='Arial'size='2'>" & HtmlText(oPartItem.CQListPrice) & "</td>"
        StringBuild = StringBuild & "</tr>"

        StringBuild = StringBuild & "<tr>"
        StringBuild = StringBuild & "<td  bgcolor='#E0E0E0'  valign='top' align='left'><B><font face='Arial'size='2' color='#000000' >Cost</font></B></td>"
        StringBuild = StringBuild & "<td  bgcolor='#E0E0E0' ><font face='Arial'size='2'>" & HtmlText(oPartItem.Cost) & "</td>"
        StringBuild = StringBuild & "</tr>"

        StringBuild = StringBuild & "<tr>"
        StringBuild = StringBuild & "<td valign='top' align='left'><B><font face='Arial'size='2'>Store QTY</font></B></td>"
        StringBuild = StringBuild & "<td><font face='Arial'size='2'>" & HtmlText(oPartItem.StoreQty) & "</td>"
        StringBuild = StringBuild & "</tr>"

        StringBuild = StringBuild & "<tr>"
        StringBuild = StringBuild & "<td  bgcolor='#E0E0E0'  valign='top' align='left'><B><font face='Arial'size='2' color='#000000' >DC QTY</font></B></td>"
        StringBuild = StringBuild & "<td  bgcolor='#E0E0E0' ><font face='Arial'size='2'>" & HtmlText(oPartItem.DCQty) & "</td>"
        StringBuild = StringBuild & "</tr>"

        StringBuild = StringBuild & "<tr>"
        StringBuild = StringBuild & "<tr>"
        StringBuild = StringBuild & "<td valign='top' align='left'><B><font face='Arial'size='2'>Per Car</font></B></td>"
        StringBuild = StringBuild & "<td><font face='Arial'size='2'>" & HtmlText(oPartItem.PerCarQty) & "</td>"
        StringBuild = StringBuild & "</tr>"

        StringBuild = StringBuild & "<tr>"
        StringBuild = StringBuild & "<td  bgcolor=#E0E0E0  valign='top' align='left'><B><font face='Arial'size='2' color='#000000' >Comment</font></B></td>"
        ' IIf evaluates both branches. In VB a Nothing Note compares equal to String.Empty, so a
        ' missing note also shows "N/A".
        StringBuild = StringBuild & "<td  bgcolor='#E0E0E0' ><font face='Arial'size='2'>" & HtmlText(IIf(oPartItem.Note = String.Empty, "N/A", oPartItem.Note)) & "</td>"
        StringBuild = StringBuild & "</tr>"

        StringBuild = StringBuild & "</tr>"
        StringBuild = StringBuild & "<tr>"
        StringBuild = StringBuild & "</tr>"

        Return StringBuild
Err_BuildPartsBody:

    End Function

    ''' <summary>
    ''' Convert.ToString turns Nothing into an empty string and formats numbers with the current
    ''' culture. HtmlEncode then escapes markup characters: "A&amp;B &lt;x&gt;" becomes "A&amp;amp;B
    ''' &amp;lt;x&amp;gt;".
    ''' </summary>
    Private Function HtmlText(ByVal value As Object) As String
        Return System.Net.WebUtility.HtmlEncode(Convert.ToString(value))
    End Function

    Public Function App_Path() As String
        ' Callers append a file name directly, relying on the trailing separator that
        ' BaseDirectory normally carries.
        Return System.AppDomain.CurrentDomain.BaseDirectory

    End Function

    ''' <summary>
    ''' The string is walked one character at a time from position 1. ASCII digits and letters are
    ''' kept as they are, a space becomes "+" or "%20", and every other character becomes "%" plus
    ''' its code in hex, padded to two digits. "a b/c" gives "a%20b%2Fc", or "a+b%2Fc" with the plus
    ''' option. Characters such as "-", "_" and "." are escaped too. An empty input ends the loop at
    ''' once and returns an empty string.
    ''' </summary>
    Public Function URLEncode(ByVal StringToEncode As String, Optional ByVal UsePlusRatherThanHexForSpace As Boolean = False) As String

        Dim TempAns As String
        Dim CurChr As Integer

        TempAns = ""
        CurChr = 1
        Do Until CurChr - 1 = Len(StringToEncode)
            Select Case Asc(Mid(StringToEncode, CurChr, 1))
                Case 48 To 57, 65 To 90, 97 To 122
                    TempAns = TempAns & Mid(StringToEncode, CurChr, 1)
                Case 32 '// space
                    If UsePlusRatherThanHexForSpace = True Then
                        TempAns = TempAns & "+"
                    Else
                        TempAns = TempAns & "%" & Hex(32)
                    End If
                Case Else
                    TempAns = TempAns & "%" & Hex(Asc(Mid(StringToEncode, CurChr, 1))).PadLeft(2, "0"c)
            End Select
            CurChr = CurChr + 1
        Loop

        URLEncode = TempAns

    End Function
    ''' <summary>
    ''' A Nothing part gives an empty page. Otherwise the embedded logo resource is written into the
    ''' application folder, overwriting any earlier copy, so the page can reference it by a file
    ''' URL. The page is a fixed layout table with a header row, a title line naming the part, and
    ''' an inner table made of BuildPartsBody and AddImage. A failure to read the resource or write
    ''' the file, or any other error, jumps to the label and returns Nothing.
    ''' </summary>
    Private Function BuildPartDetailHTML(ByVal sDescription As String, ByVal oPartItem As PartInvItem) As String
        Dim imgLordarel As Image
        Dim strimg As String
        Dim StringBuild As String = ""

        On Error GoTo Err_BuildPartDetailHTML


        If oPartItem Is Nothing Then
            Return ""
        End If

        imgLordarel = Image.FromStream(Me.GetType.Assembly.GetManifestResourceStream("CQInformationServerCtrl.LORDAREL_clrSml.jpg"))
        imgLordarel.Save(App_Path() & "LORDAREL_clrSml.jpg")
        ' The image is disposed after saving because the page only uses the file on disk.
        imgLordarel.Dispose()

        strimg = "file:///" & Replace(App_Path & "LORDAREL_clrSml.jpg", " ", "%" & Hex(32), 1)

        StringBuild = StringBuild & "<html>"
        StringBuild = StringBuild & "<head>"
        StringBuild = StringBuild & "</head>"
        StringBuild = StringBuild & "<body bgcolor='#ffffff'>"
        StringBuild = StringBuild & "<p></p>"

        StringBuild = StringBuild & "<table cool width='693' height='525' gridx='16' gridy='16' border='0' cellpadding='0' cellspacing='0'>"
        StringBuild = StringBuild & "<td  height='46' align='left' valign='top'><img src=" & strimg & " width='58' height='42'></td>"
        StringBuild = StringBuild & "<td  height='46'  colspan='2' align='middle' valign='middle' bgcolor=#000066><font color='#FFFFFF' size='-1' face='Arial'><strong>LORDAREL Auto Parts</strong></font></div></td>"
        StringBuild = StringBuild & "<td  height='46' align='left' valign='top' bgcolor=#000066></td>"
        StringBuild = StringBuild & "<td  height='46' align='left' valign='top'></td>"
        StringBuild = StringBuild & "        </tr>"
        StringBuild = StringBuild & "<tr height='16'>"
        StringBuild = StringBuild & "<td width='16' height='524' rowspan='3'></td>"
        StringBuild = StringBuild & "<td width='240' height='100' rowspan='2'></td>"
        StringBuild = StringBuild & "<td width='436' height='16'></td>"
        StringBuild = StringBuild & "<td width='1' height='16'><spacer type='block' width='1' height='16'></td>"
        StringBuild = StringBuild & "</tr>"

        StringBuild = StringBuild & "<tr height='84'>"
        StringBuild = StringBuild & "<td colspan='2' width='328' height='40' valign='middle' align='left' xpos='298'>"
        ' sDescription is passed ByVal, so appending the line code and part number changes only
        ' this local copy. The whole title is encoded together, so the angle brackets render as
        ' literal text.
        sDescription = sDescription & "  < " & oPartItem.Linecode & "  " & oPartItem.Partnumber & " >"
        StringBuild = StringBuild & "<font face='Arial' size='3' color='#666699'><b>" & HtmlText(sDescription) & "</b></font></p>"
        StringBuild = StringBuild & "</td>"
        StringBuild = StringBuild & "<td width='1' height='84'><spacer type='block' width='1' height='84'></td>"
        StringBuild = StringBuild & "</tr>"
        StringBuild = StringBuild & "<tr height='424'>"
        StringBuild = StringBuild & "<td width='676' height='424' colspan='2' valign='top' align='left' xpos='16'>"
        StringBuild = StringBuild & "<table border='1' cellpadding='0' cellspacing='0' width='655'>"

        ' The body and image rows are appended inside the inner table opened just above; a Nothing
        ' from BuildPartsBody adds nothing.
        StringBuild = StringBuild & BuildPartsBody(oPartItem)
        StringBuild = StringBuild & AddImage(oPartItem)

        StringBuild = StringBuild & "</table>"

        StringBuild = StringBuild & "</td>"
        StringBuild = StringBuild & "<td width='1' height='424'><spacer type='block' width='1' height='424'></td>"
        StringBuild = StringBuild & "</tr>"
        StringBuild = StringBuild & "<tr height='1' cntrlrow>"

        StringBuild = StringBuild & "<td width='16' height='1'><spacer type='block' width='16' height='1'></td>"
        StringBuild = StringBuild & "<td width='240' height='1'><spacer type='block' width='240' height='1'></td>"
        StringBuild = StringBuild & "<td width='436' height='1'><spacer type='block' width='436' height='1'></td>"
        StringBuild = StringBuild & "<td width='1' height='1'></td>"
        StringBuild = StringBuild & "</tr>"
        StringBuild = StringBuild & "</table>"
        StringBuild = StringBuild & "</body>"
        StringBuild = StringBuild & "</html>"

        Return StringBuild
Err_BuildPartDetailHTML:

    End Function

    Private Sub MenuItemInsertPartFromInventory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemInsertPartFromInventory.Click
        InsertPartFromInventory()
    End Sub


    ''' <summary>
    ''' In grid view the part is the Tag of the first selected row. In tree view it is the selected
    ''' node's Tag or, failing that, the Tag of its immediate parent only. The
    ''' InsertItemFromInventory event is raised only when a PartInvItem was found; otherwise nothing
    ''' happens.
    ''' </summary>
    Private Sub InsertPartFromInventory()
        Dim oPartItem As PartInvItem = Nothing

        Select Case _PartsDisplayView
            Case ePartsDisplayView.ePartsDisplayView_GridView
                If grdPV.SelectedRows.Count > 0 Then
                    If TypeOf (grdPV.Rows(grdPV.SelectedRows(0).Index).Tag) Is PartInvItem Then
                        oPartItem = CType(grdPV.Rows(grdPV.SelectedRows(0).Index).Tag, PartInvItem)
                    End If
                    If oPartItem IsNot Nothing Then
                        RaiseEvent InsertItemFromInventory(oPartItem)
                    End If
                End If
            Case ePartsDisplayView.ePartsDisplayView_TreeView

                If tvwPartsViewDet.SelectedNode Is Nothing Then
                    Exit Sub
                End If
                If TypeOf (tvwPartsViewDet.SelectedNode.Tag) Is PartInvItem Then
                    oPartItem = CType(tvwPartsViewDet.SelectedNode.Tag, PartInvItem)
                ElseIf tvwPartsViewDet.SelectedNode.Parent IsNot Nothing Then
                    If TypeOf (tvwPartsViewDet.SelectedNode.Parent.Tag) Is PartInvItem Then
                        oPartItem = CType(tvwPartsViewDet.SelectedNode.Parent.Tag, PartInvItem)
                    End If
                End If


                If oPartItem IsNot Nothing Then
                    RaiseEvent InsertItemFromInventory(oPartItem)
                End If
        End Select

    End Sub
    Private Sub tvwPartsViewDet_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwPartsViewDet.AfterSelect
    End Sub

    ''' <summary>
    ''' Puts the context menu back to its base state with every action disabled and the view entries
    ''' hidden. Each opener (node click, labour cell mouse-up) calls this first and then enables
    ''' what its selection allows, and check changes call it too.
    ''' </summary>
    Public Sub DisableContextMenuItems()
        MenuItemAddPartsToRO.Enabled = False
        MenuItemAddLabourToRO.Enabled = False
        MenuItemAddPartsToOrder.Enabled = False
        MenuItemInsertPartFromInventory.Enabled = False
        MenuPartDetailsToolStripMenuItem.Enabled = False
        MenuItemPriceAndAvailability.Enabled = False
        ToolStripViewSeparator.Visible = False
        MenuShowHideLORDARELPricingToolStripMenuItem.Visible = False
        MenuShowHideDALLANORColumnsToolStripMenuItem.Visible = False
    End Sub
    Private Sub ctnMenu_Closed(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs) Handles ctnMenu.Closed
        ' Resetting on both Closing and Closed means no item stays enabled from an earlier
        ' opening.
        DisableContextMenuItems()
    End Sub
    Private Sub ctnMenu_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosingEventArgs) Handles ctnMenu.Closing
        DisableContextMenuItems()
    End Sub
    ''' <summary>
    ''' The order proxy is given the username token and policy before any call. The checked order
    ''' rows are collected into PartId entries, and the order type and store are picked. _oPartOrder
    ''' is cleared, and the asynchronous request plus progress display start only when at least one
    ''' part qualified. The message is shown whenever _oPartOrder is still Nothing when it is
    ''' checked, including when no rows qualified. Otherwise the result is bound to the view, and
    ''' exceptions are shown as messages.
    ''' </summary>
    Public Function GetPriceAndAvailability() As Boolean
        Dim prtAvail As String = ""
        Dim parts As CQInformationServerCtrl.WLOS.PartId() = Nothing
        Dim Index As Integer = 0
        Dim lineItem As Integer = 0

        Try
            'set authentication on proxy
            oOrderS.SetClientCredential(Of UsernameToken)(UT1)
            oOrderS.SetPolicy(oPolicy)

            With grdOrder
                For lineItem = 0 To (.Rows.Count - 1)
                    ' The comparisons are late bound: a Nothing select value counts as not True,
                    ' and a Nothing line code or part number equals "", so such rows are skipped.
                    ' With rows (ABC,123), (blank,456) and (DEF,789) all checked, two parts are
                    ' sent.
                    If (.Rows(lineItem).Cells(eGrdPartViewColumns.GrdPartViewColumns_Select).Value = True) AndAlso ((.Rows(lineItem).Cells(eGrdPartViewColumns.GrdPartViewColumns_LineCode).Value <> "") And (.Rows(lineItem).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Value <> "")) Then
                        ' ReDim Preserve copies the array into one that is a single slot longer,
                        ' so Index always equals the number of parts collected so far.
                        ReDim Preserve parts(Index)
                        parts(Index) = New CQInformationServerCtrl.WLOS.PartId
                        parts(Index).line = .Rows(lineItem).Cells(eGrdPartViewColumns.GrdPartViewColumns_LineCode).Value
                        parts(Index).number = .Rows(lineItem).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Value
                        Index = Index + 1
                    End If
                Next
            End With

            'pass stock or normal attribute for pricing
            Dim type As CQInformationServerCtrl.WLOS.OrderType = CQInformationServerCtrl.WLOS.OrderType.regular

            If RadButtonStock.Checked Then
                type = CQInformationServerCtrl.WLOS.OrderType.stock
            End If


            'Pass selected store id for pricing
            If _StoreId = String.Empty Then
                'pass default store id
                _StoreId = DefaultStoreID
            Else
                _StoreId = cmbStores.Text
            End If

            'get price and available for the parts
            _oPartOrder = Nothing
            If Index > 0 Then
                oOrderS.getPriceAvailabilityAsync(type, _StoreId, parts)
                Me.StartProgress("In Progress. Please wait...")
            End If

            If _oPartOrder Is Nothing Then
                MessageBox.Show("Unable submit an Price and Availability request.", "Order", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                Exit Function
            End If

            'bind price and available to the view (if not null)
            UpdatePartsPriceAndAvailability(_oPartOrder)

        Catch ex As Exception
            DisplayErrorMessage(ex.Message.ToString)
        End Try

    End Function


    Private Sub lstVehQualifiers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstVehQualifiers.SelectedIndexChanged

    End Sub

    Private Sub MenuItemPriceAndAvailability_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemPriceAndAvailability.Click
        ' The Boolean result is not used here; any outcome is shown to the user by
        ' GetPriceAndAvailability itself.
        GetPriceAndAvailability()

    End Sub


End Class
