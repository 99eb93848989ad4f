' Category, search, parts and labour tab logic of the user control. A click on a category tree
' node either loads that node's subcategories or, at a node that holds item types, asks the part
' service for the matching items for the current vehicle. Each part, labour or diagram item in the
' response goes to its own display routine. Every web-service call is started asynchronously and
' its result is read right after StartProgress, through shared fields (_oCategory, _oRespItems,
' _oPart), so the code relies on those fields being filled before StartProgress returns.
' _PartsDisplayView decides whether parts go to the grdPV grid or the tvwPartsViewDet tree.
Imports System.Runtime.InteropServices
Imports System.Web.Services.Protocols
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports Microsoft.Web.Services3
Imports Microsoft.Web.Services3.Messaging
Imports Microsoft.Web.Services3.Design
Imports System.Security.Cryptography
Imports System.Xml.Serialization
Imports Microsoft.Web.Services3.Security.Tokens
Imports CQInformationServerCtrl.WLPART
Imports CQInformationServerCtrl.WLCAT
Imports CQInformationServerCtrl.WLVEH
Imports CQInformationServerCtrl.WLOS
Imports CQInformationServerCtrl.WLCO

Partial Public Class InteropUserControl
    Inherits System.Windows.Forms.UserControl

#Region "Control Specific Information"

#End Region

#Region "Private Data Members"

#End Region

#Region "Category Tab Functions"


    ''' <summary>
    ''' Handles a click on a tvwCat node, tagged either with a WLCAT.Category or a WLCAT.ItemType. A
    ''' Category tag fetches one level of child categories and adds them under the node; if that
    ''' response holds an ItemType, the node's items are requested by category instead. An ItemType
    ''' tag requests items directly, once per position. Nodes that already have children are
    ''' ignored, and every failure ends in DisplayErrorMessage.
    ''' </summary>
    Private Sub CategoryNodeClick(ByVal eNode As System.Windows.Forms.TreeNode)
        Dim chFirst As Boolean
        Dim i As Integer = 0
        Dim oCat As New WLCAT.Category
        Dim oItemType As New WLCAT.ItemType
        Dim nCount As Integer = 0
        Dim sXMLData As String = ""
        Dim oVehicle As New WLPART.Vehicle
        Dim nElement As Integer = 0
        Dim oReqItem As WLPART.ItemRequest
        Dim j As Integer = 0
        chFirst = False
        Try
            ' In accessories mode no vehicle check is made here. In any other mode, an incomplete
            ' vehicle raises MissingVehicleInfo with oACESAttr and the click does nothing else.
            If Not (MainMenuMode = eMainMenuMode.eMainMenuMode_ACC) Then
                If VehicleOK(oACESAttr) = False Then
                    RaiseEvent MissingVehicleInfo(oACESAttr)
                    Exit Sub
                End If
            End If

            ' Within this file, setVehInfoTab is called with True only by DisplayDiagramResponse,
            ' so after a click it reflects whether a diagram item was displayed.
            setVehInfoTab(False)
            ' Only a node with no children is processed. Once subcategories have been added under
            ' it, later clicks on it fall through and do nothing. The label joins parent and node
            ' text, e.g. parent "Engine" and node "Filters" give "Engine : Filters".
            If eNode.Nodes.Count = 0 Then
                If eNode.Parent Is Nothing Then
                    lblCatInfoSel.Text = eNode.Text
                Else
                    lblCatInfoSel.Text = eNode.Parent.Text & " : " & eNode.Text
                End If
                ' _ReqItemTypeType must be set before the requests below, since both
                ' getCategoryAsync and findItemsByCategoryAsync pass it.
                If MainMenuMode = eMainMenuMode.eMainMenuMode_ACC Then
                    SetReqItemTypeType(eCatAction.eCatAction_Accessories)
                Else
                    SetReqItemTypeType(eCatAction.eCatAction_Catalog)
                End If


                If TypeOf eNode.Tag Is WLCAT.Category Then

                    oCatS.SetClientCredential(UT1)
                    oCatS.SetPolicy(oPolicy)
                    ' eNode.Tag is an Object, so .id is resolved late-bound at run time and
                    ' converted to a string for the request.
                    oCatS.getCategoryAsync(CStr(eNode.Tag.id), CStr(0), CStr(1), _ReqItemTypeType)

                    ' _oCategory is read right after this call, so the loop below depends on the
                    ' completion handler having stored the response by the time StartProgress
                    ' returns.
                    StartProgress("In Progress. Please wait...")


                    ' With no response nothing is added, and the node stays childless, so clicking
                    ' it again repeats the request.
                    If _oCategory Is Nothing Then Exit Sub

                    For i = 0 To _oCategory.Items.Length - 1


                        ' Child categories are added in response order until the first ItemType is
                        ' met. That item stops the loop and switches to fetching this node's items
                        ' by category id, so any categories listed after it are not added.
                        If TypeOf _oCategory.Items(i) Is WLCAT.Category Then

                            AddNode(Me.tvwCat, eNode, _oCategory.Items(i).id.ToString, _oCategory.Items(i).description, _oCategory.Items(i), Nothing)
                        ElseIf TypeOf _oCategory.Items(i) Is WLCAT.ItemType Then
                            chFirst = True
                            Exit For
                        End If
                    Next
                    eNode.Expand()
                    If chFirst Then

                        oPartS.SetClientCredential(UT1)
                        oPartS.SetPolicy(oPolicy)
                        ' Without a selected vehicle, an empty WLPART.Vehicle is sent; otherwise
                        ' only the shared vehicle's Items and ItemsElementName are copied into it
                        ' for the part service.
                        If Not _oVehicle Is Nothing Then

                            oVehicle.Items = _oVehicle.Items

                            oVehicle.ItemsElementName = _oVehicle.ItemsElementName
                        End If
                        oPartS.findItemsByCategoryAsync(WLPART.OrderType.regular, _StoreId, oVehicle, eNode.Tag.id, _ReqItemTypeType, sXMLData)
                        StartProgress("In Progress. Please wait...")

                        ' Only the active display is cleared, and the labour and vehicle information grids are
                        ' always cleared, so results from the previous node do not mix with the new ones.
                        Select Case _PartsDisplayView
                            Case ePartsDisplayView.ePartsDisplayView_GridView
                                grdPV.Rows.Clear()
                            Case ePartsDisplayView.ePartsDisplayView_TreeView
                                tvwPartsViewDet.Nodes.Clear()
                            Case Else
                        End Select
                        grdLab.Rows.Clear()
                        grdVehInfo.Rows.Clear()

                        ' Both a missing response and a response without Items1 end in the
                        ' placeholder from NoItemsFound, after the displays above have been
                        ' cleared.
                        If _oRespItems Is Nothing Then
                            NoItemsFound(Me.grdPV, Me.tvwPartsViewDet)
                            Exit Sub
                        End If

                        If _oRespItems.Items1 Is Nothing Then
                            NoItemsFound(Me.grdPV, Me.tvwPartsViewDet)
                            Exit Sub
                        End If

                        ' Each response item is dispatched by its run-time type: parts go to the
                        ' parts view, labour to grdLab, diagrams to grdVehInfo. Items of any other
                        ' type are skipped.
                        For i = 0 To _oRespItems.Items1.Length - 1

                            If TypeOf _oRespItems.Items1(i) Is WLPART.PartItem Then
                                DisplayPartsResponse(_oRespItems.Items1(i))
                            ElseIf TypeOf _oRespItems.Items1(i) Is WLPART.LaborItem Then
                                DisplayLabourResponse(_oRespItems.Items1(i))
                            ElseIf TypeOf _oRespItems.Items1(i) Is WLPART.SystemDiagramItem Then
                                DisplayDiagramResponse(_oRespItems.Items1(i))
                            End If
                        Next

                    End If
                ElseIf TypeOf eNode.Tag Is WLCAT.ItemType Then

                    ' A direct item-type request needs a vehicle even in accessories mode; a
                    ' missing one is reported with the bodyType attribute.
                    If IfVehicleIsNothing(_oVehicle) Then
                        RaiseEvent MissingVehicleInfo(WLVEH.ACESAttribute.bodyType)
                        Exit Sub
                    End If

                    oPartS.SetClientCredential(UT1)
                    oPartS.SetPolicy(oPolicy)
                    oVehicle.Items = _oVehicle.Items
                    oVehicle.ItemsElementName = _oVehicle.ItemsElementName
                    ' Builds one ItemRequest per position of the item type, all with the same id
                    ' and type. For example, two positions give UBound 1, an array of two
                    ' requests, and position ids taken from entries 0 and 1. Without positions,
                    ' one request is sent with no position. The Tag members are late-bound, so
                    ' position and Position name the same member.
                    Dim [oR]() As WLPART.ItemRequest, len, j2 As Integer
                    len = 0 : j2 = 0
                    If Not eNode.Tag.position Is Nothing Then
                        len = UBound(eNode.Tag.Position)
                    End If
                    ReDim [oR](len)
                    For j = 0 To len

                        oReqItem = New WLPART.ItemRequest
                        oReqItem.id = eNode.Tag.id
                        oReqItem.type = eNode.Tag.type
                        If Not eNode.Tag.position Is Nothing Then
                            oReqItem.position = eNode.Tag.position(j).id
                        End If
                        [oR](j) = oReqItem
                    Next

                    oPartS.findItemsByItemTypeAsync(WLPART.OrderType.regular, _StoreId, oVehicle, [oR], sXMLData)

                    StartProgress("In Progress. Please wait...")

                    ' Here the displays are cleared only once a response exists. A missing
                    ' response goes to NoItemsFound, which clears the active display itself.
                    If Not _oRespItems Is Nothing Then
                        If _oRespItems.Items1 Is Nothing Then
                            NoItemsFound(Me.grdPV, Me.tvwPartsViewDet)
                            Exit Sub
                        End If

                        Select Case _PartsDisplayView
                            Case ePartsDisplayView.ePartsDisplayView_GridView
                                grdPV.Rows.Clear()
                            Case ePartsDisplayView.ePartsDisplayView_TreeView
                                tvwPartsViewDet.Nodes.Clear()
                            Case Else
                        End Select
                        grdLab.Rows.Clear()

                        For i = 0 To _oRespItems.Items1.Length - 1


                            If TypeOf _oRespItems.Items1(i) Is WLPART.PartItem Then
                                DisplayPartsResponse(_oRespItems.Items1(i))
                            ElseIf TypeOf _oRespItems.Items1(i) Is WLPART.LaborItem Then
                                DisplayLabourResponse(_oRespItems.Items1(i))
                            ElseIf TypeOf _oRespItems.Items1(i) Is WLPART.SystemDiagramItem Then
                                DisplayDiagramResponse(_oRespItems.Items1(i))
                            End If
                        Next
                    Else
                        NoItemsFound(Me.grdPV, Me.tvwPartsViewDet)
                    End If

                Else
                End If
            End If
        Catch ex As Exception
            ' Any exception, including one raised while reading a response, is shown as a message,
            ' and the tree and grids are left as they were at that point.
            DisplayErrorMessage(ex.Message.ToString)
        End Try

    End Sub

    Private Sub tvwCat_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvwCat.NodeMouseClick

        ' Every node click, whatever the mouse button, goes through CategoryNodeClick.
        CategoryNodeClick(e.Node)
    End Sub

    ''' <summary>
    ''' Fills tvwCat with the categories under the root for the action: the non-application root
    ''' for accessories, the application catalogue root otherwise. The caller sets _ReqItemTypeType
    ''' first. The grids are built here, before any node click adds rows to them.
    ''' </summary>
    Private Sub LoadMasterCategories(ByVal eAction As eCatAction)
        InitializeDC()
        If eAction = eCatAction.eCatAction_Accessories Then
            LoadRootCategories(tvwCat, eCategoryId.eCategoryId_NON_Application)
        Else
            LoadRootCategories(tvwCat, eCategoryId.eCategoryId_Application)
        End If
    End Sub

    ''' <summary>
    ''' Fills tvwLab from the labour root, asking for the same item types as tvwLab_NodeMouseClick.
    ''' </summary>
    Private Sub LoadLabourCategories()
        InitializeLabourGrid()
        SetReqItemTypeType(eCatAction.eCatAction_Catalog)
        LoadRootCategories(tvwLab, eCategoryId.eCategoryId_Labor)
    End Sub

    ''' <summary>
    ''' Adds a root node per item of the root category, with the WLCAT.Category (or ItemType) as Tag
    ''' for the node-click handlers. The request runs like the ones in CategoryNodeClick: the
    ''' progress box waits for oCatS_getCategoryCompleted to store _oCategory, which is cleared
    ''' first so that a failed request adds nothing.
    ''' </summary>
    Private Sub LoadRootCategories(ByVal tvw As TreeView, ByVal eRootId As eCategoryId)
        Try
            tvw.Nodes.Clear()
            _oCategory = Nothing
            oCatS.SetClientCredential(UT1)
            oCatS.SetPolicy(oPolicy)
            oCatS.getCategoryAsync(CStr(CInt(eRootId)), CStr(0), CStr(1), _ReqItemTypeType)
            StartProgress("In Progress. Please wait...")
            If _oCategory Is Nothing OrElse _oCategory.Items Is Nothing Then Exit Sub
            For i As Integer = 0 To _oCategory.Items.Length - 1
                ' Root items of any other type are skipped. Each node gets the item id as text,
                ' the description as label and the item itself for its Tag.
                If TypeOf _oCategory.Items(i) Is WLCAT.Category Or TypeOf _oCategory.Items(i) Is WLCAT.ItemType Then
                    AddNode(tvw, Nothing, _oCategory.Items(i).id.ToString, _oCategory.Items(i).description, _oCategory.Items(i), Nothing)
                End If
            Next
        Catch ex As Exception
            DisplayErrorMessage(ex.Message.ToString)
        End Try
    End Sub


#End Region

#Region "Search Tab Functions"

    Public Sub AddKeyWordToSearchBox(ByVal sKeyWord As String)
        txtSearch.Text = sKeyWord
    End Sub

    ''' <summary>
    ''' Searches by part number, passing bInterchange straight to the service, and shows the result
    ''' through DisplayPartsResponse without a category heading. When bDisplayMsg is False, a blank
    ''' search is not rejected and is sent to the service as given.
    ''' </summary>
    Public Sub SearchParts(ByVal sSearch As String, ByVal bInterchange As Boolean, Optional ByVal bDisplayMsg As Boolean = True)
        Dim n As Integer = 0
        Dim i As Integer = 0
        Dim sXMLData As String = ""
        Dim nElement As Integer = 0
        Dim chSearch As Boolean
        Dim j As Integer = 0

        chSearch = False

        Try
            If bDisplayMsg = True Then
                If Trim(sSearch) = String.Empty Then
                    DisplayErrorMessage("Please Enter Part Number.")
                    Exit Sub
                End If
            End If

            ' Keeps the visible search box in step with the searched text when the search came
            ' from elsewhere.
            If txtSearch.Visible = True Then
                If txtSearch.Text.Length = 0 Or sSearch <> txtSearch.Text Then
                    'Search is not on Search Tab, program was invoked with a Global Search
                    txtSearch.Text = sSearch
                End If
            End If


            ' The results belong to no category, so both selection labels are reset.
            lblCatInfoSel.Text = "Category"
            lblLaborSel.Text = "Category"

            ' The active display and grdLab are cleared before the request and again after it
            ' returns, before the results are added.
            Select Case _PartsDisplayView
                Case ePartsDisplayView.ePartsDisplayView_GridView

                    grdPV.Rows.Clear()

                Case ePartsDisplayView.ePartsDisplayView_TreeView

                    tvwPartsViewDet.Nodes.Clear()

                Case Else
            End Select


            grdLab.Rows.Clear()

            oPartS.SetClientCredential(UT1)
            oPartS.SetPolicy(oPolicy)
            oPartS.searchPartNumbersAsync(WLPART.OrderType.regular, _StoreId, sSearch, bInterchange)
            StartProgress("In Progress. Please wait...")

            ' _oPart is read right after StartProgress, like the other responses in this file.
            If Not _oPart Is Nothing Then
                Select Case _PartsDisplayView
                    Case ePartsDisplayView.ePartsDisplayView_GridView
                        grdPV.Rows.Clear()
                    Case ePartsDisplayView.ePartsDisplayView_TreeView
                        tvwPartsViewDet.Nodes.Clear()
                    Case Else
                End Select
                grdLab.Rows.Clear()
                ' A Nothing PartItem makes DisplayPartsResponse take the search array and skip the
                ' heading row.
                DisplayPartsResponse(Nothing, _oPart)
            Else
                NoItemsFound(Me.grdPV, Me.tvwPartsViewDet)
            End If

        Catch ex As Exception
            DisplayErrorMessage(ex.Message.ToString)
        Finally
            ' Finally also runs after the early Exit Sub for a blank search and after any
            ' exception, so the category tab is activated on every path.
            ActivateCategoryTab(True)
        End Try

    End Sub

#End Region

#Region "Parts Tab Functions"

    ''' <summary>
    ''' Writes one "No Items Found" placeholder into whichever display is active. In grid mode, the
    ''' grid's Name picks the column for the text, and a grid other than grdPV or grdLab gets an
    ''' empty row. In tree mode, the tree is cleared and gets a single node without a check box.
    ''' oGrid is not touched in tree mode.
    ''' </summary>
    Public Sub NoItemsFound(ByVal oGrid As System.Windows.Forms.DataGridView, ByVal tvw As System.Windows.Forms.TreeView)

        Dim len As Integer = 0
        Dim oNode As TreeNode
        Dim sGridName As String

        Select Case _PartsDisplayView
            Case ePartsDisplayView.ePartsDisplayView_GridView
                oGrid.Rows.Clear()

                ' Rows.Add returns the index of the new row, which addresses its cells below.
                len = oGrid.Rows.Add

                sGridName = oGrid.Name
                Select Case sGridName

                    Case "grdPV"
                        oGrid.Rows(len).Cells(eGrdPartViewColumns.GrdPartViewColumns_Info).Value = "No Items Found"
                        ' The select cell is made read-only and turned into a text cell so the
                        ' placeholder row cannot be checked.
                        oGrid.Rows(len).Cells(eGrdPartViewColumns.GrdPartViewColumns_Select).ReadOnly = True
                        SetTextCell(oGrid, len)
                    Case "grdLab"
                        oGrid.Rows(len).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_LabOp).Value = "No Items Found"
                        oGrid.Rows(len).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_Select).ReadOnly = True
                        SetTextCell(oGrid, len)
                    Case Else
                End Select

            Case ePartsDisplayView.ePartsDisplayView_TreeView
                tvw.Nodes.Clear()

                oNode = tvw.Nodes.Add("No Items Found")
                RemoveNodeCheckbox(oNode)

            Case Else
        End Select

    End Sub
    ''' <summary>
    ''' Joins the position descriptions with spaces: positions "Front" and "Left" build " Front
    ''' Left", which is trimmed to "Front Left". A null or empty array gives "". After an exception,
    ''' the text built so far is returned trimmed.
    ''' </summary>
    Private Function GetPosition(ByVal oPos() As WLPART.Position) As String
        Dim i As Integer = 0
        Dim sPosn As String = ""
        Try
            If oPos Is Nothing Then
                Return ""
            Else
                If oPos.Length = 0 Then
                    Return ""
                Else
                    For i = 0 To oPos.Length - 1
                        sPosn = sPosn & " " & oPos(i).description
                    Next
                    Return Trim(sPosn)
                End If
            End If
        Catch ex As Exception
            DisplayErrorMessage(ex.Message.ToString)
            Return Trim(sPosn)
        End Try

    End Function

    ''' <summary>
    ''' Shows parts either from a PartItem of a category response or, when oPartItem is Nothing,
    ''' from a search result array. In grid view a PartItem first gets a beige heading row; then
    ''' each part is added as a regular row, followed by its alternates and supersessions. In tree
    ''' view each part with a number becomes a bold parent node, with its alternates and
    ''' supersessions as child nodes.
    ''' </summary>
    Private Sub DisplayPartsResponse(ByVal oPartItem As WLPART.PartItem, Optional ByVal oPartFromSearch() As WLPART.Part = Nothing)

        Dim len As Integer = 0
        Dim alt As Integer = 0
        Dim oPartToTree As PartInvItem = Nothing
        Dim oParent As TreeNode = Nothing
        Dim oChild As TreeNode
        Dim oOrderS As New WLOS.OrderService()

        Dim sPosn As String
        Dim oParts() As WLPART.Part
        Dim sPartDesc As String = ""
        Dim sCatDesc As String

        sPartDesc = ""
        sCatDesc = ""
        sPosn = ""

        Try
            If oPartItem Is Nothing Then
                If oPartFromSearch.Length = 0 Then
                    DisplayErrorMessage("Parts not found.")
                    Exit Sub
                End If
            Else
                ' Item type description and positions are taken only from a PartItem; search
                ' results keep both empty.
                sCatDesc = Trim(oPartItem.itemType.description)
                sPosn = Trim(GetPosition(oPartItem.itemType.position))
            End If


            Select Case _PartsDisplayView
                Case ePartsDisplayView.ePartsDisplayView_GridView
                    If Not oPartItem Is Nothing Then
                        Dim nNewRow As Integer = 0

                        nNewRow = grdPV.Rows.Add()
                        grdPV.Rows(nNewRow).DefaultCellStyle.BackColor = Color.Beige
                        ' For example, item type "Brake Pad" with positions "Front" and "Left"
                        ' gives "Brake Pad Front Left"; with no positions it gives "Brake Pad".
                        grdPV.Rows(nNewRow).Cells(eGrdPartViewColumns.GrdPartViewColumns_Info).Value = Trim(sCatDesc & " " & sPosn)
                        grdPV.Rows(nNewRow).Cells(eGrdPartViewColumns.GrdPartViewColumns_Manufacturer).Value = Trim(sCatDesc & " " & sPosn)
                        grdPV.Rows(nNewRow).Cells(eGrdPartViewColumns.GrdPartViewColumns_Select).ReadOnly = True
                        SetTextCell(grdPV, nNewRow)
                        grdPV.Rows(nNewRow).Tag = "HMrg"
                    End If

                Case ePartsDisplayView.ePartsDisplayView_TreeView
                Case Else
            End Select


            If Not oPartItem Is Nothing Then
                oParts = oPartItem.part
            Else
                If oPartFromSearch.Length > 0 Then
                    oParts = oPartFromSearch
                Else
                    DisplayErrorMessage("Parts not found.")
                    Exit Sub
                End If
            End If

            Dim i, j As Integer


            For i = 0 To oParts.Length - 1
                If _PartsDisplayView = ePartsDisplayView.ePartsDisplayView_TreeView Then

                    ' A part without an id, or with an empty part number, gets no tree node, and
                    ' its alternates and supersessions are not shown.
                    oParent = Nothing
                    If Not oParts(i).id Is Nothing Then
                        If Not oParts(i).id.number = String.Empty Then
                            ' The part's index i becomes the node key, and the label joins
                            ' description, line and number.
                            oParent = tvwPartsViewDet.Nodes.Add(i, oParts(i).description & " " & oParts(i).id.line & " " & oParts(i).id.number)
                            oPartToTree = New PartInvItem
                            oPartToTree.PartDescription = oParts(i).description
                            oParent.Tag = oPartToTree
                            oParent.NodeFont = oFontBold

                            AddPartToTree(oParts(i).id, oParts(i).description, oParts(i).manufacturer, oParts(i).information, oParent, sPosn, sCatDesc)
                        End If
                    End If

                ElseIf _PartsDisplayView = ePartsDisplayView.ePartsDisplayView_GridView Then
                    ' The first argument is Nothing for the part itself. Alternates and
                    ' supersessions pass the parent part's id there, together with their own
                    ' ePartType.
                    AddPartToGrid(Nothing, oParts(i).id, oParts(i).description, _
                                  oParts(i).manufacturer, oParts(i).information, _
                                  ePartType.ePartType_REGULAR, sPosn, sCatDesc)
                End If

                If oParts(i).alternate Is Nothing Then

                Else
                    For j = 0 To oParts(i).alternate.Length - 1


                        If _PartsDisplayView = ePartsDisplayView.ePartsDisplayView_TreeView Then
                            If Not oParent Is Nothing Then
                                If Not oParts(i).alternate(j).id Is Nothing Then
                                    If Not oParts(i).alternate(j).id.number = String.Empty Then
                                        ' Child keys are "ALT:" or "SUP:" plus the index within
                                        ' that list, so alternate 0 and supersession 0 under one
                                        ' parent get different keys.
                                        oChild = oParent.Nodes.Add("ALT:" & j, "Alternate-" & oParts(i).alternate(j).description & " " & oParts(i).alternate(j).id.line & " " & oParts(i).alternate(j).id.number)

                                        oPartToTree = New PartInvItem
                                        oPartToTree.PartDescription = oParts(i).alternate(j).description
                                        oChild.Tag = oPartToTree

                                        AddPartToTree(oParts(i).alternate(j).id, oParts(i).alternate(j).description, oParts(i).alternate(j).manufacturer, oParts(i).alternate(j).information, oChild, sPosn, sCatDesc)
                                    End If
                                End If
                            End If
                        Else
                            AddPartToGrid(oParts(i).id, oParts(i).alternate(j).id, oParts(i).alternate(j).description, _
                                          oParts(i).alternate(j).manufacturer, oParts(i).alternate(j).information, _
                                          ePartType.ePartType_ALTERNATE, sPosn, sCatDesc)
                        End If
                    Next
                End If

                If oParts(i).supersession Is Nothing Then

                Else
                    For j = 0 To oParts(i).supersession.Length - 1

                        If _PartsDisplayView = ePartsDisplayView.ePartsDisplayView_TreeView Then
                            If Not oParent Is Nothing Then
                                If Not oParts(i).supersession(j).id Is Nothing Then
                                    If Not oParts(i).supersession(j).id.number = String.Empty Then
                                        oChild = oParent.Nodes.Add("SUP:" & j, "Supersession-" & oParts(i).supersession(j).description & " " & oParts(i).supersession(j).id.line & " " & oParts(i).supersession(j).id.number)

                                        oPartToTree = New PartInvItem
                                        oPartToTree.PartDescription = oParts(i).supersession(j).description
                                        oChild.Tag = oPartToTree

                                        AddPartToTree(oParts(i).supersession(j).id, oParts(i).supersession(j).description, oParts(i).supersession(j).manufacturer, oParts(i).supersession(j).information, oChild, sPosn, sCatDesc)
                                    End If
                                End If
                            End If
                        Else
                            AddPartToGrid(oParts(i).id, oParts(i).supersession(j).id, oParts(i).supersession(j).description, _
                                          oParts(i).supersession(j).manufacturer, oParts(i).supersession(j).information, _
                                          ePartType.ePartType_SUPERSESSION, sPosn, sCatDesc)

                        End If
                    Next
                End If
            Next

            ' Scrolls the tree back to its first node after filling.
            If _PartsDisplayView = ePartsDisplayView.ePartsDisplayView_TreeView Then
                If tvwPartsViewDet.Nodes.Count > 0 Then
                    tvwPartsViewDet.Nodes(0).EnsureVisible()
                End If
            End If

        Catch ex As Exception
            DisplayErrorMessage(ex.Message)
        End Try

    End Sub

#End Region

#Region "Labor Tab Functions"

    ''' <summary>
    ''' Adds a beige heading row to grdVehInfo, showing the item type description with its
    ''' positions, then one row per diagram via AddDiagramToGrid. setVehInfoTab(True) runs first,
    ''' before the Nothing check.
    ''' </summary>
    Private Sub DisplayDiagramResponse(ByVal oDiagramItem As WLPART.SystemDiagramItem, Optional ByVal oDiagramFromSearch() As WLPART.SystemDiagram = Nothing)
        Dim j As Integer = 0
        Dim sCatDesc As String = ""
        Dim oDiagrams() As WLPART.SystemDiagram
        Dim i As Integer = 0
        Dim nNewRow As Integer = 0
        Try
            setVehInfoTab(True)
            If oDiagramItem Is Nothing Then
                Exit Sub
            Else
                ' Trim applies to the whole join, so an item type without positions gives just its
                ' description.
                sCatDesc = Trim(oDiagramItem.itemType.description & " " & GetPosition(oDiagramItem.itemType.position))
            End If
            If Not oDiagramItem Is Nothing Then
                nNewRow = grdVehInfo.Rows.Add()
                grdVehInfo.Rows(nNewRow).DefaultCellStyle.BackColor = Color.Beige
                grdVehInfo.Rows(nNewRow).Cells(eGrdVehInfo.eGrdVehInfo_Desc).Value = sCatDesc
                grdVehInfo.Rows(nNewRow).Cells(eGrdVehInfo.eGrdVehInfo_Desc).Value = sCatDesc
                grdVehInfo.Rows(nNewRow).Tag = "HMrg"
            End If

            If Not oDiagramItem Is Nothing Then
                oDiagrams = oDiagramItem.diagram
            Else
                If oDiagramFromSearch.Length > 0 Then
                    oDiagrams = oDiagramFromSearch
                Else
                    DisplayErrorMessage("Parts not found.")
                    Exit Sub
                End If
            End If

            For i = 0 To oDiagrams.Length - 1
                AddDiagramToGrid(oDiagramItem, oDiagrams(i))
            Next

        Catch ex As Exception
            DisplayErrorMessage(ex.Message.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Fills grdLab for one labour item. A bold heading row holds the item type description,
    ''' followed by its operations. "Additional Time" and "Combinations" heading rows are added only
    ''' when those arrays exist, each followed by its entries. Every entry passes the text of the
    ''' heading row above it and its own eItemType to AddLaborToGrid.
    ''' </summary>
    Private Sub DisplayLabourResponse(ByVal oLaborItem As WLPART.LaborItem)
        Dim j As Integer = 0
        Dim nNewRow As Integer = 0
        Dim i As Integer = 0

        Try
            If oLaborItem Is Nothing Then
                DisplayErrorMessage("Labour Items not found.")
                Exit Sub
            End If

            nNewRow = grdLab.Rows.Add()
            grdLab.Rows(nNewRow).DefaultCellStyle.BackColor = Color.FromArgb(236, 233, 243)
            grdLab.Rows(nNewRow).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_LabOp).Style.Font = oFontBold
            grdLab.Rows(nNewRow).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_LabOp).Value = oLaborItem.itemType.description
            grdLab.Rows(nNewRow).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_Select).ReadOnly = True
            SetTextCell(grdLab, nNewRow)

            'Add the Oper Items
            If Not oLaborItem.operation Is Nothing Then

                For j = 0 To oLaborItem.operation.Length - 1
                    ' nNewRow still points at the item heading here, so each operation receives
                    ' the item type description.
                    AddLaborToGrid(grdLab.Rows(nNewRow).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_LabOp).Value, Nothing, oLaborItem.operation(j), eItemType.eItemType_REGULAR)
                Next
            End If
            'Add the Additional Items
            If Not oLaborItem.additional Is Nothing Then
                nNewRow = grdLab.Rows.Add()
                grdLab.Rows(nNewRow).DefaultCellStyle.BackColor = Color.FromArgb(225, 238, 228)
                grdLab.Rows(nNewRow).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_LabOp).Style.Font = oFontBold
                grdLab.Rows(nNewRow).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_LabOp).Value = "Additional Time"
                grdLab.Rows(nNewRow).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_Select).ReadOnly = True
                SetTextCell(grdLab, nNewRow)
                For i = 0 To oLaborItem.additional.Length - 1
                    ' nNewRow now points at the "Additional Time" row, so that text is passed with
                    ' each additional entry.
                    AddLaborToGrid(grdLab.Rows(nNewRow).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_LabOp).Value, Nothing, oLaborItem.additional(i), eItemType.eItemType_ADDITIONAL)
                Next
            End If
            'Add the Combination Items
            If Not oLaborItem.combination Is Nothing Then
                nNewRow = grdLab.Rows.Add()
                grdLab.Rows(nNewRow).DefaultCellStyle.BackColor = Color.FromArgb(240, 219, 210)
                grdLab.Rows(nNewRow).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_LabOp).Style.Font = oFontBold
                grdLab.Rows(nNewRow).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_LabOp).Value = "Combinations"
                grdLab.Rows(nNewRow).DefaultCellStyle.BackColor = Color.FromArgb(250, 247, 182)
                grdLab.Rows(nNewRow).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_Select).ReadOnly = True
                SetTextCell(grdLab, nNewRow)
                For i = 0 To oLaborItem.combination.Length - 1
                    AddLaborToGrid(grdLab.Rows(nNewRow).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_LabOp).Value, Nothing, oLaborItem.combination(i), eItemType.eItemType_COMBINATION)
                Next
            End If

        Catch ex As Exception
            DisplayErrorMessage(ex.Message.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Gives a text-only row a plain, read-only text cell in column 0 in place of the column's check box cell.
    ''' Where the grid inserts the new cell instead of replacing the old one, the old one is taken
    ''' out, so the row keeps one cell per column.
    ''' </summary>
    Private Sub SetTextCell(ByVal oGrid As DataGridView, ByVal iRow As Integer)
        oGrid(0, iRow) = New DataGridViewTextBoxCell
        oGrid(0, iRow).ReadOnly = True
        ' A row with one cell more than there are columns means the old cell was pushed to index
        ' 1, so removing it restores the count: with 6 columns, 7 cells drop back to 6.
        If oGrid.Rows(iRow).Cells.Count > oGrid.ColumnCount Then oGrid.Rows(iRow).Cells.RemoveAt(1)
    End Sub

#End Region

End Class
