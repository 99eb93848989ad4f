' Turns clicks in the vehicle qualifier tree into vehicle searches, and builds a parts order from
' the parts tree or grid. Chosen parts go into oPartItemsSet, keyed by line code and part number.
' A part already in the set has its quantity added; a new part is added to the set.
' AddPartsToOrderGrid then copies the set into grdOrder, UpdateTotals sums the checked rows, and
' the ShowOrder event brings the order tab forward. Whichever add method runs first creates the
' set and calls InitOrderTab(False). In grdOrder, only the select and quantity columns can be
' edited, and the total is recalculated whenever a cell is left.
Imports System.Threading.Thread
Imports System.ComponentModel
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports CQInformationServerCtrl.WLVEH
Imports Microsoft.Web.Services3
Imports Microsoft.Web.Services3.Design
Imports Microsoft.Web.Services3.Security
Imports Microsoft.Web.Services3.Security.Tokens
Imports System.Web.Services.Protocols
Partial Public Class InteropUserControl
    Inherits System.Windows.Forms.UserControl

#Region "Events"

#End Region
#Region "Private"

#End Region


    ''' <summary>
    ''' Only child nodes send a search. A child of the engineBase node replaces the engine
    ''' qualifiers and calls findVehicleSpecificationsAsync. Any other child calls
    ''' getVehicleDescriptionAsync, and first swaps in its own qualifier when it is a leaf under a
    ''' red parent. Both paths set the credential and policy on oVehS before the call.
    ''' </summary>
    Private Sub tvwVehQual_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvwVehQual.NodeMouseClick

        Dim i As Integer = 0
        Try
            'When a vehicle search is being performed we do not want to update another search
            If TypeOf (e.Node.Tag) Is WLVEH.ACESAttribute Or InStr(1, e.Node.Name, Pref_Attr) > 0 Then
                Return
            End If
            'Cancel out of any currently running description requests
            If _DoNotSearch Then
                Return
            End If

            ' A root node skips every search but still reaches the RaiseEvent below.
            If Not e.Node.Parent Is Nothing Then
                If e.Node.Parent.Tag = WLVEH.ACESAttribute.engineBase Then
                    ' When a vehicle or vehicleConfig qualifier is present, the vehicle item is
                    ' cleared and the year/make/model attributes are added again, so the engine
                    ' choice is combined with those attributes.
                    If QualifierExist(ItemsChoiceType.vehicle) Or QualifierExist(ItemsChoiceType.vehicleConfig) Then
                        ClearVehicleItem(True, ItemsChoiceType.vehicle, _oVehicle)
                        AddYMMAttributes()
                    End If
                    oVehS.SetClientCredential(UT1)
                    oVehS.SetPolicy(oPolicy)
                    ClearVehicleItem(False, WLVEH.ItemsChoiceType.engineConfig, _oVehicle)
                    ClearVehicleItem(False, WLVEH.ItemsChoiceType.engineBase, _oVehicle)
                    ' The region qualifier is replaced only when _VehRegion is not empty;
                    ' otherwise any region already on _oVehicle is left alone.
                    If _VehRegion <> "" Then
                        ClearVehicleItem(False, WLVEH.ItemsChoiceType.region, _oVehicle)
                        AddVehicleQualifier(ItemsChoiceType.region, _VehRegion, _oVehicle)
                    End If

                    AddVehicleQualifier(ItemsChoiceType.engineBase, e.Node.Tag, _oVehicle)
                    ' The Async call returns at once. The progress display starts after the
                    ' request has been sent, and oFSDescription is used as it stands when the call
                    ' returns.
                    oVehS.findVehicleSpecificationsAsync(_oVehicle)
                    StartProgress("In Progress. Please wait...")
                    If Not oFSDescription Is Nothing Then
                        SetVehicleInfoFromDescription(oFSDescription, _oVehicle)
                    End If
                Else
                    ' And evaluates both sides. Only a leaf whose parent is colored red replaces
                    ' the parent's qualifier with the leaf's Tag before the description request.
                    If e.Node.Nodes.Count = 0 And e.Node.Parent.ForeColor = Color.Red Then

                        ClearVehicleItem(False, e.Node.Parent.Tag, _oVehicle)
                        AddVehicleQualifier(e.Node.Parent.Tag, e.Node.Tag, _oVehicle)

                    End If

                    oVehS.SetClientCredential(UT1)
                    oVehS.SetPolicy(oPolicy)
                    oVehS.getVehicleDescriptionAsync(_oVehicle)
                    StartProgress("In Progress. Please wait...")

                    If Not oFSDescription Is Nothing Then
                        SetVehicleInfoFromDescription(oFSDescription, _oVehicle)
                    End If

                End If
            End If
            ' Raised for every click that passes the two early returns, root nodes included, with
            ' oFSDescription in whatever state it holds at this point.
            RaiseEvent GetVehicleDescriptionForDisplay(oFSDescription)
        Catch ex As Exception
            DisplayErrorMessage(ex.Message.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' A node chosen with the keys does what a click does. Clicks are left to NodeMouseClick, so the
    ''' action runs once, and the tree's own choice of its first node on focus (Unknown) does nothing.
    ''' </summary>
    Private Sub tvwVehQual_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwVehQual.AfterSelect
        ' The handler reads only e.Node, so the empty button, click count and coordinates given
        ' here have no effect.
        If e.Action = TreeViewAction.ByKeyboard Then tvwVehQual_NodeMouseClick(sender, New TreeNodeMouseClickEventArgs(e.Node, MouseButtons.None, 0, 0, 0))
    End Sub
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Runs a blocking call on the current _oVehicle and does not use its result.
        oVehS.getVehicleDetails(_oVehicle)
    End Sub

    Private Sub ButtonOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOrder.Click
    End Sub

    ''' <summary>
    ''' Only the grid view and the tree view are handled; any other _PartsDisplayView value adds
    ''' nothing.
    ''' </summary>
    Private Sub cmdAddToOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Select Case _PartsDisplayView
            Case ePartsDisplayView.ePartsDisplayView_GridView
                AddPartsFromGridToOrder()
            Case ePartsDisplayView.ePartsDisplayView_TreeView
                AddPartsFromTreeViewToOrder()
        End Select

    End Sub
    ''' <summary>
    ''' Reads only the top-level nodes of tvwPartsViewDet, and the Tag of each checked node must be
    ''' a PartInvItem. For example, if the set holds line code ABC, part 123, QTY 2, a checked node
    ''' with the same keys and QTY 3 makes the set row 5.
    ''' </summary>
    Public Sub AddPartsFromTreeViewToOrder()
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim QTY As Decimal = 0
        Dim RowIndex As Integer = -1
        Try
            If oPartItemsSet Is Nothing Then
                oPartItemsSet = New PartsItemsSet
                InitOrderTab(False)
            End If
            Dim POItem As PartInvItem
            With tvwPartsViewDet
                For i = 0 To .Nodes.Count - 1
                    If .Nodes(i).Checked Then
                        POItem = .Nodes(i).Tag

                        RowIndex = oPartItemsSet.FindPartItemByPartNumAndLineCode(POItem.Linecode, POItem.Partnumber)
                        ' A merged node stays checked. Only a node that adds a new entry is
                        ' unchecked below.
                        If RowIndex <> -1 Then
                            QTY = POItem.QTY
                            oPartItemsSet.Item(RowIndex).QTY = oPartItemsSet.Item(RowIndex).QTY + QTY
                        Else
                            ' An empty description takes the manufacturer. This writes to the
                            ' node's own item before it is cloned, so the node keeps the change
                            ' too.
                            If POItem.PartDescription = String.Empty Then
                                POItem.PartDescription = POItem.Manufacturer
                            End If
                            POItem.CustomExportInfo = GetCustomExportInfo(POItem)
                            ' The set receives POItem.Clone, not the object held in the node's
                            ' Tag.
                            oPartItemsSet.AddToSet(POItem.Clone)
                            .Nodes(i).Checked = False
                        End If

                    End If
                Next
            End With

            ' The grid is refreshed and the order tab shown only when the set holds at least one
            ' item.
            If Not oPartItemsSet.GetPartItemsCol Is Nothing Then
                If oPartItemsSet.GetPartItemsCol.Count > 0 Then
                    AddPartsToOrderGrid()
                    RaiseEvent ShowOrder()
                End If
            End If

        Catch ex As Exception
            DisplayErrorMessage(ex.Message.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Uses the same merge rule as the tree and grid methods, but keeps PItem itself and does not
    ''' fill in a description or CustomExportInfo. It also leaves grdOrder unchanged until
    ''' AddPartsToOrderGrid is called. A Nothing argument returns without change, and any error
    ''' shows a fixed message.
    ''' </summary>
    Public Sub AddPartToOrderItemsSet(ByVal PItem As PartInvItem)
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim QTY As Decimal = 0
        Dim RowIndex As Integer = -1
        Try
            If PItem Is Nothing Then Exit Sub
            If oPartItemsSet Is Nothing Then
                oPartItemsSet = New PartsItemsSet
                InitOrderTab(False)
            End If

            RowIndex = oPartItemsSet.FindPartItemByPartNumAndLineCode(PItem.Linecode, PItem.Partnumber)
            If RowIndex <> -1 Then
                QTY = PItem.QTY
                oPartItemsSet.Item(RowIndex).QTY = oPartItemsSet.Item(RowIndex).QTY + QTY
            Else
                oPartItemsSet.AddToSet(PItem)
            End If
        Catch ex As Exception
            DisplayErrorMessage("Unable to add part to Order Item Set [AddPartToOrderItemsSet]")
        End Try
    End Sub

    ''' <summary>
    ''' Builds a new PartInvItem from the cells of each checked grdPV row, or adds the row's
    ''' quantity to a matching entry already in the set.
    ''' </summary>
    Public Sub AddPartsFromGridToOrder()
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim QTY As Decimal = 0
        Dim pPart As PartInvItem
        Dim RowIndex As Integer = -1
        Try


            If oPartItemsSet Is Nothing Then
                oPartItemsSet = New PartsItemsSet
                InitOrderTab(False)
            End If
            With grdPV
                For i = 0 To .Rows.Count - 1
                    If .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_Select).Value = True Then
                        RowIndex = oPartItemsSet.FindPartItemByPartNumAndLineCode(.Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_LineCode).Value, .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Value)
                        If RowIndex <> -1 Then
                            ' FormatNumber returns text that is then converted to Decimal. A cell
                            ' value of 3 becomes "3.00" and then 3.
                            QTY = FormatNumber(.Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_Qty).Value)
                            oPartItemsSet.Item(RowIndex).QTY = oPartItemsSet.Item(RowIndex).QTY + QTY
                        Else
                            pPart = New PartInvItem
                            pPart.Info = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_Info).Value
                            pPart.QTY = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_Qty).Value
                            pPart.Linecode = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_LineCode).Value
                            pPart.Partnumber = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Value
                            ' The USEPARTDESCRIPTION setting chooses the description column, or
                            ' the row Tag's ItemDescription and ItemPosition joined by a space.
                            If My.Settings.USEPARTDESCRIPTION Then
                                pPart.PartDescription = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartDesc).Value
                            Else
                                ' TryCast gives Nothing when the row Tag is not a PartInvItem. The
                                ' member access then throws, and the catch below shows the message
                                ' and ends the loop.
                                pPart.PartDescription = TryCast(.Rows(i).Tag, PartInvItem).ItemDescription & " " & TryCast(.Rows(i).Tag, PartInvItem).ItemPosition
                            End If

                            pPart.Manufacturer = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_Manufacturer).Value
                            pPart.CQListPrice = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQList).Value
                            pPart.ListPrice = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_List).Value
                            pPart.Cost = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQCost).Value
                            pPart.Core = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQCore).Value
                            pPart.CustPrice = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CustPrice).Value
                            pPart.MyQOH = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_MyQoh).Value
                            pPart.StoreQty = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQStoreQty).Value
                            pPart.NetworkQty = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQNetworkQty).Value
                            pPart.DCQty = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQDCQty).Value
                            pPart.PerCarQty = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CarQty).Value
                            pPart.SalesClass = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_InvSC).Value
                            pPart.Status = PartInvItem.ePartStatus.ePartStatus_NONE
                            ' The part number cell's Tag is carried over so that
                            ' grdOrder_CellContentClick can read the image list from the order
                            ' row.
                            pPart.ImageInfo = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Tag
                            ' When the description column is used but empty, this falls back to
                            ' the row Tag's ItemDescription and ItemPosition.
                            If pPart.PartDescription = String.Empty Then
                                pPart.PartDescription = TryCast(.Rows(i).Tag, PartInvItem).ItemDescription & " " & TryCast(.Rows(i).Tag, PartInvItem).ItemPosition
                            End If
                            pPart.Note = TryCast(.Rows(i).Tag, PartInvItem).Note
                            pPart.ItemPosition = TryCast(.Rows(i).Tag, PartInvItem).ItemPosition
                            pPart.ItemDescription = TryCast(.Rows(i).Tag, PartInvItem).ItemDescription
                            pPart.CustomExportInfo = GetCustomExportInfo(pPart)
                            oPartItemsSet.AddToSet(pPart)
                            ' Only rows that added a new entry are unchecked; merged rows stay
                            ' checked.
                            .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_Select).Value = False
                        End If

                    End If
                Next
            End With
            If Not oPartItemsSet.GetPartItemsCol Is Nothing Then
                If oPartItemsSet.GetPartItemsCol.Count > 0 Then
                    AddPartsToOrderGrid()
                    RaiseEvent ShowOrder()
                End If
            End If

        Catch ex As Exception
            DisplayErrorMessage(ex.Message.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Copies every entry in oPartItemsSet into grdOrder, matched by line code and part number. A
    ''' row already in the grid only has its quantity overwritten with the set's quantity, which is
    ''' already the accumulated total. For example, set QTY 5 and grid QTY 2 gives 5, not 7.
    ''' </summary>
    Public Sub AddPartsToOrderGrid(Optional ByVal ShowOrder As Boolean = False, Optional ByVal ShowCmdPutItemsOnRO As Boolean = True)
        Dim oPart As New PartInvItem
        Dim i As Integer
        Dim QTY As Decimal

        Try
            If oPartItemsSet Is Nothing Then
                ' With no set yet, an error box is shown and the grid is left untouched.
                MessageBox.Show("No parts found", "Order", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            With grdOrder
                For Each oPart In oPartItemsSet.GetPartItemsCol
                    i = FindIfPartItemInOrder(oPart.Linecode, oPart.Partnumber)
                    If i = -1 Then
                        i = grdOrder.Rows.Add()
                        .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_Info).Value = oPart.Info
                        .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_Qty).Value = oPart.QTY
                        .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_LineCode).Value = oPart.Linecode
                        .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Value = oPart.Partnumber
                        .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartDesc).Value = oPart.PartDescription
                        .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_Manufacturer).Value = oPart.Manufacturer
                        .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQList).Value = oPart.CQListPrice  'replaces old cost
                        .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_List).Value = oPart.ListPrice
                        .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQCost).Value = oPart.Cost
                        .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQCore).Value = oPart.Core
                        .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CustPrice).Value = oPart.CustPrice
                        'Additional Store Info
                        .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_MyQoh).Value = oPart.MyQOH
                        .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQStoreQty).Value = oPart.StoreQty
                        .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQNetworkQty).Value = oPart.NetworkQty
                        .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQDCQty).Value = oPart.DCQty
                        .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CarQty).Value = oPart.PerCarQty
                        .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_InvSC).Value = oPart.SalesClass
                        ' New rows start checked, so UpdateTotals counts them.
                        .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_Select).Value = True  'Default to check it
                        ' The image info goes on the part number cell, where
                        ' grdOrder_CellContentClick reads it, and the whole item goes on the row
                        ' Tag.
                        .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Tag = oPart.ImageInfo ' attach this information to the partnumber cell
                        .Rows(i).Tag = oPart 'attach this information to the Row
                    Else
                        .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_Qty).Value = oPart.QTY
                    End If
                Next
            End With

            UpdateTotals()

            ' With ShowCmdPutItemsOnRO True, both buttons follow bEnableROExport; with False, both
            ' are disabled.
            cmdPlaceOrderItemsOnRO.Enabled = IIf(ShowCmdPutItemsOnRO, bEnableROExport, ShowCmdPutItemsOnRO)
            cmdConfirmAndPlaceOnRo.Enabled = IIf(ShowCmdPutItemsOnRO, bEnableROExport, ShowCmdPutItemsOnRO)
            ' ShowOrder defaults to False, because the tree and grid callers raise the event
            ' themselves after this returns.
            If ShowOrder Then
                If Not oPartItemsSet.GetPartItemsCol Is Nothing Then
                    If oPartItemsSet.GetPartItemsCol.Count > 0 Then
                        RaiseEvent ShowOrder()
                    End If
                End If
            End If
        Catch ex As Exception
            DisplayErrorMessage("Unable to add parts to order.[" & ex.Message.ToString & "]")
        End Try


    End Sub
    ''' <summary>
    ''' Empty or non-numeric text gives 0. For example, "abc" gives 0 and "2.5" gives 2.5.
    ''' </summary>
    Private Function FormatStrToDec(ByVal sNum As String) As Decimal
        Dim dResult As Decimal
        If sNum <> String.Empty Then
            If IsNumeric(sNum) Then
                dResult = sNum
            End If
        End If
        Return dResult
    End Function

    ''' <summary>
    ''' Selects the first tab whose Name equals TabOrder.Name. If no tab matches, the selection does
    ''' not change.
    ''' </summary>
    Private Sub InteropUserControl_ShowOrder() Handles Me.ShowOrder
        With tabMain
            Dim i As Integer
            For i = 0 To .TabPages.Count - 1
                If .TabPages(i).Name = TabOrder.Name Then
                    .SelectedIndex = i
                    Exit For
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Sums quantity times CQCost over the checked rows only. For example, a checked row with
    ''' quantity 2 at 10.50 and an unchecked row with quantity 3 at 4 give 21.00, shown as currency.
    ''' </summary>
    Private Sub UpdateTotals()
        Dim POTotal As Decimal = 0
        Dim LineTotal As Decimal = 0
        Dim i As Integer = 0
        Try
            With grdOrder
                For i = 0 To .Rows.Count - 1
                    If .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_Select).Value = True Then
                        ' Each cell goes through FormatStrToDec, so a blank or non-numeric
                        ' quantity or cost adds 0 instead of failing.
                        LineTotal = FormatStrToDec(.Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_Qty).Value) * FormatStrToDec(grdOrder.Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQCost).Value)
                        POTotal = POTotal + LineTotal
                    End If
                Next

            End With
            txtOrderTotal.Text = FormatCurrency(POTotal)
            ' The order buttons are updated after every total, including a total of 0.
            enableOrderButtons()
        Catch ex As Exception
            DisplayErrorMessage(ex.Message.ToString)
        End Try
    End Sub

    Private Sub grdOrder_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles grdOrder.CellBeginEdit
        ' Cancels editing in every column except select and quantity, so prices and part data in
        ' the order can't be typed over.
        If e.ColumnIndex <> eGrdPartViewColumns.GrdPartViewColumns_Select And e.ColumnIndex <> eGrdPartViewColumns.GrdPartViewColumns_Qty Then
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' A click on a part number cell shows the first non-empty uri in the cell's image array. When
    ''' there is none, it shows HTML part details built from the row.
    ''' </summary>
    Private Sub grdOrder_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdOrder.CellContentClick
        Dim oImageInfo As Object = Nothing
        Dim sResult As String = ""
        Dim oImageInfoList As Object = Nothing
        Dim sImageInfo As String = ""
        Dim sPartDetails As String
        Dim sImageURL As String = ""
        Dim oImageInfoArr() As Object = Nothing
        Dim iImageArrIndex As Integer = 0
        Dim ImageSourceURI As String = ""
        Try

            ' A click on the header row (index -1) does nothing.
            If e.RowIndex = -1 Then Exit Sub
            Select Case e.ColumnIndex
                Case eGrdPartViewColumns.GrdPartViewColumns_PartNumber
                    If grdOrder.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag Is Nothing Then
                        Exit Sub
                    Else
                        ' The Tag set by AddPartsToOrderGrid is read as an object array, and each
                        ' element's uri is read through late binding.
                        oImageInfoArr = grdOrder.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag
                        For iImageArrIndex = 0 To oImageInfoArr.Length - 1
                            ImageSourceURI = IIf(oImageInfoArr(iImageArrIndex).uri Is Nothing, "", oImageInfoArr(iImageArrIndex).uri)
                            If ImageSourceURI <> String.Empty Then
                                Exit For
                            End If
                        Next
                        If ImageSourceURI <> String.Empty Then
                            DisplayImage(ImageSourceURI)
                        Else
                            DisplayImage("", BuildPartDetailHTML("Part Information", CreatePartItemFromGrid(e.RowIndex)))
                        End If
                        Exit Sub
                    End If

                ' Selects the part number cell along with the check box of the clicked row.
                Case eGrdPartViewColumns.GrdPartViewColumns_Select  ' User Can Check/UnCheck items to process later
                    grdOrder.Rows(e.RowIndex).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Selected = True
                    grdOrder.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                ' These columns and any others do nothing when clicked.
                Case eGrdPartViewColumns.GrdPartViewColumns_Info
                Case eGrdPartViewColumns.GrdPartViewColumns_Qty
                Case eGrdPartViewColumns.GrdPartViewColumns_LineCode
                Case Else
            End Select

        Catch ex As Exception
            ' Any failure here is shown, and the totals are recalculated.
            DisplayErrorMessage(ex.Message.ToString)
            UpdateTotals()
        End Try
    End Sub

    ''' <summary>
    ''' A quantity that isn't numeric after editing is reset to "1". For example, "x" becomes "1",
    ''' while numeric text, including 0 or a negative, is kept as typed.
    ''' </summary>
    Private Sub grdOrder_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdOrder.CellEndEdit
        If e.ColumnIndex = eGrdPartViewColumns.GrdPartViewColumns_Qty Then
            If Not IsNumeric(grdOrder.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                grdOrder.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "1"
            End If
        End If


    End Sub

    Private Sub grdOrder_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdOrder.CellLeave
        ' added to force the total amount
        Try
            ' UpdateTotals catches its own errors, so this outer catch stays empty.
            UpdateTotals()
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Asks for confirmation, naming the store shown in cmbStores. "No" returns without change;
    ''' "Yes" confirms the order with ePartStatus_NONE.
    ''' </summary>
    Private Sub cmdConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfirm.Click
        If MessageBox.Show("Confirm Purchase Order To Store: " & cmbStores.Text & " ?", "Purchase Order", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then
            Exit Sub
        Else
            ConfirmPartsOrder(ePartStatus.ePartStatus_NONE)
        End If

    End Sub


End Class
