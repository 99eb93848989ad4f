' Runs the parts and labour side of the control: catalogue and part searches, the parts grid
' grdPV, the labour grid grdLab, the category and labour trees and a modal progress window. A
' search goes from SearchClicked, which checks the menu mode and the vehicle, to SearchCataloque
' or SearchParts; SearchCataloque clears the views, sends an asynchronous item-type request
' through oCatS, blocks in StartProgress, then fills the trees from _oCatRes. InitializeDC
' rebuilds both grids, and grdPV's layout comes from AddPartsGridColumns plus widths and display
' order saved in My.Settings. Layout event handlers write user changes back to My.Settings, except
' while InitGrid is set during a rebuild. Grid handlers turn rows into PartInvItem objects, show
' images or part details, set stock tooltips and open the context menu, while the Activate methods
' choose which tab content is loaded.
#Region "Imports"
Imports System.Runtime.InteropServices
Imports CQInformationServerCtrl.WLVEH
Imports CQInformationServerCtrl.WLCAT
Imports CQInformationServerCtrl.WLPART
Imports Microsoft.Web.Services3.Design
Imports Microsoft.Web.Services3.Security.Tokens
Imports System.Data.SqlClient
#End Region

Partial Public Class InteropUserControl
    Inherits System.Windows.Forms.UserControl

#Region "Events..."
#End Region

#Region "Private Variables..."
#End Region

#Region "Controls..."
#End Region

#Region "Initialization..."

#End Region
    ''' <summary>
    ''' Copies row i, cell by cell, into a new PartInvItem, using each eGrdPartViewColumns member as
    ''' a cell index. If reading a cell or converting its value fails, the Catch returns what
    ''' RetPart holds at that point: Nothing if the item was not yet created, otherwise a partly
    ''' filled item. Setting RetPart to Nothing in Finally does not change the value already
    ''' returned.
    ''' </summary>
    Public Function CreatePartItemFromGrid(ByVal i As Integer, Optional ByVal grd As DataGridView = Nothing) As PartInvItem ' instead of setting the global currentpart this allows you to get a part number from a specific grid
        Dim RetPart As PartInvItem = Nothing
        Try
            ' grdPV is the default; any grid built by AddPartsGridColumns, such as grdOrder, has
            ' the same column indexes and can be passed instead.
            If grd Is Nothing Then
                grd = grdPV
            End If
            With grd
                RetPart = New PartInvItem
                RetPart.Info = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_Info).Value
                RetPart.QTY = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_Qty).Value
                RetPart.Linecode = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_LineCode).Value
                RetPart.Partnumber = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Value
                RetPart.PartDescription = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartDesc).Value
                RetPart.Manufacturer = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_Manufacturer).Value
                RetPart.CQListPrice = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQList).Value
                RetPart.ListPrice = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_List).Value
                RetPart.Cost = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQCost).Value
                RetPart.Core = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQCore).Value
                RetPart.CustPrice = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CustPrice).Value
                RetPart.MyQOH = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_MyQoh).Value
                RetPart.StoreQty = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQStoreQty).Value
                RetPart.NetworkQty = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQNetworkQty).Value
                RetPart.DCQty = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQDCQty).Value
                RetPart.PerCarQty = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CarQty).Value
                RetPart.SalesClass = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_InvSC).Value
                ' ImageInfo is taken from the Tag of the part-number cell, the same object the
                ' click handler reads as an array of WLPART.Image.
                RetPart.ImageInfo = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Tag
                ' A row read back from a grid starts with no status, whatever the part's earlier
                ' state was.
                RetPart.Status = PartInvItem.ePartStatus.ePartStatus_NONE
            End With
            Return RetPart
        Catch ex As Exception
            Return RetPart
        Finally
            RetPart = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Only the Select and PartNumber columns act on a click. Info, Qty and LineCode clicks fall
    ''' through the Select, and every other column exits.
    ''' </summary>
    Private Sub grdPV_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdPV.CellContentClick
        Dim Part As WLPART.PartId = Nothing
        Dim sPartNumber As String = ""
        Dim Pinfo As WLPART.Information = Nothing
        Dim sOEMHTML As String = ""
        Dim pImage As WLPART.Image() = Nothing
        Dim I As Integer = 0
        Dim PURI As String = ""
        Try
            ' A click on the column header row gives RowIndex -1, which has no part to read.
            If e.RowIndex = -1 Then Exit Sub
            With grdPV
                Select Case e.ColumnIndex
                    Case eGrdPartViewColumns.GrdPartViewColumns_Select
                        ' Selects the part-number cell as well as the clicked check box, so the
                        ' row's part stays highlighted when it is ticked.
                        .Rows(e.RowIndex).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Selected = True
                        .Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                    Case eGrdPartViewColumns.GrdPartViewColumns_Info, eGrdPartViewColumns.GrdPartViewColumns_Qty, eGrdPartViewColumns.GrdPartViewColumns_LineCode
                        ' ignore
                    Case eGrdPartViewColumns.GrdPartViewColumns_PartNumber
                        If .Rows(e.RowIndex).Cells(e.ColumnIndex).Tag Is Nothing Then
                            ' no images
                            Exit Select
                        End If
                        ' The first image whose uri is neither Nothing nor empty is shown. For
                        ' uris {Nothing, "", "a"} the loop stops at index 2. An empty array never
                        ' enters the loop, so PURI stays empty.
                        pImage = .Rows(e.RowIndex).Cells(e.ColumnIndex).Tag
                        For I = 0 To pImage.Length - 1
                            PURI = IIf(pImage(I).uri Is Nothing, "", pImage(I).uri)
                            If PURI <> String.Empty Then Exit For
                        Next I
                        If PURI <> String.Empty Then
                            DisplayImage(PURI, "", "", True)
                        Else
                            ' When no image has a usable uri, the part's details are built as HTML
                            ' from the same row and shown in the image display.
                            DisplayImage("", BuildPartDetailHTML("Part Information", CreatePartItemFromGrid(e.RowIndex, Nothing)), "", True)
                        End If
                        Exit Sub
                    Case Else
                        Exit Sub
                End Select
            End With
        Catch ex As Exception
            DisplayErrorMessage(ex.Message.ToString)
        End Try

    End Sub
    Private Sub TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabVehicle1.Click

    End Sub
    ''' <summary>
    ''' Gets vehicle description only if from QuickLookup or Search. Does not apply to OE Search or manual
    ''' </summary>
    Private Sub InteropUserControl_GetVehicleDescriptionForDisplay(ByVal oDesc As WLVEH.Description) Handles Me.GetVehicleDescriptionForDisplay
        Dim sCurrVehDesc As String = ""
        Try
            ' A Nothing description returns at once, so the stored _oFSDescription, the label and
            ' the VehicleDescChanged event are all left as they were.
            If Not (oDesc Is Nothing) Then
                _oFSDescription = oDesc
            Else
                Exit Sub
            End If
            If (Not _oFSDescription Is Nothing) Then
                With _oFSDescription
                    ' Parts are joined with single spaces even when one is missing. For example,
                    ' year "2005", make "Ford", model Nothing and submodel "XL" give "2005 Ford
                    ' XL", with two spaces. Drive type and fuel type are always appended, so
                    ' missing values leave trailing spaces.
                    sCurrVehDesc = IIf(Not .year Is Nothing, .year, "")
                    sCurrVehDesc = sCurrVehDesc & " " & IIf(Not .make Is Nothing, .make, "")
                    sCurrVehDesc = sCurrVehDesc & " " & IIf(Not .model Is Nothing, .model, "")
                    sCurrVehDesc = sCurrVehDesc & " " & IIf(Not .submodel Is Nothing, .submodel, "")

                    ' The engine text is added only when an engine-base or engine-config qualifier
                    ' has a non-empty value and engineBase itself is set; it is formatted by
                    ' ParseCompoundDescription.
                    If Not GetQualifierValue(WLVEH.ItemsChoiceType.engineBase) = "" Or Not GetQualifierValue(WLVEH.ItemsChoiceType.engineConfig) = "" Then
                        If .engineBase Is Nothing Then
                            sCurrVehDesc = sCurrVehDesc
                        Else
                            sCurrVehDesc = sCurrVehDesc & " " & ParseCompoundDescription(.engineBase)
                        End If
                    End If

                    sCurrVehDesc = sCurrVehDesc & " " & IIf(Not .driveType Is Nothing, .driveType, "")
                    sCurrVehDesc = sCurrVehDesc & " " & IIf(Not .fuelType Is Nothing, .fuelType, "")

                End With
            End If
            _VehDescription = sCurrVehDesc
            lblVehSelected.Text = sCurrVehDesc
            RaiseEvent VehicleDescChanged(sCurrVehDesc)
        Catch ex As Exception
            ' On error the partly built text is still stored and shown, but VehicleDescChanged is
            ' not raised.
            _VehDescription = sCurrVehDesc
            lblVehSelected.Text = sCurrVehDesc
        End Try
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        SearchClicked()
    End Sub
    ''' <summary>
    ''' Public entry used by the Search button. The message for a blank search depends on the mode:
    ''' the two part-number modes ask for a part number, and every other mode asks for search
    ''' criteria.
    ''' </summary>
    Public Sub SearchClicked()
        If Trim(txtSearch.Text) = String.Empty Then
            If Not (MainMenuMode = eMainMenuMode.eMainMenuMode_SRCH_PART) And Not (MainMenuMode = eMainMenuMode.eMainMenuMode_INTER) Then
                DisplayErrorMessage("Please specify search criteria.")
            Else
                DisplayErrorMessage("Please Enter Part Number.")

            End If
            Exit Sub
        End If
        ' CAT, LAB and SRCH search the catalogue only once VehicleOK accepts oACESAttr; otherwise
        ' MissingVehicleInfo is raised with those attributes. ACC searches without a vehicle.
        ' INTER and SRCH_PART call SearchParts with True and False respectively as the second
        ' argument. Any other mode does nothing.
        Select Case MainMenuMode
            Case eMainMenuMode.eMainMenuMode_CAT
                If Not (VehicleOK(oACESAttr)) Then
                    RaiseEvent MissingVehicleInfo(oACESAttr)
                Else
                    SearchCataloque(Trim(txtSearch.Text), True)
                End If
            Case eMainMenuMode.eMainMenuMode_ACC
                ' allow users to search without vehicle selection
                SearchCataloque(Trim(txtSearch.Text), True)
            Case eMainMenuMode.eMainMenuMode_LAB
                If Not (VehicleOK(oACESAttr)) Then
                    RaiseEvent MissingVehicleInfo(oACESAttr)
                Else
                    SearchCataloque(Trim(txtSearch.Text), True)
                End If
            Case eMainMenuMode.eMainMenuMode_INTER
                SearchParts(Trim(txtSearch.Text), True, True)
            Case eMainMenuMode.eMainMenuMode_SRCH
                If Not (VehicleOK(oACESAttr)) Then
                    RaiseEvent MissingVehicleInfo(oACESAttr)
                Else
                    SearchCataloque(Trim(txtSearch.Text), True)
                End If
            Case eMainMenuMode.eMainMenuMode_SRCH_PART
                SearchParts(Trim(txtSearch.Text), False, True)
        End Select
    End Sub
    ''' <summary>
    ''' Sends one catalogue search and fills tvwCat with category items and tvwLab with labour items
    ''' from the result. It can be called directly with text that did not come from txtSearch.
    ''' </summary>
    Public Sub SearchCataloque(ByVal sSearch As String, Optional ByVal bDisplayMsg As Boolean = True)
        Dim i As Integer
        Dim ReturnObj As WLCAT.Category = New WLCAT.Category()
        Dim searchTypes() As String
        Dim nodeC As WLCAT.ItemType = New WLCAT.ItemType
        i = 0
        Dim oVehicle As WLPART.Vehicle
        Dim oVehicleInfo As WLPART.Items
        Dim sResults As String = ""
        oVehicle = New WLPART.Vehicle
        oVehicleInfo = Nothing
        Dim rowi As Integer = 0
        Dim blIsUserCategory As Boolean = False
        Try

            ' The blank check runs only when bDisplayMsg is True; with False, a blank search is
            ' still sent.
            If bDisplayMsg AndAlso Trim(sSearch) = String.Empty Then
                DisplayErrorMessage("Please specify search criteria.")
                Exit Sub
            End If
            If txtSearch.Visible Then
                ' Copies sSearch into a visible search box when the box is empty or differs, so
                ' the box shows the text actually searched.
                If txtSearch.Text.Length = 0 Or sSearch <> txtSearch.Text Then
                    txtSearch.Text = sSearch
                End If
            End If
            ' Only the parts view that is currently displayed, grid or tree, is cleared here.
            Select Case _PartsDisplayView
                Case ePartsDisplayView.ePartsDisplayView_GridView
                    grdPV.Rows.Clear()
                Case ePartsDisplayView.ePartsDisplayView_TreeView
                    tvwPartsViewDet.Nodes.Clear()
            End Select

            grdLab.Rows.Clear()

            ' each time a search is executed set it to the category of the search criteria
            SetReqItemTypeType(eCatAction.eCatAction_Search_CAT)
            ' The credential token and policy are set on the proxy before every request.
            oCatS.SetClientCredential(Of UsernameToken)(UT1)
            oCatS.SetPolicy(oPolicy)
            ReDim searchTypes(0)
            searchTypes(0) = sSearch

            ' The request holds a single search string, and its item-type filter is
            ' _ReqItemTypeType as set just above.
            oCatS.searchItemTypesAsync(searchTypes, _ReqItemTypeType)

            ' StartProgress shows a modal window and does not return until oFrm is closed. The
            ' code below therefore reads whatever _oCatRes holds at that moment.
            StartProgress("In Progress. Please wait...")
            lblCatInfoSel.Text = "Category"
            ' Uses the labour wording in _LaborString_US_CAN when it is set, and "Labour Category"
            ' otherwise.
            lblLaborSel.Text = IIf(_LaborString_US_CAN = String.Empty, "Labour Category", _LaborString_US_CAN)
            Me.tvwCat.Nodes.Clear()

            Me.tvwLab.Nodes.Clear()
            ' Rebuilds both grids, which empties them again and reapplies the saved grdPV layout.
            InitializeDC()
            If Not _oCatRes Is Nothing Then
                For i = 0 To _oCatRes.Length - 1
                    ' Items of type A become top-level nodes in tvwCat and items of type L in
                    ' tvwLab, each keyed by its id with its description as text. Items of any
                    ' other type are skipped.
                    If _oCatRes(i).type = WLCAT.ItemTypeType.A Then
                        ' new category
                        AddNode(tvwCat, Nothing, _oCatRes(i).id.ToString, _oCatRes(i).description, _oCatRes(i), Nothing)
                    ElseIf _oCatRes(i).type = WLCAT.ItemTypeType.L Then
                        AddNode(tvwLab, Nothing, _oCatRes(i).id.ToString, _oCatRes(i).description, _oCatRes(i), Nothing)
                    End If
                Next
                ' Expands only the first top-level node of each tree, if the tree has one.
                If tvwCat.Nodes.Count > 0 Then
                    tvwCat.Nodes(0).Expand()
                End If
                If tvwLab.Nodes.Count > 0 Then
                    tvwLab.Nodes(0).Expand()
                End If
            End If
        Catch ex As Exception
            DisplayErrorMessage(ex.Message.ToString)
        Finally

        End Try

    End Sub
    ''' <summary>
    ''' Both grids are rebuilt, and rebuilding replaces their columns, so every row is lost.
    ''' </summary>
    Public Sub InitializeDC()
        InitializePartsGrid()
        InitializeLabourGrid()
    End Sub

    ''' <summary>
    ''' Rebuilds grdPV, which also empties it. InitGrid is set meanwhile so that grdPV's layout
    ''' events do not save the layout being built. Saved widths and display order come back only
    ''' when the user chose to keep them.
    ''' </summary>
    Private Sub InitializePartsGrid()
        Dim i, iPos As Integer
        Dim oCol As DataGridViewColumn
        Try
            InitGrid = True
            AddPartsGridColumns(grdPV)
            If My.Settings.PRESERVECOLWIDTH AndAlso My.Settings.PARTSVIEWCOLWIDTH IsNot Nothing Then
                ' Widths are applied only as far as both lists reach. For example, 10 saved widths
                ' and 18 columns set columns 0 to 9 and leave the rest at their defaults. A
                ' non-numeric entry makes CInt throw, and the Catch shows the message.
                For i = 0 To Math.Min(My.Settings.PARTSVIEWCOLWIDTH.Count, grdPV.Columns.Count) - 1
                    grdPV.Columns(i).Width = CInt(My.Settings.PARTSVIEWCOLWIDTH(i))
                Next
            End If
            ' Each column, in rising order of its saved position, goes to the end of the display
            ' order: it is taken out and put back at its own index with the last place, which no
            ' other column holds, so no two columns ever share a DisplayIndex.
            If My.Settings.PRESERVECOLPOS AndAlso My.Settings.PARTSVIEWCOLPOS IsNot Nothing Then
                For iPos = 0 To grdPV.Columns.Count - 1
                    ' Entry i of the saved list holds the DisplayIndex of column i, so IndexOf
                    ' finds the column that stood at display position iPos. With saved
                    ' {"2","0","1"}, the loop moves column 1, then column 2, then column 0 to the
                    ' end, giving display order 1, 2, 0. Positions with no entry return -1 and are
                    ' skipped.
                    i = My.Settings.PARTSVIEWCOLPOS.IndexOf(CStr(iPos))
                    If i >= 0 AndAlso i < grdPV.Columns.Count Then
                        oCol = grdPV.Columns(i)
                        grdPV.Columns.RemoveAt(i)
                        oCol.DisplayIndex = grdPV.Columns.Count
                        grdPV.Columns.Insert(i, oCol)
                    End If
                Next
            End If
        Catch ex As Exception
            DisplayErrorMessage(ex.Message.ToString)
        Finally
            ' InitGrid is cleared even after an error, so later user changes to widths and order
            ' are saved again.
            InitGrid = False
        End Try
    End Sub

    Private Sub InitializeLabourGrid()
        ' Seven headers for eGrdLaborViewColumns, where column 0 is the Select check box.
        ' AddGridColumns indexes this array by member value, so a member value past the end of the
        ' array throws.
        AddGridColumns(grdLab, GetType(eGrdLaborViewColumns), New String() {"", "Qty", "Operation", "Skill", "Est. Time", "Sales Class", "Extend"}, True)
    End Sub

    ''' <summary>
    ''' The parts layout of grdPV and grdOrder. The LORDAREL pricing columns (CQ list, cost and core)
    ''' show per DISPLAYCQPRICING; the DALLANOR columns, which the host fills through
    ''' GetInventoryItem (customer price, list, QOH and sales class), show per DISPLAYAICOLS.
    ''' </summary>
    Private Sub AddPartsGridColumns(ByVal grd As DataGridView)
        ' The 18 headers follow the value order of eGrdPartViewColumns. Columns(eCol) below uses a
        ' member value as the column index, which holds while the members are numbered 0, 1, 2 and
        ' so on.
        AddGridColumns(grd, GetType(eGrdPartViewColumns), New String() {"", "Info", "Qty", "Line", "Part #", "Description", "Manufacturer", _
                       "CQ List", "CQ Cost", "CQ Core", "Cust Price", "List", "My QOH", "Store Qty", "Network Qty", "DC Qty", "Per Car", "Sales Class"}, True)
        For Each eCol As eGrdPartViewColumns In New eGrdPartViewColumns() {eGrdPartViewColumns.GrdPartViewColumns_CQList, _
                eGrdPartViewColumns.GrdPartViewColumns_CQCost, eGrdPartViewColumns.GrdPartViewColumns_CQCore}
            grd.Columns(eCol).Visible = My.Settings.DISPLAYCQPRICING
        Next
        For Each eCol As eGrdPartViewColumns In New eGrdPartViewColumns() {eGrdPartViewColumns.GrdPartViewColumns_CustPrice, eGrdPartViewColumns.GrdPartViewColumns_List, _
                eGrdPartViewColumns.GrdPartViewColumns_MyQoh, eGrdPartViewColumns.GrdPartViewColumns_InvSC}
            grd.Columns(eCol).Visible = My.Settings.DISPLAYAICOLS
        Next
    End Sub

    ''' <summary>
    ''' Replaces grd's columns, which also empties it, with one column per member of the column
    ''' enum tColumns, named after the member. Column 0 is a check box when bCheckBox is set; the
    ''' others hold text.
    ''' </summary>
    Private Sub AddGridColumns(ByVal grd As DataGridView, ByVal tColumns As Type, ByVal sHeaders() As String, ByVal bCheckBox As Boolean)
        Dim oCol As DataGridViewColumn
        grd.Columns.Clear()
        ' GetValues returns the members in order of value, so columns are added in that order and
        ' each value must also be a valid index into sHeaders.
        For Each iCol As Integer In [Enum].GetValues(tColumns)
            If iCol = 0 And bCheckBox Then
                oCol = New DataGridViewCheckBoxColumn
                ' The check-box column gets a fixed width of 25; text columns keep the grid's
                ' default width.
                oCol.Width = 25
            Else
                oCol = New DataGridViewTextBoxColumn
            End If
            oCol.Name = [Enum].GetName(tColumns, iCol)
            oCol.HeaderText = sHeaders(iCol)
            grd.Columns.Add(oCol)
        Next
    End Sub

    Private Sub tvwCat_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)

    End Sub
    ''' <summary>
    ''' Reads one row from the inventory table whose partnum key is the line code, "^", then the
    ''' part number; for example, line "AB" and part "12" give "AB^12". The value goes in as a SQL
    ''' parameter. When no row matches, the ByRef outputs are left unchanged.
    ''' </summary>
    Private Sub GetInventoryItemIfo(ByVal Part_Num As String, ByVal Line_Code As String, ByRef nInv_Qoh As String, ByRef sInv_SC As String, ByRef nInv_CustPrice As String)
        ' get information from inventory table

        Try
            Dim oSupId As Long
            Using oConnection As New SqlConnection(_connectionString)

                oConnection.Open()
                Dim oCommand As SqlCommand = New SqlCommand("SELECT * FROM inventory WHERE partnum=@partnum", oConnection)
                oCommand.Parameters.Add(New SqlParameter("@partnum", Line_Code & "^" & Part_Num))
                ' SingleRow tells the provider that only the first matching row is wanted.
                Dim myDataReader As SqlDataReader = oCommand.ExecuteReader(CommandBehavior.SingleRow)
                If myDataReader.HasRows Then
                    myDataReader.Read()
                    nInv_Qoh = myDataReader("qoh").ToString
                    sInv_SC = myDataReader("salesclass").ToString
                    oSupId = Val(myDataReader("supid").ToString)
                End If
                oConnection.Close()
            End Using
        Catch ex As Exception
            ' Any failure, such as opening the connection or a missing column, sets quantity 0, an
            ' empty sales class and price 0; the numbers are converted to the String outputs.
            nInv_Qoh = 0
            sInv_SC = ""
            nInv_CustPrice = 0
        End Try
    End Sub

    Private Sub grdPV_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdPV.CellEndEdit
        ' validate the quantity part
        If e.ColumnIndex = eGrdPartViewColumns.GrdPartViewColumns_Qty Then
            ' After an edit, a blank or non-numeric quantity is reset to "1", so later steps that
            ' read Qty get a number.
            If Not IsNumeric(grdPV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                grdPV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "1"

            End If
        End If
    End Sub

    Private Sub grdPV_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdPV.CellLeave
    End Sub

    Private Sub grdPV_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdPV.CellMouseUp
        ' Menu items are disabled on every mouse-up, and the right-click branch then enables those
        ' that apply.
        DisableContextMenuItems()
        ' The menu opens only for a right click on a data cell. A click on a header gives index -1
        ' and is ignored.
        If e.Button = Windows.Forms.MouseButtons.Right And grdPV.Rows.Count > 0 And e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            grdPV.Rows(e.RowIndex).Cells(e.ColumnIndex).ContextMenuStrip = Me.ctnMenu
            ' The menu's part actions read SelectedRows: the clicked cell becomes the current one,
            ' which selects its row alone (selecting a cell alone leaves the row out under Mono).
            grdPV.CurrentCell = grdPV.Rows(e.RowIndex).Cells(e.ColumnIndex)
            grdPV.Rows(e.RowIndex).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Selected = True
            grdPV.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
            Me.MenuItemAddLabourToRO.Text = "Place Selected " & _LaborString_US_CAN & " On RO"
            ' Val turns an empty or non-numeric QOH cell into 0, and that value decides which
            ' catalogue buttons are enabled.
            EnableDisableCatUIButtons(Val(grdPV.Rows(e.RowIndex).Cells(eGrdPartViewColumns.GrdPartViewColumns_MyQoh).Value))

            Dim dgv As DataGridView = CType(sender, DataGridView)
            ' Show expects coordinates relative to grdPV, so the screen position of the mouse is
            ' converted to client coordinates first.
            Dim p As System.Drawing.Point = dgv.PointToClient(Control.MousePosition)
            grdPV.Rows(e.RowIndex).Cells(e.ColumnIndex).ContextMenuStrip.Show(grdPV, p.X, p.Y)
        End If
    End Sub

    Private Sub grdPV_ColumnDisplayIndexChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles grdPV.ColumnDisplayIndexChanged
        ' Display-order changes made while the grid is being rebuilt are not stored, so that
        ' restoring a saved order does not overwrite it.
        If InitGrid Then Exit Sub
        ' Only the in-memory setting is updated here; the order reaches disk when My.Settings is
        ' next saved, for example by the width handler.
        SetPartsViewColumnDisplayIndex()
    End Sub
    Private Sub grdPV_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles grdPV.ColumnWidthChanged
        ' Width changes during a rebuild are ignored for the same reason as order changes.
        If InitGrid Then Exit Sub

        ' allow user to turn on the column width changed event
        ' PRESERVECOLWIDTH  is a setting in the user settings
        If Not My.Settings.PRESERVECOLWIDTH Then
            Exit Sub
        End If
        SetPartsViewColumnWidth()
        ' Saving writes every setting, including a display order that has been changed but not yet
        ' saved.
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Keeps grdPV's column widths in My.Settings, one entry per column in column order, for
    ''' InitializePartsGrid. A grid not built yet keeps what was saved before. Saving to disk is
    ''' left to the caller.
    ''' </summary>
    Private Sub SetPartsViewColumnWidth()
        Dim oWidths As New System.Collections.Specialized.StringCollection
        If grdPV.Columns.Count = 0 Then Exit Sub
        For Each oCol As DataGridViewColumn In grdPV.Columns
            oWidths.Add(CStr(oCol.Width))
        Next
        My.Settings.PARTSVIEWCOLWIDTH = oWidths
    End Sub

    ''' <summary>
    ''' Keeps grdPV's column display order the same way: entry i is the DisplayIndex of column i.
    ''' </summary>
    Private Sub SetPartsViewColumnDisplayIndex()
        Dim oPositions As New System.Collections.Specialized.StringCollection
        If grdPV.Columns.Count = 0 Then Exit Sub
        For Each oCol As DataGridViewColumn In grdPV.Columns
            oPositions.Add(CStr(oCol.DisplayIndex))
        Next
        My.Settings.PARTSVIEWCOLPOS = oPositions
    End Sub

    Private Sub grdPV_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdPV.DataError
    End Sub

    Private Sub grdPV_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdPV.MouseDoubleClick
        ' toggle the check box on and off based on double-click rather than single click
        Dim HTI As DataGridView.HitTestInfo = grdPV.HitTest(e.X, e.Y)
        ' The column is not checked, so a double-click anywhere on a row toggles that row's Select
        ' box; a double-click outside the rows does nothing.
        If HTI.RowIndex = -1 Then Exit Sub
        ' Rows whose Select cell is read-only cannot be toggled.
        If grdPV.Rows(HTI.RowIndex).Cells(eGrdPartViewColumns.GrdPartViewColumns_Select).ReadOnly Then Exit Sub

        grdPV.Rows(HTI.RowIndex).Cells(eGrdPartViewColumns.GrdPartViewColumns_Select).Value = Not grdPV.Rows(HTI.RowIndex).Cells(eGrdPartViewColumns.GrdPartViewColumns_Select).Value
    End Sub

    ''' <summary>
    ''' Serves grdPV and grdOrder, which share the parts layout: the grid is the sender.
    ''' </summary>
    Private Sub grdPV_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdPV.MouseMove, grdOrder.MouseMove
        Dim grd As DataGridView = CType(sender, DataGridView)
        Dim p As DataGridView.HitTestInfo = grd.HitTest(e.X, e.Y)
        ' Mouse positions outside the rows, including the header, leave the cursor and tooltips
        ' unchanged.
        If p.RowIndex = -1 Then Exit Sub
        With grd
            Select Case p.ColumnIndex
                Case eGrdPartViewColumns.GrdPartViewColumns_PartNumber
                    ' The hand cursor marks part numbers whose cell Tag holds images, the same
                    ' cells that the click handler opens.
                    If grd.Rows(p.RowIndex).Cells(p.ColumnIndex).Tag IsNot Nothing Then
                        grd.Cursor = Cursors.Hand
                    Else
                        grd.Cursor = Cursors.Default
                    End If
                Case eGrdPartViewColumns.GrdPartViewColumns_CQStoreQty
                    ' Tooltips for the three stock columns are rebuilt on every move from the cell
                    ' Tag. A Tag that is not WLPART.Information becomes Nothing through TryCast,
                    ' so the tooltip is empty. These cases do not reset the cursor.
                    grd.Rows(p.RowIndex).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQStoreQty).ToolTipText = SetLocationPer(WLPART.LocationType.ss, TryCast(grd.Rows(p.RowIndex).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQStoreQty).Tag, WLPART.Information))
                Case eGrdPartViewColumns.GrdPartViewColumns_CQNetworkQty
                    grd.Rows(p.RowIndex).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQNetworkQty).ToolTipText = SetLocationPer(WLPART.LocationType.sn, TryCast(grd.Rows(p.RowIndex).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQNetworkQty).Tag, WLPART.Information))
                Case eGrdPartViewColumns.GrdPartViewColumns_CQDCQty
                    grd.Rows(p.RowIndex).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQDCQty).ToolTipText = SetLocationPer(WLPART.LocationType.dc, TryCast(grd.Rows(p.RowIndex).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQDCQty).Tag, WLPART.Information))
                Case Else
                    grd.Cursor = Cursors.Default
            End Select
        End With


    End Sub

    ''' <summary>
    ''' Stock tooltip for one location type: one line per location of that type, its description
    ''' (or the type) and quantity, then the delivery estimate when given. For example "Main St: 3
    ''' (2 days)". No information or no location of that type gives "".
    ''' </summary>
    Private Function SetLocationPer(ByVal oLoc As WLPART.LocationType, ByVal oInfo As WLPART.Information) As String
        Dim sLines As New List(Of String)
        If oInfo Is Nothing OrElse oInfo.location Is Nothing Then Return ""
        For Each oLocation As WLPART.Location In oInfo.location
            If oLocation.type = oLoc Then
                sLines.Add(IIf(oLocation.locationDescription Is Nothing, oLoc.ToString, oLocation.locationDescription) & ": " & _
                           IIf(oLocation.quantity Is Nothing, "0", oLocation.quantity) & _
                           IIf(String.IsNullOrEmpty(oLocation.deliveryEstimate), "", " (" & oLocation.deliveryEstimate & ")"))
            End If
        Next
        ' Joining with vbCrLf puts each location on its own line of the tooltip; an empty list
        ' gives "".
        Return String.Join(vbCrLf, sLines.ToArray)
    End Function

    Private Sub tvwLab_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwLab.AfterSelect
    End Sub

    Public Sub ActivateCategoryTab(ByVal bShowTab As Boolean)
        ' Activate Catagory Tab
        Try
            ' Shows the category panel and hides both part-search notes that ActivatePartSearch
            ' may have shown.
            Me.grbPanel1.Visible = True
            Me.lblCatInfoSel.Visible = True
            lblPartsSearchNote.Visible = False
            lblPartsSearchNoteInterch.Visible = False
            Me.tvwCat.Visible = True

            ' ActivatePartSearch sets the splitter distance to 0. Outside the part-number modes it
            ' is reopened here to 100.
            If SplitContainerCat.SplitterDistance = 0 Then
                If Not (MainMenuMode = eMainMenuMode.eMainMenuMode_SRCH_PART) And Not (MainMenuMode = eMainMenuMode.eMainMenuMode_INTER) Then SplitContainerCat.SplitterDistance = 100
            End If
            ' Every mode except accessories needs a vehicle that VehicleOK accepts. Without one,
            ' MissingVehicleInfo is raised and the method returns before the tab is shown.
            If (Not MainMenuMode = eMainMenuMode.eMainMenuMode_ACC) Then
                If Not VehicleOK(oACESAttr) Then
                    RaiseEvent MissingVehicleInfo(oACESAttr)
                    Exit Sub
                End If
            End If
            ' Categories are handled only outside detail operation mode and the two part-number
            ' modes. An empty tree loads the master categories for accessories or the catalogue;
            ' otherwise the selected node is clicked again to refresh its contents.
            If (Not _OperationMode = eOperationMode.opMod_Detail) And Not (MainMenuMode = eMainMenuMode.eMainMenuMode_SRCH_PART) And Not (MainMenuMode = eMainMenuMode.eMainMenuMode_INTER) Then
                ' load the categories if needed
                If tvwCat.Nodes.Count = 0 Then
                    ' Existing items are cleared before the master categories load.
                    ClearItems(True)

                    If MainMenuMode = eMainMenuMode.eMainMenuMode_ACC Then
                        ' The item-type filter is set before loading, so that later catalogue
                        ' requests use the accessories type.
                        SetReqItemTypeType(eCatAction.eCatAction_Accessories)

                        LoadMasterCategories(eCatAction.eCatAction_Accessories)

                    Else
                        SetReqItemTypeType(eCatAction.eCatAction_Catalog)
                        LoadMasterCategories(eCatAction.eCatAction_Catalog)
                    End If
                ElseIf tvwCat.SelectedNode IsNot Nothing Then
                    CategoryNodeClick(tvwCat.SelectedNode)
                End If

            End If
            ' show the tab
            If bShowTab Then
                RaiseEvent ShowHideTab(TabCategory)
            End If
        Catch ex As Exception
            DisplayErrorMessage(ex.Message.ToString)
        End Try
    End Sub
    Public Sub ActivatePartSearch(ByVal bShowTab As Boolean)
        Try
            ' SRCH_PART shows the part-number note; any other mode is treated as interchange
            ' search and shows the interchange note.
            If MainMenuMode = eMainMenuMode.eMainMenuMode_SRCH_PART Then
                Me.tvwCat.Visible = False
                lblPartsSearchNoteInterch.Visible = False
                lblCatInfoSel.Text = "Search Part Numbers"

                lblPartsSearchNote.Left = 6
                lblPartsSearchNote.Top = 10

                lblPartsSearchNote.Visible = True
            Else
                Me.tvwCat.Visible = False
                lblPartsSearchNote.Visible = False
                lblCatInfoSel.Text = "Search Interchange OEM/Aftermarket Part Numbers"
                lblPartsSearchNoteInterch.Left = 6
                lblPartsSearchNoteInterch.Top = 10

                lblPartsSearchNoteInterch.Visible = True
            End If

            ' Empties the part tree, both grids and the category tree, sets the splitter distance
            ' to 0 and hides tvwCat, so only the search box remains in use. The splitter value of
            ' 0 is what ActivateCategoryTab checks before reopening the panel.
            tvwPartsViewDet.Nodes.Clear()
            InitializeDC()
            Me.SplitContainerCat.Panel1MinSize = 100
            Me.SplitContainerCat.SplitterDistance = 0
            tvwCat.Nodes.Clear()
            Me.tvwCat.Visible = False
            txtSearch.Focus()
            ' show the tab
            If bShowTab Then
                RaiseEvent ShowHideTab(TabCategory)
            End If
        Catch ex As Exception
            DisplayErrorMessage(ex.Message.ToString)
        End Try
    End Sub

    Public Sub ActivateLabourTab(ByVal bShowTab As Boolean)
        ' Activate Labour Tab
        Try
            ' As on the category tab, every mode except accessories needs a valid vehicle before
            ' labour is loaded.
            If Not MainMenuMode = eMainMenuMode.eMainMenuMode_ACC Then
                If Not VehicleOK(oACESAttr) Then
                    RaiseEvent MissingVehicleInfo(oACESAttr)
                    Exit Sub
                End If
            End If

            ' load the categories if needed
            If tvwLab.Nodes.Count = 0 Then
                ClearItems(True)
                LoadLabourCategories()
            End If
            If bShowTab Then
                RaiseEvent ShowHideTab(TabLabour)
            End If
        Catch ex As Exception
            DisplayErrorMessage(ex.Message.ToString)
        End Try
    End Sub

    Private Sub tabMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged

        If DoNotActivateTab Then
            Exit Sub
        End If

        ' Reached only for tab changes the user makes directly, once the tab control has made the
        ' change, so the mode may remove pages or choose another tab. The tab is already shown and
        ' its contents are kept, so bShowTab and bClear are both False.
        If tabMain.SelectedTab Is TabCategory Then
            SetMainMode(eMainMenuMode.eMainMenuMode_CAT, True, False, False)
        ElseIf tabMain.SelectedTab Is TabLabour Then
            ' Other tabs leave the main mode unchanged.
            SetMainMode(eMainMenuMode.eMainMenuMode_LAB, True, False, False)
        End If

    End Sub

    Private Sub grdLab_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles grdLab.CellBeginEdit
        ' In the labour grid, only the Select check box can be edited; edits in any other column
        ' are cancelled before they start.
        If Not e.ColumnIndex = eGrdLaborViewColumns.eGrdLaborViewColumns_Select Then
            e.Cancel = True
        End If
    End Sub
#Region "Progress Form..."


    ''' <summary>
    ''' Creates a new 220 by 100 window holding a single label each time and stores it in oFrm,
    ''' replacing any earlier reference. ShowDialog blocks the caller until other code closes oFrm.
    ''' </summary>
    Public Sub StartProgress(Optional ByVal sMsg As String = "In Progress. Please wait...")
        Dim lbl As New Label
        Try
            oFrm = New Form
            With oFrm
                .Width = 220
                .Height = 100
                .MaximizeBox = False
                .SizeGripStyle = Windows.Forms.SizeGripStyle.Hide
                .StartPosition = FormStartPosition.CenterParent
                .FormBorderStyle = FormBorderStyle.FixedSingle
                .Text = "Request In Progress..."
                lbl.Name = "Status"
                lbl.Font = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
                lbl.Text = sMsg
                .Controls.Add(lbl)
                lbl.Left = 30
                ' For a height of 100, the label's top is 100 / 2 - 25 = 25.
                lbl.Top = .Height / 2 - 25
                lbl.Width = .Width
            End With

            oFrm.ShowDialog()
            ' A closed modal window is only hidden, so the one shown here is released.
            lbl.FindForm.Dispose()
        Catch ex As Exception
            ' A failure here is shown in a message box rather than through DisplayErrorMessage.
            MsgBox(ex.Message.ToString)
        End Try
    End Sub
#End Region


End Class
