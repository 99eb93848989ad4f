' Fills the control's labour grid, vehicle-info grid and parts tree from WLPART service results.
' AddPartToTree hangs read-only detail nodes under a part's node: summed stock by location, prices
' merged with local data through the GetInventoryItem event, alternate parts and notes. It then
' stores the resulting PartInvItem in the node's Tag. Every informational node goes through
' RemoveNodeCheckbox, so only part and alternate-part nodes stay checkable. AddLaborToGrid adds
' one grdLab row per labour operation, and AddDiagramToGrid adds one grdVehInfo row per diagram,
' using GetIdFromUrl for the link text. Each builder catches its own exceptions and reports them
' through DisplayErrorMessage.
Imports CQInformationServerCtrl.WLPART
Imports CQPartLookup.PartLookupWSClass
Imports CQPartLookup
Imports VB = Microsoft.VisualBasic
Imports System.Web.Services.Protocols
Partial Public Class InteropUserControl
    Inherits System.Windows.Forms.UserControl
#Region "User Control"

    ''' <summary>
    ''' Adds exactly one grdLab row per call. ItemType only changes the row colour, and
    ''' ParentLaborItemDesc is kept in the row Tag. Values are stored both as cell Value and as Tag,
    ''' so later code can read the service data even after a cell is edited.
    ''' </summary>
    Private Sub AddLaborToGrid(ByVal ParentLaborItemDesc As String, ByVal MainOp As WLPART.Operation, ByVal LabOp As WLPART.Operation, Optional ByVal ItemType As eItemType = eItemType.eItemType_REGULAR)
        Dim GrdRow As Integer = 0
        Dim GrdColumn As Integer = 0
        Dim sLabDesc As String = ""
        Dim StripNotes As String = ""
        Dim i As Integer = 0

        Try
            ' With no labour operation, a placeholder row is still added. Its Select cell is
            ' read-only so the placeholder cannot be chosen.
            If LabOp Is Nothing Then
                GrdRow = grdLab.Rows.Add
                grdLab.Rows(GrdRow).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_LabOp).Value = "No Labour Found"
                grdLab.Rows(GrdRow).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_Select).ReadOnly = True
                Exit Sub
            Else
                GrdRow = grdLab.Rows.Add
            End If


            'Set background color for additional and combination
            Select Case ItemType
                Case eItemType.eItemType_ADDITIONAL
                    grdLab.Rows(GrdRow).DefaultCellStyle.BackColor = Color.FromArgb(225, 238, 228)
                Case eItemType.eItemType_COMBINATION
                    grdLab.Rows(GrdRow).DefaultCellStyle.BackColor = Color.FromArgb(250, 247, 182)
            End Select

            'Labor Description
            sLabDesc = IIf(VB.Trim$(LabOp.description) = "", "All Applicable Models", LabOp.description)
            ' The type is appended unless it is blank or "TBD". For example, description "Brake
            ' pads" with type "Front" gives "Brake pads - Front". A blank description gives "All
            ' Applicable Models - Front".
            If VB.Trim$(LabOp.type) <> "" And LabOp.type <> "TBD" Then
                sLabDesc = sLabDesc & " - " & LabOp.type
            End If

            'Labour Note
            If Not LabOp.note Is Nothing Then
                ' Each non-empty note body is appended on its own CRLF-separated line after the
                ' description and type.
                For i = 0 To LabOp.note.Length - 1
                    If LabOp.note(i).body.ToString <> String.Empty Then
                        If VB.Trim$(sLabDesc) = String.Empty Then
                            sLabDesc = LabOp.note(i).body.ToString
                        Else
                            sLabDesc = sLabDesc & vbCrLf & LabOp.note(i).body.ToString
                        End If
                    End If
                Next
                grdLab.Rows(GrdRow).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_LabOp).Value = sLabDesc
            Else
                grdLab.Rows(GrdRow).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_LabOp).Value = sLabDesc
            End If


            ' Wrapping is set on the whole column on every call so that the multi-line text built
            ' above shows in full.
            grdLab.Columns(eGrdLaborViewColumns.eGrdLaborViewColumns_LabOp).DefaultCellStyle.WrapMode = DataGridViewTriState.True

            grdLab.Rows(GrdRow).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_LabOp).Tag = sLabDesc 'This is so Labour is carried into PV

            'Skill
            grdLab.Rows(GrdRow).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_Skill).Value = LabOp.skill
            ' The Tag keeps the service's skill value even if the user later changes the cell's
            ' Value.
            grdLab.Rows(GrdRow).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_Skill).Tag = LabOp.skill

            'Labor Amount
            grdLab.Rows(GrdRow).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_EstTime).Value = LabOp.labor
            ' Estimated time is likewise kept in the Tag as the unedited service value.
            grdLab.Rows(GrdRow).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_EstTime).Tag = LabOp.labor

            'Labor Quantity
            grdLab.Rows(GrdRow).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_Qty).Value = "1"

            'Mark-up
            grdLab.Rows(GrdRow).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_SalesClass).Value = ""

            ' The row Tag ties this labour line back to the item description it was looked up for.
            grdLab.Rows(GrdRow).Tag = ParentLaborItemDesc

        Catch ex As Exception
            ' Failures are shown, not thrown. A row added before the failure stays in the grid,
            ' partly filled.
            DisplayErrorMessage(ex.Message.ToString)
            ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Gives a node the regular font and the no-checkbox state. Every informational child node in
    ''' the tree passes through here.
    ''' </summary>
    Public Sub RemoveNodeCheckbox(ByVal oNode As TreeNode)
        oNode.NodeFont = oFontReg
        SetCheckBoxState(oNode, eNodeState.eNoCheckBox)
    End Sub

    ''' <summary>
    ''' WinForms under Mono draws a box on every node of a tree with CheckBoxes and has no per-node
    ''' switch, so the state is kept in the node's StateImageIndex instead. A node in eNoCheckBox is
    ''' unchecked here, and tvwPartsViewDet_BeforeCheck refuses any later check on it.
    ''' </summary>
    Private Sub SetCheckBoxState(ByVal oNode As TreeNode, ByVal state As eNodeState)
        If state = eNodeState.eNoCheckBox Then oNode.Checked = False
        ' The enum value is used directly as the state image index, so each eNodeState value must
        ' match an image position in the tree's state image list.
        oNode.StateImageIndex = state
    End Sub

    ''' <summary>
    ''' Builds the child nodes of PassNode for one part. If PassNode.Tag already holds a
    ''' PartInvItem, that object is reused and updated; otherwise a new one is created. The finished
    ''' item is written back to the Tag at the end.
    ''' </summary>
    Private Sub AddPartToTree(ByVal PassId As WLPART.PartId, ByVal PassDesc As String, ByVal PassMan As String, ByVal PassInfo As WLPART.Information, ByVal PassNode As TreeNode, Optional ByVal ItemPosition As String = "", Optional ByVal ItemDescription As String = "")
        Dim oPartInvItem As PartInvItem = Nothing
        Dim oAlternatePartItem As TreeNode
        Dim oNodeText As String = ""
        Dim sNoQty As String = "Store Qty:0.00  DC Qty: 0.00"
        Dim sNoInfo As String = ""
        Dim oSuperVisedNode As TreeNode = Nothing
        Dim oAlternateSuperVisedNode As TreeNode = Nothing
        Dim i As Integer
        Dim DCqty As Decimal
        Dim Netqty As Decimal
        Dim STqty As Decimal
        Dim oParentNode As TreeNode
        Dim oQOHNode As TreeNode
        Dim oAltpartitem As PartInvItem = Nothing
        Dim sComment As String
        Try
            'Check for blank information
            If PassDesc Is Nothing Or PassDesc = String.Empty Then PassDesc = ItemDescription & " " & ItemPosition
            ' VB gives AndAlso higher precedence than Or. The sub therefore exits when an id is
            ' present with a blank number, or when the description is empty.
            If PassId IsNot Nothing AndAlso PassId.number = String.Empty Or PassDesc = String.Empty Then Exit Sub

            'Retrieve back the original object
            If Not PassNode.Tag Is Nothing Then oPartInvItem = CType(PassNode.Tag, PartInvItem) Else oPartInvItem = New PartInvItem
            ' The quantity is reset to 1 on every call, even for a reused Tag item.
            oPartInvItem.QTY = 1
            ''Adds Only Dealer Quantity Available
            If PassInfo Is Nothing OrElse PassInfo.location Is Nothing Then
                ' Without location data only a zero-stock line is added. Store and DC quantities
                ' on the item are left untouched.
                RemoveNodeCheckbox(PassNode.Nodes.Add(sNoQty))
            Else
                DCqty = 0
                Netqty = 0
                STqty = 0
                ''Lets Add All for The Part...Decimal value 
                For i = 0 To PassInfo.location.Length - 1
                    Select Case PassInfo.location(i).type
                        Case LocationType.dc
                            DCqty = DCqty + IIf(PassInfo.location(i).quantity Is Nothing, 0, CDec(PassInfo.location(i).quantity))
                        Case LocationType.sn
                            Netqty = Netqty + IIf(PassInfo.location(i).quantity Is Nothing, 0, CDec(PassInfo.location(i).quantity))
                        Case LocationType.ss
                            STqty = STqty + IIf(PassInfo.location(i).quantity Is Nothing, 0, CDec(PassInfo.location(i).quantity))
                    End Select
                Next
                oPartInvItem.StoreQty = STqty.ToString
                oPartInvItem.DCQty = DCqty.ToString
                oPartInvItem.ItemDescription = ItemDescription
                oPartInvItem.ItemPosition = ItemPosition
                oPartInvItem.Manufacturer = PassMan
                sNoQty = "Store Qty:" & STqty.ToString & "  DC Qty:" & DCqty.ToString & "  Network Qty:" & Netqty.ToString
                RemoveNodeCheckbox(PassNode.Nodes.Add(sNoQty))

                ' Any stock at any location makes the stock line bold blue. Count - 1 addresses
                ' the node just added.
                If STqty > 0 Or DCqty > 0 Or Netqty > 0 Then
                    PassNode.Nodes.Item(PassNode.Nodes.Count - 1).NodeFont = oFontHdr
                    PassNode.Nodes.Item(PassNode.Nodes.Count - 1).ForeColor = Color.Blue
                End If
            End If

            'If we get partsearch with less information
            If PassId Is Nothing Then
            Else
                'Adds Parts Id Information
                If oPartInvItem Is Nothing Then oPartInvItem = New PartInvItem
                ' MyQOH starts at 0 here. Only the GetInventoryItem handler further down can set
                ' it, and only when PassInfo exists.
                oPartInvItem.MyQOH = 0

                oPartInvItem.Partnumber = PassId.number
                oPartInvItem.Linecode = PassId.line
                oPartInvItem.PartDescription = PassDesc
            End If

            'Adds Ordering Details
            ''Adds price and margin and core value information
            If PassInfo Is Nothing Then
                ' Without service information no event is raised. Price, margin and core come from
                ' whatever the PartInvItem already holds, and cost shows as 0.00.
                oNodeText = "Cost: 0.00 Price: " & oPartInvItem.CustPrice & " MRG: " & oPartInvItem.Margins & "% Core: " & oPartInvItem.Core
                RemoveNodeCheckbox(PassNode.Nodes.Add(oNodeText))
            Else
                If PassInfo.listPrice Is Nothing Then
                    oPartInvItem.CQListPrice = 0
                Else
                    oPartInvItem.CQListPrice = PassInfo.listPrice.amount.ToString
                End If
                If PassInfo.corePrice Is Nothing Then
                    oPartInvItem.Core = "0.00"
                Else
                    oPartInvItem.Core = PassInfo.corePrice.amount.ToString
                End If
                If PassInfo.buyPrice Is Nothing Then
                    oPartInvItem.Cost = 0
                Else
                    oPartInvItem.Cost = PassInfo.buyPrice.amount.ToString
                End If
                ' Handlers receive the item with part number, line code, list, core and cost
                ' already set. The node text is built afterwards, so it shows the price, margin
                ' and QOH the handler filled in.
                RaiseEvent GetInventoryItem(oPartInvItem)
                ' The Cost shown here comes straight from the service's buy price. The "Last Cost"
                ' line below reads the item's Cost after the handler ran, so the two can differ.
                oNodeText = "Cost: " & If(PassInfo.buyPrice Is Nothing, "0.00", PassInfo.buyPrice.amount.ToString) & " Price: " & oPartInvItem.CustPrice & " MRG: " & oPartInvItem.Margins & "% Core: " & oPartInvItem.Core
                RemoveNodeCheckbox(PassNode.Nodes.Add(oNodeText))
                RemoveNodeCheckbox(PassNode.Nodes.Add("Your QOH: " & oPartInvItem.MyQOH & " Last Cost: " & oPartInvItem.Cost))
                ' Val turns the QOH text into a number; a positive local quantity turns the line
                ' bold green.
                If Val(oPartInvItem.MyQOH) > 0 Then
                    PassNode.Nodes.Item(PassNode.Nodes.Count - 1).NodeFont = oFontHdr
                    PassNode.Nodes.Item(PassNode.Nodes.Count - 1).ForeColor = Color.Green
                End If

                'Adds Manufacturer 
                If Not PassMan = String.Empty Then
                    RemoveNodeCheckbox(PassNode.Nodes.Add("Manufacturer: " & PassMan))
                End If

                'Stores Item Information for comparison
                If PassInfo.image Is Nothing Then
                    'Nothing to do
                Else
                    ' The service image is kept on the item for later comparison; without one, any
                    ' earlier ImageInfo stays.
                    oPartInvItem.ImageInfo = PassInfo.image
                End If

                'Extends Node
                RemoveNodeCheckbox(PassNode.Nodes.Add("Type and Position: " & Trim(ItemDescription & " " & ItemPosition)))
                ' The sidebar setting decides whether the part node opens expanded after its
                ' children are added.
                If UseSideBarResultTreeView = eCQSB_TVW_RESULTS.eCQSB_TVW_RESULTS_EXP Then
                    PassNode.Expand()
                Else
                    PassNode.Collapse()
                End If

                'Detail
                oParentNode = PassNode.Nodes.Add("Details")
                RemoveNodeCheckbox(oParentNode)

                '''''''Line Code
                RemoveNodeCheckbox(oParentNode.Nodes.Add("Line Code:" & oPartInvItem.Linecode))

                ''''''Part Number
                RemoveNodeCheckbox(oParentNode.Nodes.Add("Part #: " & oPartInvItem.Partnumber))

                ''''''List Price
                RemoveNodeCheckbox(oParentNode.Nodes.Add("ELTEFEN List: " & oPartInvItem.CQListPrice))

                'Reset Aternaternate parts
                oAltpartitem = Nothing
                oQOHNode = Nothing
                oAlternatePartItem = Nothing

                ' AlternativePartsSet is only read here, not filled. A red "Same As" header is
                ' added only when it has entries.
                If oPartInvItem.AlternativePartsSet.GetPartItemsCol.count > 0 Then
                    oSuperVisedNode = oParentNode.Nodes.Add("Same As ")
                    oSuperVisedNode.ForeColor = Color.Red
                    RemoveNodeCheckbox(oSuperVisedNode)

                    'Create Suppresed Nodes to display alternative items
                    For Each oAltpartitem In oPartInvItem.AlternativePartsSet.GetPartItemsCol
                        ' Alternates missing a part number or description are skipped entirely.
                        If Not oAltpartitem.Partnumber = String.Empty And Not oAltpartitem.PartDescription = String.Empty Then

                            ''Adds the description in there
                            oAlternatePartItem = oSuperVisedNode.Nodes.Add(oAltpartitem.PartDescription & " " & oAltpartitem.Linecode & " " & oAltpartitem.Partnumber)
                            ' Alternate nodes keep their PartInvItem in the Tag and are not passed
                            ' to RemoveNodeCheckbox, so they stay checkable like the part node.
                            oAlternatePartItem.Tag = oAltpartitem
                            oQOHNode = oAlternatePartItem.Nodes.Add("QOH: " & oAltpartitem.MyQOH)
                            If oAltpartitem.MyQOH > 0 Then
                                oQOHNode.ForeColor = Color.Green
                                ' Any alternate with local stock also turns the parent part node
                                ' green.
                                PassNode.ForeColor = Color.Green
                            End If
                            RemoveNodeCheckbox(oQOHNode)

                            ''Add list and price change
                            RemoveNodeCheckbox(oAlternatePartItem.Nodes.Add("Cost: " & oAltpartitem.Cost))
                            RemoveNodeCheckbox(oAlternatePartItem.Nodes.Add("List: " & oAltpartitem.ListPrice))
                            If UseSideBarResultTreeView = eCQSB_TVW_RESULTS.eCQSB_TVW_RESULTS_EXP Then 'Expand
                                oAlternatePartItem.Expand()
                            Else
                                oAlternatePartItem.Collapse()
                            End If
                        End If
                    Next
                End If

                ' The description line is left out when it merely repeats the manufacturer.
                If PassMan <> PassDesc And PassDesc <> String.Empty Then
                    RemoveNodeCheckbox(oParentNode.Nodes.Add("Description: " & PassDesc))
                End If

                'Add the Comments Here
                sComment = ""
                ' Each note body ends with CRLF, so the stored Note and the comment text carry a
                ' trailing line break. Without notes an empty "Comment:" line is still added.
                If PassInfo.note Is Nothing Then
                    RemoveNodeCheckbox(oParentNode.Nodes.Add("Comment:"))
                Else
                    For i = 0 To PassInfo.note.Length - 1
                        sComment = sComment & PassInfo.note(i).body & vbCrLf
                    Next
                    oPartInvItem.Note = sComment
                    RemoveNodeCheckbox(oParentNode.Nodes.Add("Comment: " & sComment))
                End If
            End If

            ' This runs on every path that reaches it: a part with no description falls back to
            ' its manufacturer.
            If oPartInvItem.PartDescription = String.Empty Then
                oPartInvItem.PartDescription = oPartInvItem.Manufacturer
            End If

            ' The node becomes the owner of the item. Later code reads the part back from the Tag,
            ' so this must be the last step.
            PassNode.Tag = oPartInvItem
            oPartInvItem = Nothing

        Catch ex As Exception
            ' Errors are shown rather than thrown. Nodes added before the failure remain, and the
            ' Tag is not updated.
            DisplayErrorMessage(ex.Message.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Each diagram adds a grdVehInfo row. For a linked one the first cell shows the id from the link
    ''' and keeps the link in its Tag, and the row Tag keeps the diagram item.
    ''' </summary>
    Private Sub AddDiagramToGrid(ByVal oDiagramItem As WLPART.SystemDiagramItem, ByVal oDItem As WLPART.SystemDiagram)
        Dim GrdColumn As String
        Dim oPartInvItem As PartInvItem = Nothing
        Dim GrdRow As Integer = 0
        Dim GrdColumn1 As Integer = 0
        Dim sLabelDesc As String = ""
        Dim StrURI As String = ""
        Dim StrSearch As String = ""
        Dim DiaName As String = ""


        Try
            ' An unlinked diagram gets a read-only, empty description cell and no row Tag.
            If oDItem.link Is Nothing Then
                GrdRow = grdVehInfo.Rows.Add
                grdVehInfo.Rows(GrdRow).Cells(eGrdVehInfo.eGrdVehInfo_Desc).Style.Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
                grdVehInfo.Rows(GrdRow).Cells(eGrdVehInfo.eGrdVehInfo_Desc).ReadOnly = True
            Else
                GrdRow = grdVehInfo.Rows.Add
                ' The cell text is the "id" parameter of the link, or "Diagram" when none is
                ' found.
                grdVehInfo.Rows(GrdRow).Cells(eGrdVehInfo.eGrdVehInfo_Desc).Value = GetIdFromUrl(oDItem.link.uri.ToString, "&")
                grdVehInfo.Rows(GrdRow).Cells(eGrdVehInfo.eGrdVehInfo_Desc).Tag = oDItem.link
                grdVehInfo.Rows(GrdRow).Cells(eGrdVehInfo.eGrdVehInfo_Desc).Style.ForeColor = Color.Blue
                ' Blue underlined text makes the linked cell look like a hyperlink.
                grdVehInfo.Rows(GrdRow).Cells(eGrdVehInfo.eGrdVehInfo_Desc).Style.Font = New System.Drawing.Font("Arial", 10, FontStyle.Underline)
                grdVehInfo.Rows(GrdRow).Tag = oDiagramItem 'Pass in the original reference
            End If

            grdVehInfo.Rows(GrdRow).Cells(eGrdVehInfo.eGrdVehInfo_Note).Style.Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
            ' The font is set first so that both the fallback message and the joined notes use it.
            ' Without notes the message is written and the sub ends.
            If oDItem.note Is Nothing Then
                grdVehInfo.Rows(GrdRow).Cells(eGrdVehInfo.eGrdVehInfo_Note).Value = "No Notes Available From Manufacturer"
                Exit Sub
            Else
                For i As Integer = 0 To oDItem.note.Length - 1
                    sLabelDesc = sLabelDesc & oDItem.note(i).body & vbCrLf
                Next
            End If

            ' Joined notes replace an empty Note cell. Otherwise they are appended after a CRLF.
            If sLabelDesc <> String.Empty Then
                If VB.Trim$(grdVehInfo.Rows(GrdRow).Cells(eGrdVehInfo.eGrdVehInfo_Note).Value) = String.Empty Then
                    grdVehInfo.Rows(GrdRow).Cells(eGrdVehInfo.eGrdVehInfo_Note).Value = sLabelDesc
                Else
                    grdVehInfo.Rows(GrdRow).Cells(eGrdVehInfo.eGrdVehInfo_Note).Value = grdVehInfo.Rows(GrdRow).Cells(eGrdVehInfo.eGrdVehInfo_Note).Value & vbCrLf & sLabelDesc
                End If

            End If

        Catch ex As Exception
            DisplayErrorMessage(ex.Message.ToString)
        Finally
            oPartInvItem = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Splits sUri on the first character of sSplitChr, then splits each piece on "=". It returns
    ''' the value of the first piece whose key is exactly "id", which is case-sensitive. For
    ''' example, "view?a=1&amp;id=42&amp;b=2" gives "42". An id right after "?" sits in the piece
    ''' "view?id" and is not matched, so "Diagram" comes back.
    ''' </summary>
    Function GetIdFromUrl(ByVal sUri As String, ByVal sSplitChr As String) As String
        Dim sArrParams() As String
        Dim sNewArray() As String
        Dim sEachParam As String
        Dim ReturnStr As String = "Diagram"

        Try
            sArrParams = sUri.Split(CType(sSplitChr, Char))
            For Each sEachParam In sArrParams
                sNewArray = sEachParam.Split(CType("=", Char))
                If sNewArray(0) = "id" Then
                    ' "id=" with nothing after it returns an empty string. A bare "id" with no "="
                    ' throws on index 1 and is handled below.
                    ReturnStr = sNewArray(1)
                    Exit For
                End If
            Next

            GetIdFromUrl = ReturnStr
        Catch ex As Exception
            ' Any exception, such as a null sUri or a bare "id" piece, yields the default text
            ' "Diagram".
            GetIdFromUrl = "Diagram"
        End Try

    End Function

#End Region
End Class
