' Sends the checked rows of grdOrder as one part order through the oOrderS web-service proxy and
' handles what comes back. The results arrive asynchronously: the completed handlers store them in
' fields, and ConfirmPartsOrder reads those fields to report the confirmation. ConfirmPartsOrder
' also updates the matching items in oPartItemsSet and raises events that hand the set to the
' host. grdOrder rows and part items are always matched by line code plus part number, and price
' and availability replies are written back into those rows. InitOrderTab clears the tab and can
' drop oPartItemsSet, so anything that needs the set must run before it. The file also manages the
' vehicle-information tab and the settings panel, whose choices are stored in My.Settings, and
' builds custom export text from the CUSTOMEXPORT positions.
Imports System.ComponentModel
Imports System.Web
Imports Microsoft.Win32
Imports CQInformationServerCtrl.WLOS 'OrderServer
Imports Microsoft.Web.Services3
Imports Microsoft.Web.Services3.Security.Tokens
Imports System.Security.Cryptography.X509Certificates

Partial Public Class InteropUserControl
    Inherits System.Windows.Forms.UserControl

#Region "Parts Order Processing"

    ''' <summary>
    ''' Submits the checked order rows, shows the confirmation, marks the matching part items and
    ''' then resets the tab. In order mode every matched item becomes CONFIRMED_NEW_ORDER. Otherwise
    ''' sStatus decides: NONE marks items CONFIRMED, CONFIRMED_PUT_ON_RO keeps that status, and any
    ''' other value leaves item statuses unchanged.
    ''' </summary>
    Private Sub ConfirmPartsOrder(ByVal sStatus As InteropUserControl.ePartStatus)
        Dim Counter As Integer = 0
        Dim iPartCount As Integer
        Dim sOrderMemo As String
        Dim sOrderSystemID As String
        Dim enOrdertype As CQInformationServerCtrl.WLOS.OrderType
        Dim poaOrderedObjects() As WLOS.PartOrder = Nothing
        Dim orderedQuantity() As WLOS.OrderedQuantity = Nothing
        Dim sOrderConfirmation As String
        Try
            enOrdertype = OrderType.regular
            sOrderMemo = ""
            iPartCount = 0

            ' The purchase-order check runs before anything is sent, so an empty or all-blank PO
            ' number stops here with nothing changed.
            If PORequired And txtPurchaseOrder.Text.Trim.Length = 0 Then
                MessageBox.Show("Purchase Order Required", "ELTEFEN Order", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtPurchaseOrder.Focus()
                Exit Sub
            End If

            'Credential Token
            oOrderS.SetClientCredential(UT1)
            ' The credential set just above and this policy are attached to the proxy before
            ' orderAsync is issued, so the request goes out with both.
            oOrderS.SetPolicy(oPolicy)

            With grdOrder
                ' A row becomes an order line only if its Select cell is True and it has both a
                ' line code and a part number. A checked row with a blank line code is left out
                ' without notice, and iPartCount counts only the accepted rows.
                For Counter = 0 To (.Rows.Count - 1)
                    If (.Rows(Counter).Cells(eGrdPartViewColumns.GrdPartViewColumns_Select).Value = True) Then
                        'Valid line and part number required.
                        If (.Rows(Counter).Cells(eGrdPartViewColumns.GrdPartViewColumns_LineCode).Value <> "") And (.Rows(Counter).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Value <> "") Then
                            ' The array grows by one slot per accepted row and keeps the earlier
                            ' entries; three accepted rows give indexes 0 to 2.
                            ReDim Preserve poaOrderedObjects(iPartCount)
                            poaOrderedObjects(iPartCount) = New WLOS.PartOrder
                            poaOrderedObjects(iPartCount).id = New WLOS.PartId
                            poaOrderedObjects(iPartCount).id.line = .Rows(Counter).Cells(eGrdPartViewColumns.GrdPartViewColumns_LineCode).Value
                            poaOrderedObjects(iPartCount).id.number = .Rows(Counter).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Value
                            poaOrderedObjects(iPartCount).quantity = .Rows(Counter).Cells(eGrdPartViewColumns.GrdPartViewColumns_Qty).Value 'quantity 
                            poaOrderedObjects(iPartCount).message = "" 'no message
                            iPartCount = iPartCount + 1
                        End If
                    End If
                Next
            End With

            sOrderMemo = txtMemo.Text
            enOrdertype = OrderType.regular
            ' The Stock radio button switches the order to the stock type; in every other case it
            ' stays regular.
            If RadButtonStock.Checked = True Then
                enOrdertype = OrderType.stock
            End If
            'in confirm 
            If _StoreId = String.Empty Then
                _StoreId = DefaultStoreID
            Else
                _StoreId = cmbStores.Text

            End If

            ' The field is cleared so that only a reply stored by oOrderS_orderCompleted can pass
            ' the Nothing check below. If no rows were accepted, nothing is sent and that check
            ' ends the method with the "Nothing Returned" message.
            _OrderConfirmation = Nothing
            If iPartCount > 0 Then
                ReDim orderedQuantity(iPartCount - 1)
                ' orderAsync returns at once. The confirmation, ordered quantities and memo come
                ' through oOrderS_orderCompleted, which writes them to _OrderConfirmation,
                ' _OrderedQuantity and _OrderMemo.
                oOrderS.orderAsync(SystemID, enOrdertype, _StoreId, txtPurchaseOrder.Text, sOrderMemo, poaOrderedObjects)
                StartProgress("In Progress. Please wait...")
            End If
            If _OrderConfirmation Is Nothing Then
                MessageBox.Show("Unable submit an Order. Nothing Returned", "Order", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            sOrderConfirmation = ""
            ' A null confirmation number leaves just the label; a number of A17 gives
            ' "Confirmation #:A17".
            sOrderConfirmation = "Confirmation #:" + IIf(_OrderConfirmation.number Is Nothing, "", _OrderConfirmation.number)
            If sOrderConfirmation <> String.Empty Then
                lblOrder.Text = sOrderConfirmation
                ' The message box gets Type and Memo on their own lines, while lblOrder keeps only
                ' the confirmation line.
                sOrderConfirmation = sOrderConfirmation & vbCrLf & "Type: " & _OrderConfirmation.type.ToString
                sOrderConfirmation = sOrderConfirmation & vbCrLf & "Memo: " + IIf(_OrderMemo Is Nothing, "", _OrderMemo)
            Else
                sOrderConfirmation = sOrderConfirmation & vbCrLf & "Type: " & _OrderConfirmation.type.ToString
                sOrderConfirmation = sOrderConfirmation & vbCrLf & "Memo: " + IIf(_OrderMemo Is Nothing, "", _OrderMemo)
            End If
            MessageBox.Show(sOrderConfirmation, "Order", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Statuses are updated from the fields filled by the completed handler, not from the
            ' local arrays built above.
            If _OperationMode = eOperationMode.opMod_Order Then
                UpdatePartsOrderStatus(_OrderConfirmation, _OrderedQuantity, _OrderMemo, ePartStatus.ePartStatus_CONFIRMED_NEW_ORDER)
            Else
                Select Case sStatus
                    Case ePartStatus.ePartStatus_NONE
                        UpdatePartsOrderStatus(_OrderConfirmation, _OrderedQuantity, _OrderMemo, ePartStatus.ePartStatus_CONFIRMED)
                    Case ePartStatus.ePartStatus_CONFIRMED_PUT_ON_RO
                        UpdatePartsOrderStatus(_OrderConfirmation, _OrderedQuantity, _OrderMemo, ePartStatus.ePartStatus_CONFIRMED_PUT_ON_RO)
                End Select
            End If

            ' The memo and store are written onto the set before the event, so the host receives
            ' them. InitOrderTab(True) then drops this control's reference to the set, which is
            ' why the event has to come first.
            Me.oPartItemsSet.OrderCustMemo = txtMemo.Text
            Me.oPartItemsSet.OrderStoreId = _StoreId
            RaiseEvent OrderConfirmation(Me.oPartItemsSet)
            InitOrderTab(True)

            ' In order mode the host is asked to close the catalog; otherwise the view goes back
            ' to the category tab.
            If _OperationMode = eOperationMode.opMod_Order Then
                RaiseEvent CloseAndExitCatalog() 'Dismiss the current tab
            Else
                RaiseEvent ShowHideTab(Me.TabCategory)
            End If

        Catch ex As Exception
            ' Any exception, including one thrown by a host handler of the raised events, is shown
            ' here, and the remaining steps are skipped.
            DisplayErrorMessage(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the index of the first tabMain page whose Name equals TabOrderName, using a
    ''' case-sensitive comparison. When no page matches, the return value is never assigned, so the
    ''' result is 0, the Integer default, which is also the index of the first page.
    ''' </summary>
    Private Function FindTabIndex(ByVal TabOrderName As String) As Integer
        Dim xcount As Integer = 0
        With tabMain
            For xcount = 0 To (tabMain.TabPages.Count - 1)
                If tabMain.TabPages.Item(xcount).Name = TabOrderName Then
                    FindTabIndex = xcount
                    Exit Function
                End If
            Next
        End With
    End Function

    ''' <summary>
    ''' Handles this control's own ShowHideTab event, so raising it selects the page here as well as
    ''' notifying any outside listener. If selecting the page throws, the vehicle tab is selected
    ''' instead.
    ''' </summary>
    Private Sub InteropUserControl_ShowHideTab(ByVal oTab As System.Windows.Forms.TabPage) Handles Me.ShowHideTab
        Try
            If tabMain.SelectedTab IsNot oTab Then
                tabMain.SelectedTab = oTab
            End If
        Catch ex As Exception
            tabMain.SelectedTab = TabVehicle
        End Try
    End Sub

    ''' <summary>
    ''' Adds or removes the vehicle-information page. The grid's columns are ensured only after the
    ''' page has been added. Any exception is swallowed, and the tabs stay as they were at the point
    ''' of failure.
    ''' </summary>
    Public Sub setVehInfoTab(ByVal bShow As Boolean)
        Try
            If tabMain IsNot Nothing Then
                If bShow = True Then
                    tabMain.TabPages.Add(Me.TabVehInfo)
                    InitializeVehInfoGrid()
                Else
                    tabMain.TabPages.Remove(Me.TabVehInfo)
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds grdVehInfo's columns once. setVehInfoTab runs for every diagram item of a response,
    ''' so the rows already shown must stay.
    ''' </summary>
    Private Sub InitializeVehInfoGrid()
        If grdVehInfo.Columns.Count > 0 Then Exit Sub
        AddGridColumns(grdVehInfo, GetType(eGrdVehInfo), New String() {"Description", "Note"}, False)
    End Sub

    Private Sub grdVehInfo_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles grdVehInfo.CellBeginEdit
        ' The Vehicle Information grid is read-only.
        e.Cancel = True
    End Sub

    Private Sub grdVehInfo_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdVehInfo.CellContentClick
        ' A diagram link's cell keeps its InfoLink in the Tag; the diagram opens as part details do.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        ' Cells without a Tag hold plain text, so clicking them does nothing.
        If grdVehInfo.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag Is Nothing Then Exit Sub
        DisplayImage(grdVehInfo.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag.uri, "", "", True)
    End Sub

    Private Sub grdVehInfo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdVehInfo.MouseMove
        ' The hand shows over a diagram link.
        Dim p As DataGridView.HitTestInfo = grdVehInfo.HitTest(e.X, e.Y)
        ' AndAlso keeps hits on headers or empty space, where the index is -1, from indexing into
        ' the rows.
        If p.RowIndex >= 0 AndAlso p.ColumnIndex >= 0 AndAlso grdVehInfo.Rows(p.RowIndex).Cells(p.ColumnIndex).Tag IsNot Nothing Then
            grdVehInfo.Cursor = Cursors.Hand
        Else
            grdVehInfo.Cursor = Cursors.Default
        End If
    End Sub

#End Region

#Region "Order Tab Functions"

#Region "Order Operations"
    ''' <summary>Update the part items with the order confirmation and status.</summary>
    Public Sub UpdatePartsOrderStatus(ByVal C1 As WLOS.Confirmation, ByVal Q1 As WLOS.OrderedQuantity(), _
                                      ByVal sMemo As String, ByVal sStatus As ePartStatus)
        ' For each returned OrderedQuantity, the first part item in oPartItemsSet with the same
        ' line code and part number gets sStatus and the ordered quantity, and that quantity is
        ' added to OrderConfTotal. Confirmation fields are copied only when C1 is given. The PO
        ' number comes from the text box at call time, which is why ConfirmPartsOrder calls this
        ' before InitOrderTab clears it.
        Dim pitem As PartInvItem = New PartInvItem
        Dim iRow As Integer = 0
        Dim dTotalQty As Decimal = 0

        Try
            'Confirmation structure
            If C1 IsNot Nothing Then
                oPartItemsSet.OrderConfirmation = IIf(C1.number Is Nothing, "", C1.number)
                oPartItemsSet.OrderConfType = C1.type.ToString
                oPartItemsSet.OrderConfMemo = sMemo
                oPartItemsSet.OrderConfPO = txtPurchaseOrder.Text
            End If
            'OrderedQuantity Structure
            If Q1 IsNot Nothing Then
                With Q1
                    For i As Integer = 0 To (Q1.Length - 1)
                        For Each pitem In oPartItemsSet.GetPartItemsCol
                            If Q1(i).id.line = pitem.Linecode And Q1(i).id.number = pitem.Partnumber Then
                                pitem.Status = sStatus
                                pitem.OrderedQTY = Q1(i).quantityOrdered
                                ' Val converts both values before they are added, so an empty
                                ' total counts as 0; a total of "3" plus 2 ordered gives 5.
                                ' Entries with no matching item add nothing.
                                oPartItemsSet.OrderConfTotal = Val(oPartItemsSet.OrderConfTotal) + Val(Q1(i).quantityOrdered)
                                ' Stopping at the first match means that when a line and number
                                ' appear twice in the set, only the first copy is updated.
                                Exit For
                            End If
                        Next
                    Next
                End With
            End If

        Catch ex As Exception
            DisplayErrorMessage("Unable to update Parts Order Status.[" & ex.Message.ToString & "]")
        End Try
    End Sub

    ''' <summary>Update the order grid with the price and availability of the parts.</summary>
    Public Sub UpdatePartsPriceAndAvailability(ByVal P1 As WLOS.Part())
        ' Writes each returned Part's prices, image link, stock quantities, notes and per-car
        ' quantity into every grdOrder row with the same line code and part number. The row loop
        ' continues after a match, so duplicated rows all receive the same values. A part with no
        ' information structure changes nothing, and a missing sub-structure leaves its cells as
        ' they were.
        Dim pitem As PartInvItem = New PartInvItem
        Dim iRow As Integer = 0
        Dim dTotalQty As Decimal = 0
        Dim sPartnotes As String = ""
        Dim decDCQty As Decimal
        Dim decSNQty As Decimal
        Dim decSSQty As Decimal
        Dim iCounter As Integer
        Dim iNoteCounter As Integer
        Try


            If P1 IsNot Nothing Then
                With P1
                    For i As Integer = 0 To (P1.Length - 1)
                        With grdOrder
                            For j As Integer = 0 To (.Rows.Count - 1)
                                iRow = j
                                'Loop through all of the rows and find the one to update
                                If (.Rows(iRow).Cells(eGrdPartViewColumns.GrdPartViewColumns_LineCode).Value = P1(i).id.line And .Rows(iRow).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Value = P1(i).id.number) Then 'We are in the right row
                                    If P1(i).information IsNot Nothing Then 'Return a information structure
                                        'BuyPrice(s)
                                        If P1(i).information.buyPrice Is Nothing Then
                                            'No price received
                                        Else
                                            ' The Tag keeps a second copy of the buy-price text on
                                            ' the cell, so code that reads the Tag gets the same
                                            ' amount as the Value.
                                            .Rows(iRow).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQCost).Value = P1(i).information.buyPrice.amount.ToString
                                            .Rows(iRow).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQCost).Tag = P1(i).information.buyPrice.amount.ToString
                                        End If

                                        'Core Price(s)
                                        If P1(i).information.corePrice Is Nothing Then
                                            'No Price returned
                                        Else
                                            .Rows(iRow).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQCore).Value = P1(i).information.corePrice.amount.ToString
                                        End If

                                        ' Without an image, the part number is drawn in plain
                                        ' 9-point Arial and made read-only. With one, the image
                                        ' object is kept in the cell's Tag and the number is drawn
                                        ' as a blue underlined link.
                                        If P1(i).information.image Is Nothing Then 'No image available therefore disable the part number for the part.
                                            .Rows(iRow).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Style.Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
                                            .Rows(iRow).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).ReadOnly = True
                                        Else
                                            .Rows(iRow).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Tag = P1(i).information.image
                                            .Rows(iRow).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Style.ForeColor = Color.Blue
                                            .Rows(iRow).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Style.Font = New System.Drawing.Font("Arial", 10, FontStyle.Underline)
                                        End If

                                        If P1(i).information.listPrice Is Nothing Then
                                            'No List Price (s) returned
                                        Else
                                            .Rows(iRow).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQList).Value = P1(i).information.listPrice.amount.ToString
                                        End If

                                        If P1(i).information.location Is Nothing Then
                                            'No location information provided.
                                        Else
                                            'This takes all of the numbers for DC, SN, SS.
                                            'The quantities from multiple stores are combined for the same location type.
                                            decDCQty = 0 : decSNQty = 0 : decSSQty = 0
                                            iCounter = 0
                                            ' Quantities are summed per location type, a missing
                                            ' quantity counts as 0, and other types are ignored.
                                            ' For example, ss locations with 3 and 2 plus one dc
                                            ' with 10 give store 5, network 0 and DC 10.
                                            For iCounter = 0 To (P1(i).information.location.Length - 1)
                                                If P1(i).information.location(iCounter).type = LocationType.dc Then                 'DC Location
                                                    decDCQty = decDCQty + IIf(P1(i).information.location(iCounter).quantity Is Nothing, 0, CDec(P1(i).information.location(iCounter).quantity))
                                                ElseIf P1(i).information.location(iCounter).type = LocationType.sn Then             'SN Location ("Hub")
                                                    decSNQty = decSNQty + IIf(P1(i).information.location(iCounter).quantity Is Nothing, 0, CDec(P1(i).information.location(iCounter).quantity))
                                                ElseIf P1(i).information.location(iCounter).type = LocationType.ss Then             'SS Location ("LocalStore")
                                                    decSSQty = decSSQty + IIf(P1(i).information.location(iCounter).quantity Is Nothing, 0, CDec(P1(i).information.location(iCounter).quantity))
                                                End If
                                            Next
                                            .Rows(iRow).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQStoreQty).Value = decSSQty.ToString 'ss
                                            .Rows(iRow).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQNetworkQty).Value = decSNQty.ToString 'sn
                                            .Rows(iRow).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQDCQty).Value = decDCQty.ToString 'dc
                                        End If

                                        If P1(i).information.note Is Nothing Then
                                            'No note Provided.
                                        Else
                                            ' Each note body is followed by a line break, so notes
                                            ' "A" and "B" give "A", break, "B", break.
                                            sPartnotes = ""
                                            For iNoteCounter = 0 To (P1(i).information.note.Length - 1)
                                                'sPartnotes = body + CR 
                                                sPartnotes = sPartnotes & P1(i).information.note(iNoteCounter).body & vbCrLf
                                            Next

                                            If sPartnotes <> String.Empty Then
                                                ' The description is rebuilt from the PartInvItem in
                                                ' the row's Tag rather than from the cell, so
                                                ' repeated replies replace the notes instead of
                                                ' stacking them onto earlier ones.
                                                .Rows(iRow).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartDesc).Value = TryCast(.Rows(iRow).Tag, PartInvItem).PartDescription & vbCrLf & sPartnotes
                                            End If
                                        End If
                                        'PerCar QTY
                                        .Rows(iRow).Cells(eGrdPartViewColumns.GrdPartViewColumns_CarQty).Value = IIf(P1(i).information.perCarQuantity Is Nothing, 0, P1(i).information.perCarQuantity)
                                    End If
                                End If
                            Next
                        End With
                    Next
                End With
            End If

        Catch ex As Exception
            DisplayErrorMessage("Unable to update Parts Price And Availability Status.[" & ex.Message.ToString & "]")
        End Try
    End Sub


    ''' <summary>
    ''' For every checked grdOrder row, each part item in oPartItemsSet with the same line code and
    ''' part number gets sStatus and the row's Qty value. The inner loop does not stop at a match,
    ''' so duplicates in the set are all updated. cmdPlaceOnRO_Click relies on this before it raises
    ''' PlacePartsOnRO.
    ''' </summary>
    Public Sub UpdatePartsStatus(ByVal sStatus As ePartStatus)
        Dim pitem As PartInvItem = New PartInvItem
        Dim iRow As Integer = 0
        Dim dTotalQty As Decimal = 0

        Try
            'OrderedQuantity Structure
            With grdOrder
                For i As Integer = 0 To (.Rows.Count - 1)
                    If .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_Select).Value = True Then 'This means the row is selected
                        For Each pitem In oPartItemsSet.GetPartItemsCol
                            If .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_LineCode).Value = pitem.Linecode And .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Value = pitem.Partnumber Then
                                pitem.Status = sStatus
                                pitem.QTY = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_Qty).Value
                            End If
                        Next
                    End If
                Next
            End With
        Catch ex As Exception
            DisplayErrorMessage("Unable to add parts to RO.[" & ex.Message.ToString & "]")
        End Try
    End Sub

    ''' <summary>Function to find if part item number is already in the order.</summary>
    Public Function FindIfPartItemInOrder(ByVal sLinecode As String, ByVal sPartnumber As String) As Integer
        ' Returns the index of the last grdOrder row that matches both part number and line code,
        ' because the loop keeps going after a match. With matches at rows 1 and 4 the result is
        ' 4. It returns -1 when nothing matches or reading the grid throws.
        Dim pitem As WLPART.PartItem = New WLPART.PartItem
        Dim iRow As Integer = 0
        Dim dTotalQty As Decimal = 0

        Try
            FindIfPartItemInOrder = -1
            'Loop through all of the rows of the order grid and look for the part item
            With grdOrder
                For i As Integer = 0 To (.Rows.Count - 1)
                    If (.Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Value = sPartnumber And .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_LineCode).Value = sLinecode) Then
                        'Found the partitem
                        FindIfPartItemInOrder = i
                    End If
                Next
            End With
            Return FindIfPartItemInOrder
        Catch ex As Exception
            FindIfPartItemInOrder = -1
        End Try
    End Function
#End Region 'Order related functions

    ''' <summary>
    ''' Clears the memo, PO number, total and order label, rebuilds the grid and recalculates the
    ''' totals. With the default True, oPartItemsSet becomes Nothing, so a caller that still needs
    ''' the set must use it first, as ConfirmPartsOrder does with its event. Exceptions are
    ''' swallowed, leaving any later steps undone.
    ''' </summary>
    Private Sub InitOrderTab(Optional ByVal bResetPartItemSet As Boolean = True)
        'Flag determines whether the PartsSet is reset (default is true) or not
        Try
            If bResetPartItemSet = True Then
                'CLEAR Part View Grid
                oPartItemsSet = Nothing
            End If
            txtMemo.Text = ""
            txtPurchaseOrder.Text = ""
            txtOrderTotal.Text = "0.00"
            lblOrder.Text = "Order: "
            InitializeOrderGrid()
            UpdateTotals()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds grdOrder in the parts layout, which also empties it for a new order.
    ''' </summary>
    Private Sub InitializeOrderGrid()
        AddPartsGridColumns(grdOrder)
    End Sub

    ''' <summary>
    ''' Dismissing uses InitOrderTab's default reset, which drops the set, and then leaves the tab
    ''' the same way a confirmed order does.
    ''' </summary>
    Private Sub cmdDismissOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDismissOrder.Click
        If MsgBox("Dismiss current parts order?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Desmiss Order") = MsgBoxResult.Yes Then
            InitOrderTab()
            If _OperationMode = eOperationMode.opMod_Order Then
                RaiseEvent CloseAndExitCatalog() 'Dismiss the current tab
            Else
                RaiseEvent ShowHideTab(Me.TabCategory)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the menu only for a right-click on a real cell of a non-empty grid. ctnMenu is
    ''' attached to that cell, its items are reset by DisableContextMenuItems, and then only the
    ''' part-details and price/availability items are turned back on.
    ''' </summary>
    Private Sub grdOrder_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdOrder.CellMouseUp
        If e.Button = Windows.Forms.MouseButtons.Right And grdOrder.Rows.Count > 0 And e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            grdOrder.Rows(e.RowIndex).Cells(e.ColumnIndex).ContextMenuStrip = ctnMenu

            'disable menu items here
            DisableContextMenuItems()

            'turn on image related feature
            MenuPartDetailsToolStripMenuItem.Visible = True
            MenuPartDetailsToolStripMenuItem.Enabled = True
            MenuItemPriceAndAvailability.Visible = True
            MenuItemPriceAndAvailability.Enabled = True

            Dim dgv As DataGridView = CType(sender, DataGridView)
            ' MousePosition is in screen coordinates, so it is converted to grid client
            ' coordinates, which is what Show expects when it is given grdOrder.
            Dim mouseLocation As Point = dgv.PointToClient(New Point(MousePosition.X, MousePosition.Y))
            grdOrder.Rows(e.RowIndex).Cells(e.ColumnIndex).ContextMenuStrip.Show(grdOrder, mouseLocation.X, mouseLocation.Y)
        End If
    End Sub

    ''' <summary>
    ''' Every committed cell value change, such as a quantity edit, recalculates the totals.
    ''' </summary>
    Private Sub grdOrder_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdOrder.CellValueChanged
        UpdateTotals()
    End Sub

    Private Sub InteropUserControl_OrderConfirmation(ByVal oPartsSet As PartsItemsSet) Handles Me.OrderConfirmation
    End Sub

    ''' <summary>
    ''' Answering No leaves statuses unchanged. Otherwise the checked rows' items are marked
    ''' PUT_ON_RO, and PlacePartsOnRO is raised only when the set's item collection exists and is
    ''' not empty.
    ''' </summary>
    Private Sub cmdPlaceOnRO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlaceOrderItemsOnRO.Click
        If MessageBox.Show("Place checked Items On RO?", "Purchase Order", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            UpdatePartsStatus(ePartStatus.ePartStatus_PUT_ON_RO)
        End If
        If oPartItemsSet.GetPartItemsCol IsNot Nothing Then
            If oPartItemsSet.GetPartItemsCol.Count > 0 Then
                RaiseEvent PlacePartsOnRO(Me.oPartItemsSet) 'This will raise an event in the parent window to add the parts to RO
            End If
        End If
    End Sub

    ''' <summary>
    ''' The store named in the prompt is the text of cmbStores, while ConfirmPartsOrder picks the
    ''' store it submits to by its own _StoreId rule.
    ''' </summary>
    Private Sub cmdConfirmAndPlaceOnRo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfirmAndPlaceOnRo.Click
        'Confirm Parts And Then Put On RO
        If MessageBox.Show("Confirm Purchase Order To Store: " & cmbStores.Text & " ?", "Purchase Order", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Call ConfirmPartsOrder(ePartStatus.ePartStatus_CONFIRMED_PUT_ON_RO)
    End Sub

    ''' <summary>Enable Order and Place on RO items buttons.</summary>
    Public Sub enableOrderButtons()
        ' txtOrderTotal goes through FormatCurrency and is converted to Decimal, so "12.50" gives
        ' 12.5 and enables Confirm and Dismiss. In order operation mode, or the order main-menu
        ' mode, both RO buttons are switched off; otherwise they also need bEnableROExport. If the
        ' text cannot be converted, the exception is swallowed and every button keeps its previous
        ' state.
        Dim dOrderTotal As Decimal = 0
        'Disable buttons if the dOrdertotal = 0
        Try
            dOrderTotal = FormatCurrency(txtOrderTotal.Text)
            cmdConfirm.Enabled = dOrderTotal > 0
            If (_OperationMode = eOperationMode.opMod_Order) Or (MainMenuMode = eMainMenuMode.eMainMenuMode_ORDER) Then
                cmdConfirmAndPlaceOnRo.Enabled = False
                cmdPlaceOrderItemsOnRO.Enabled = False
            Else
                cmdConfirmAndPlaceOnRo.Enabled = (dOrderTotal > 0) And (bEnableROExport)
                cmdPlaceOrderItemsOnRO.Enabled = (dOrderTotal > 0) And (bEnableROExport)
            End If

            cmdDismissOrder.Enabled = dOrderTotal > 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Stops the progress display. On error it passes the exception to GetExceptionError and leaves
    ''' _oPartOrder as it was; on success it stores the reply there.
    ''' </summary>
    Private Sub oOrderS_getPriceAvailabilityCompleted(ByVal sender As Object, ByVal e As WLOS.getPriceAvailabilityCompletedEventArgs) Handles oOrderS.getPriceAvailabilityCompleted
        CloseProgress()

        If e.Error IsNot Nothing Then
            GetExceptionError(e.Error)
            Exit Sub
        End If
        _oPartOrder = e.Result

    End Sub

    ''' <summary>
    ''' Runs when the orderAsync call finishes. It stops the progress display and, on success,
    ''' stores the confirmation, ordered quantities and memo that ConfirmPartsOrder reads. On error
    ''' the fields keep their previous values, so after ConfirmPartsOrder's reset _OrderConfirmation
    ''' stays Nothing.
    ''' </summary>
    Private Sub oOrderS_orderCompleted(ByVal sender As System.Object, ByVal e As WLOS.orderCompletedEventArgs) Handles oOrderS.orderCompleted
        CloseProgress()
        If e.Error IsNot Nothing Then
            GetExceptionError(e.Error)
            Exit Sub
        End If
        'Result is the order confirmation
        _OrderConfirmation = e.Result
        _OrderedQuantity = e.orderedQuantity
        _OrderMemo = e.memo

    End Sub

    ''' <summary>Take the parts from the grid view or the tree view and place them on the RO.</summary>
    Private Sub cmdPlaceCatalogPartOnRO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Any display view other than the grid and tree views places nothing.
        Select Case _PartsDisplayView
            Case ePartsDisplayView.ePartsDisplayView_GridView
                PlacePartsFromGridToRO()
            Case ePartsDisplayView.ePartsDisplayView_TreeView
                PlacePartsFromTreeViewToRO()
        End Select
    End Sub

    ''' <summary>
    ''' The settings panel's Apply: its choices go to My.Settings and are saved, and the parts grid is
    ''' rebuilt with them. The layout shown is kept first when its widths or positions are to be kept.
    ''' </summary>
    Private Sub cmdApplySettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApplySettings.Click
        ' Each choice is written to My.Settings before ChangeAndPersistSettings runs, so the newly
        ' chosen values are the ones persisted. The shown widths and positions are captured before
        ' InitializePartsGrid rebuilds the columns.
        My.Settings.DISPLAYAICOLS = chkShowAICols.Checked
        My.Settings.DISPLAYCQPRICING = chkShowCQPricing.Checked
        My.Settings.PRESERVECOLWIDTH = chkPreserveColWidth.Checked
        My.Settings.PRESERVECOLPOS = chkPreserveColPos.Checked
        My.Settings.USEPARTDESCRIPTION = chkUsePartsDesc.Checked
        SetPartsCustomExport()
        If My.Settings.PRESERVECOLWIDTH Then SetPartsViewColumnWidth()
        If My.Settings.PRESERVECOLPOS Then SetPartsViewColumnDisplayIndex()
        ChangeAndPersistSettings()
        InitializePartsGrid()
    End Sub

    ''' <summary>
    ''' Keeps chkCustomExportList's checks in CUSTOMEXPORT as "True"/"False", one per item in list
    ''' order, the positions GetCustomExportInfo reads. Saving to disk is left to the caller.
    ''' </summary>
    Friend Sub SetPartsCustomExport()
        ' Boolean ToString gives "True" or "False"; a four-item list with only the second item
        ' checked is stored as False, True, False, False.
        Dim oExport As New System.Collections.Specialized.StringCollection
        For i As Integer = 0 To chkCustomExportList.Items.Count - 1
            oExport.Add(chkCustomExportList.GetItemChecked(i).ToString)
        Next
        My.Settings.CUSTOMEXPORT = oExport
    End Sub

    ''' <summary>
    ''' Checks chkCustomExportList's items from CUSTOMEXPORT. Entries beyond the list are ignored.
    ''' </summary>
    Friend Sub GetPartsCustomExport()
        ' Each stored string is compared with True, which Visual Basic converts, so "True" checks
        ' an item and "False" unchecks it. When CUSTOMEXPORT has fewer entries than the list, the
        ' remaining items keep their current checks.
        For i As Integer = 0 To Math.Min(My.Settings.CUSTOMEXPORT.Count, chkCustomExportList.Items.Count) - 1
            chkCustomExportList.SetItemChecked(i, My.Settings.CUSTOMEXPORT(i) = True)
        Next
    End Sub

    ''' <summary>
    ''' Builds a part's custom export text from the CUSTOMEXPORT positions whose value is "True".
    ''' Each position's index is matched against eCustomExportInfoSettings, so the list order must
    ''' follow that enum's values. Chosen fields are added in index order, each after a space, and
    ''' the result is trimmed; with description "Rotor" and position "Front" chosen, the result is
    ''' "Rotor Front". The text is also left in oPartItem.CustomExportInfo, and an exception makes
    ''' the function return an empty string.
    ''' </summary>
    Private Function GetCustomExportInfo(ByVal oPartItem As PartInvItem) As String
        Dim sInfoBuffer As String = ""
        Dim Counter As Integer
        Try
            oPartItem.CustomExportInfo = ""
            If My.Settings.CUSTOMEXPORT.Count > 0 Then
                For Counter = 0 To (My.Settings.CUSTOMEXPORT.Count - 1)
                    If My.Settings.CUSTOMEXPORT(Counter) = True Then
                        Select Case Counter
                            Case eCustomExportInfoSettings.eCustomExportInfoSettings_ItemTypeDesc
                                oPartItem.CustomExportInfo = oPartItem.CustomExportInfo & " " & oPartItem.ItemDescription
                            Case eCustomExportInfoSettings.eCustomExportInfoSettings_ItemTypePosition
                                oPartItem.CustomExportInfo = oPartItem.CustomExportInfo & " " & oPartItem.ItemPosition
                            Case eCustomExportInfoSettings.eCustomExportInfoSettings_Manufacturer
                                'New field item Mfg
                                oPartItem.CustomExportInfo = oPartItem.CustomExportInfo & " " & oPartItem.Manufacturer
                            Case eCustomExportInfoSettings.eCustomExportInfoSettings_Notes
                                'New field - Note
                                oPartItem.CustomExportInfo = oPartItem.CustomExportInfo & " " & oPartItem.Note
                            Case Else
                                'Do nothing
                        End Select
                    End If
                Next
            End If
            GetCustomExportInfo = Trim(oPartItem.CustomExportInfo)
        Catch ex As Exception
            GetCustomExportInfo = ""
        End Try

    End Function

#End Region 'Order Tab Functions
End Class
