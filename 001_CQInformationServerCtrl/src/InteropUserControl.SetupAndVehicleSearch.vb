' Sets up the control's tabs and layout for each operation mode, loads the serving stores and the
' granted features from the feature service, and runs vehicle selection through the vehicle
' service. Every service call here first sets the UsernameToken UT1 and oPolicy, which
' CreateClientPolicy builds. The qualifiers the user picks build up in _oVehicle. FindVehileBy and
' FindVehileByACESAttribute request the options of one ACES attribute into _oVehicleACESOptions
' and list them in the level combos, the qualifier tree or the qualifier list. VehicleOK finds the
' first attribute still missing from _oVehicle, and the MissingVehicleInfo handler restarts the
' search at that attribute, or at year when the vehicle is empty.
Option Strict Off
Option Explicit On

Imports Microsoft.Web.Services3.Design
Imports Microsoft.Web.Services3.Security.Tokens
Imports Microsoft.Web.Services3

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports CQInformationServerCtrl.WLVEH
Imports CQInformationServerCtrl.ACC
Imports CQInformationServerCtrl.CIS
Imports CQInformationServerCtrl.WLCAT
Imports CQInformationServerCtrl.WLFS
Imports CQInformationServerCtrl.UTIL
Imports CQInformationServerCtrl.WLLAB
Imports CQInformationServerCtrl.EOS2
Imports CQInformationServerCtrl.CAM




Partial Public Class InteropUserControl

    Inherits UserControl
    ''' <summary>
    ''' Rebuilds tabMain's pages and the split-panel layout for the chosen mode. If any step throws,
    ''' the catch falls back to grid view with the left panel shown at 158 pixels, so the screen is
    ''' still usable.
    ''' </summary>
    Public Sub SetUIByOperationMode(ByVal _OpMode As eOperationMode, Optional ByVal eCatAction As eCatAction = eCatAction.eCatAction_Search_CAT)
        Dim lErr As Integer = 0
        Try
            TimerROStatus.Enabled = True
            MainMenuMode = eCatAction
            SetReqItemTypeType(eCatAction)
            _OperationMode = _OpMode
            InitOrderTab(True)
            chkDetViewExpCond.Visible = False
            Select Case _OpMode
                Case eOperationMode.opMod_Full

                    With Me.tabMain
                        ' The pages are cleared first so the tab set depends only on the new mode
                        ' and not the previous one. Full mode is the only mode with both the
                        ' search tabs and the Order tab.
                        .TabPages.Clear()
                        .TabPages.Add(Me.TabVehicle)
                        .TabPages.Add(Me.TabCategory)
                        .TabPages.Add(Me.TabLabour)
                        .TabPages.Add(Me.TabOrder)
                    End With
                    _PartsDisplayView = ePartsDisplayView.ePartsDisplayView_GridView
                    Me.SplitContainerMain.Panel1Collapsed = False
                    ' A distance of 158 matches the Panel1 minimum set below, so the left panel
                    ' opens at its narrowest allowed width. Panel2 keeps at least 500 pixels.
                    SplitContainerMain.SplitterDistance = 158
                    Me.tvwPartsViewDet.Visible = False
                    Me.grdPV.Visible = True
                    picLogoMn.Visible = True
                    picLogo.Visible = False
                    panelSearch.Visible = True
                    ' Places the tab control 10 pixels below the search panel. Detail mode repeats
                    ' this step because the panel height may differ there.
                    Me.tabMain.Top = Me.panelSearch.Top + Me.panelSearch.Height + 10
                    SplitContainerMain.Panel2MinSize = 500
                    SplitContainerMain.Panel1MinSize = 158
                    Me.tvwPartsViewDet.Dock = DockStyle.Fill
                    Me.grdPV.Dock = DockStyle.Fill
                Case eOperationMode.opMod_Detail
                    ' Detail mode shows parts in the tree instead of the grid, collapses the left
                    ' panel and has no Order tab.
                    _PartsDisplayView = ePartsDisplayView.ePartsDisplayView_TreeView
                    Me.SplitContainerMain.Panel1Collapsed = True
                    Me.tvwPartsViewDet.Visible = True
                    Me.grdPV.Visible = False
                    picLogoMn.Visible = False
                    picLogo.Visible = True
                    With Me.tabMain
                        .TabPages.Clear()
                        .TabPages.Add(Me.TabVehicle)
                        .TabPages.Add(Me.TabCategory)
                        .TabPages.Add(Me.TabLabour)
                    End With
                    panelSearch.Visible = True
                    Me.tabMain.Top = Me.panelSearch.Top + Me.panelSearch.Height + 10
                    chkDetViewExpCond.Visible = True

                    ' Docking is removed so the tree and the grid can stop 25 pixels above
                    ' chkDetViewExpCond and leave it visible. For example, with the checkbox at Y
                    ' = 400 both controls get a height of 375. The anchors on all four sides then
                    ' keep that gap when the control resizes. The flags are distinct bits, so
                    ' adding them gives the same value as combining them with Or.
                    Me.tvwPartsViewDet.Dock = DockStyle.None
                    Me.tvwPartsViewDet.Height = Me.chkDetViewExpCond.Location.Y - 25
                    Me.tvwPartsViewDet.Width = Me.grbPanel2.Size.Width - 5
                    Me.tvwPartsViewDet.Anchor = (AnchorStyles.Bottom + AnchorStyles.Left + AnchorStyles.Right + AnchorStyles.Top)

                    Me.grdPV.Dock = DockStyle.None
                    Me.grdPV.Height = Me.chkDetViewExpCond.Location.Y - 25
                    Me.grdPV.Anchor = (AnchorStyles.Bottom + AnchorStyles.Left + AnchorStyles.Right + AnchorStyles.Top)
                Case eOperationMode.opMod_Order
                    _PartsDisplayView = ePartsDisplayView.ePartsDisplayView_GridView
                    ' Order mode shows only the Order tab. It hides the left panel, and it
                    ' disables the search panel without hiding it.
                    Me.SplitContainerMain.SplitterDistance = 0
                    Me.SplitContainerMain.Panel1.Hide()
                    picLogo.Visible = False
                    panelSearch.Enabled = False
                    With Me.tabMain
                        .TabPages.Clear()
                        .TabPages.Add(Me.TabOrder)
                    End With

                    InitOrderTab(True)
            End Select

        Catch ex As Exception
            _PartsDisplayView = ePartsDisplayView.ePartsDisplayView_GridView
            Me.SplitContainerMain.SplitterDistance = 158
            Me.SplitContainerMain.Panel1.Show()

        End Try

    End Sub

#Region "Client Security"

    ''' <summary>
    ''' Builds the WSE 3 policy used by every service call in this class: a username token sent over
    ''' the transport plus a required action header. GetServingStores, GetFeatures and both vehicle
    ''' searches pass whatever oPolicy holds to SetPolicy.
    ''' </summary>
    Public Sub CreateClientPolicy()
        oPolicy = New Microsoft.Web.Services3.Design.Policy
        oPolicy.Assertions.Add(New UsernameOverTransportAssertion)
        oPolicy.Assertions.Add(New RequireActionHeaderAssertion)
    End Sub
#End Region


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ' Get Serving stores
    Private Sub GetServingStores()

        ' Adds each serving store's id to cmbStores. The first store becomes DefaultStoreID and
        ' the selected entry.
        Dim oStores() As WLFS.Store
        Dim oFS As New WLFS.FeatureService
        Dim defaultIdx As Integer = 0
        Dim result As String = ""

        Dim i As Integer = 0

        Try
            oFS.SetClientCredential(Of UsernameToken)(UT1)
            oFS.SetPolicy(oPolicy)
            oStores = oFS.getServingStores
            For i = 0 To oStores.Length - 1
                result = result & oStores(i).description.Trim & ","

                ' Only the store returned first becomes the default. Its index in the combo is
                ' kept so it can be selected once the loop ends.
                If i = 0 Then
                    Me.DefaultStoreID = oStores(i).id
                    defaultIdx = cmbStores.Items.Add(oStores(i).id)
                Else
                    cmbStores.Items.Add(oStores(i).id)

                End If

            Next

            ' If no stores came back, index 0 does not exist in an empty combo, and the resulting
            ' exception is shown through DisplayErrorMessage. A missing array fails earlier, on
            ' Length, and is reported the same way.
            cmbStores.SelectedIndex = defaultIdx
            oFS = Nothing

        Catch ex As Exception
            DisplayErrorMessage(ex.Message)

        End Try
    End Sub

    ' Get Features
    Private Sub GetFeatures()
        Dim oFS As New WLFS.FeatureService
        Dim i As Integer = 0
        Dim result As String = ""

        Try
            oFS.SetClientCredential(Of UsernameToken)(UT1)
            oFS.SetPolicy(oPolicy)
            ' F1 keeps the granted features. CheckFeatures reads it for the three checks below and
            ' for any later checks.
            F1 = oFS.getFeatures

            ' These grants only switch settings on. A feature that is not granted leaves
            ' PORequired and the stock buttons in whatever state they already had.
            If CheckFeatures(WLFS.Feature.po) Then
                PORequired = True
            End If

            If CheckFeatures(WLFS.Feature.stock) Then
                RadButtonStock.Enabled = True
                RadioButtonStock.Enabled = True
            End If

            ' Without the labor grant, the LAB node is removed from the main menu by its key, and
            ' the Labour tab is removed. SetUIByOperationMode clears and re-adds the tab pages, so
            ' the tab stays removed only if this runs after that method.
            If CheckFeatures(WLFS.Feature.labor) = False Then
                tvwMainMenu.Nodes(eMainMenuMode.eMainMenuMode_LAB.ToString).Remove()
                tabMain.TabPages.Remove(Me.TabLabour)
            End If

            oFS = Nothing

        Catch ex As Exception
            DisplayErrorMessage(ex.Message)
        End Try
    End Sub
    ' Check which features are granted to customer
    Private Function CheckFeatures(ByVal oFeature As WLFS.Feature) As Boolean
        Dim result As String = ""
        Dim FeatureGranted As Boolean = False
        Try
            ' When features were never loaded, the function leaves with its default value, False,
            ' so every feature counts as not granted.
            If F1 Is Nothing Then
                Exit Function
            Else
                ' A linear scan that stops at the first match. Duplicate entries in F1 change
                ' nothing.
                For i As Integer = 0 To F1.Length - 1
                    If F1(i) = oFeature Then
                        FeatureGranted = True
                        Exit For
                    End If

                Next
                CheckFeatures = FeatureGranted
            End If
        Catch ex As Exception
            CheckFeatures = FeatureGranted
        End Try

    End Function

#Region "Vehicle Qualifiers"
    Public Sub InitializeVehQualifiersTreeView()

        Dim lErr As Integer = 0

        Try

            tvwVehQual.Nodes.Clear()

        Catch ex As Exception
            DisplayErrorMessage(ex.Message.ToString)

        End Try

    End Sub
    Public Sub InitVehQualifiersTreeView()

        Dim lErr As Integer = 0
        Dim ic As Object
        tvwVehQual.Nodes.Clear()

        Try
            With Me.tvwVehQual
                ' Adds one root node for each ItemsChoiceType value, with the value's name as the
                ' node text. Nodes.Clear runs before the Try, so any failure during the loop
                ' leaves the nodes added so far, without a message.
                For Each ic In [Enum].GetValues(GetType(WLVEH.ItemsChoiceType))
                    .Nodes.Add(CType(ic, String), ic.ToString)
                Next
            End With
        Catch ex As Exception
            Exit Sub

        End Try

    End Sub
    ''' <summary>
    ''' Walks up from oNode's parent, not from oNode itself, and returns the Tag of the nearest
    ''' ancestor whose Tag is a PartInvItem. For example, a node under a category under a part
    ''' returns that part. When no ancestor qualifies, or oNode is Nothing, a new empty PartInvItem
    ''' comes back, never Nothing.
    ''' </summary>
    Private Function GetParentPartItem(ByVal oNode As TreeNode) As PartInvItem

        Dim oItem As New PartInvItem

        Dim found As Boolean = False
        If Not oNode Is Nothing Then
            While Not (oNode.Parent Is Nothing Or found)

                If Not oNode.Parent.Tag Is Nothing AndAlso TypeOf oNode.Parent.Tag Is PartInvItem Then
                    oItem = oNode.Parent.Tag
                    found = True
                End If
                oNode = oNode.Parent
            End While
        End If

        Return oItem

    End Function
    ''' <summary>
    ''' Expands every ancestor but not the node itself, so the node becomes visible without its own
    ''' children being opened.
    ''' </summary>
    Private Sub ExpandAllParents(ByVal oNode As TreeNode)
        If Not oNode Is Nothing Then
            While Not oNode.Parent Is Nothing
                oNode = oNode.Parent
                oNode.Expand()
            End While
        End If
    End Sub
    ''' <summary>
    ''' For each qualifier named in oVeh, reads the property of the same name from oVehDesc and
    ''' makes sure tvwVehQual has a root node for that attribute (key Pref_Attr + name) with a child
    ''' for it (key Pref_ChType + the value GetQualifierValue holds for that qualifier). Existing
    ''' children are marked rather than added again.
    ''' </summary>
    Public Sub SetVehicleInfoFromDescription(ByVal oVehDesc As WLVEH.Description, ByVal oVeh As WLVEH.Vehicle)
        Dim i As Integer = 0
        Dim profileAttr As WLVEH.ACESAttribute = WLVEH.ACESAttribute.year
        Dim FoundProfileNode As TreeNode = Nothing
        Dim FoundChildNode As TreeNode = Nothing

        Dim oVal As String = ""
        Dim oQual As WLVEH.ItemsChoiceType
        Try

            For Each oQual In oVeh.ItemsElementName
                Select Case oQual
                    ' Aspiration qualifiers match this empty case and are skipped.
                    Case WLVEH.ItemsChoiceType.aspiration
                Case Else
                    oVal = GetQualifierValueByName(oVehDesc, oQual.ToString)
                    ' The qualifier is skipped when the description has no matching property, or
                    ' the property is empty or Nothing. VB string equality treats Nothing as equal
                    ' to String.Empty.
                    If oVal = String.Empty Then
                        Continue For
                    End If
                    profileAttr = GetAttributeByName(oQual.ToString)

                    FoundProfileNode = FindNodeByName(Pref_Attr & oQual.ToString, Me.tvwVehQual)

                    If FoundProfileNode Is Nothing Then
                        ' With no parent node, AddNode adds a root node, so the index it returns
                        ' can be used directly on tvwVehQual.Nodes.
                        i = AddNode(Me.tvwVehQual, FoundProfileNode, Pref_Attr & oQual.ToString, oQual.ToString, profileAttr)
                        FoundProfileNode = tvwVehQual.Nodes(i)
                        i = AddNode(Me.tvwVehQual, FoundProfileNode, Pref_ChType & (GetQualifierValue(oQual)).ToString, oVal, GetQualifierValue(oQual))

                        FoundProfileNode.Expand()
                        ExpandAllParents(FoundProfileNode)

                    Else
                        Dim vehQualAttrValue As String = GetQualifierValue(oQual)
                        ' Looks for the child with the same key format used when adding it. If it
                        ' exists, it is colored dark green instead of being added a second time.
                        FoundChildNode = FindNodeByName(Pref_ChType & vehQualAttrValue, Me.tvwVehQual)
                        If FoundChildNode Is Nothing Then
                            i = AddNode(Me.tvwVehQual, FoundProfileNode, Pref_ChType & (GetQualifierValue(oQual)).ToString, oVal, vehQualAttrValue)
                            FoundProfileNode.Expand()
                            ExpandAllParents(FoundProfileNode)
                        Else
                            FoundChildNode.ForeColor = Color.DarkGreen
                        End If

                    End If
                End Select
            Next

        Catch ex As Exception
            DisplayErrorMessage(ex.Message.ToString)

        End Try

    End Sub

    ''' <summary>
    ''' Lists the options of one attribute. Year, make, model and submodel go into their combos; any
    ''' other attribute goes under a root node in tvwVehQual. Returns the index of the option
    ''' matching VehToSet, or 0 when nothing matches, the call yields no options, or an error
    ''' occurs.
    ''' </summary>
    Public Function FindVehileBy(ByVal oVehQualAttr As WLVEH.ACESAttribute, Optional ByVal VehToSet As String = "") As Integer

        Dim i As Integer = 0
        Dim oCb As ComboBox = Nothing
        Dim ParentNode As TreeNode = Nothing

        Dim oCAttr As Long
        Dim oCA As WLVEH.ACESCompoundOption = Nothing
        Dim ParentNodeIdx As Integer = 0
        Dim oQA As WLVEH.ACESSimpleOption = Nothing
        Dim ChildNodeIdx As Integer = 0
        Dim FoundIdx As Integer = 0

        Dim result As String

        Try

            ' Get vehicle Qualifiers Overview for the Given Qualifier Attribute
            oVehS.SetClientCredential(Of UsernameToken)(UT1)
            oVehS.SetPolicy(oPolicy)
            ' Clearing the previous options first means the Nothing check below only ever sees a
            ' result from this request.
            _oVehicleACESOptions = Nothing
            oVehS.findVehicleAsync(_oVehicle, oVehQualAttr)

            StartProgress("In Progress. Please wait...")

            ' Clears the given level and every level after it in year, make, model, submodel
            ' order. For example, a new year empties make, model and submodel. A failed call
            ' leaves no options to list.
            ResetControls(oVehQualAttr)
            If _oVehicleACESOptions Is Nothing OrElse _oVehicleACESOptions.Items Is Nothing Then Exit Function
            ' The four fixed levels fill combos, and the tree is not touched for them. For any
            ' other attribute, the root node is named after the attribute the service reported in
            ' the result, and it is created if it does not exist yet.
            If oVehQualAttr = WLVEH.ACESAttribute.year Then
                oCb = cmbvY
            ElseIf oVehQualAttr = WLVEH.ACESAttribute.make Then
                oCb = cmbvMk
            ElseIf oVehQualAttr = WLVEH.ACESAttribute.model Then
                oCb = cmbvMd
            ElseIf oVehQualAttr = WLVEH.ACESAttribute.submodel Then
                oCb = cmbvSubMd
            Else
                ParentNode = FindNodeByName(Pref_Attr & _oVehicleACESOptions.attribute.ToString, Me.tvwVehQual)
                If ParentNode Is Nothing Then
                    ParentNodeIdx = AddNode(Me.tvwVehQual, Nothing, Pref_Attr & _oVehicleACESOptions.attribute.ToString, _oVehicleACESOptions.attribute.ToString, _oVehicleACESOptions.attribute)
                    ParentNode = tvwVehQual.Nodes(ParentNodeIdx)
                End If
            End If

            For i = 0 To _oVehicleACESOptions.Items.Length - 1

                If Not oCb Is Nothing Then
                    ' Combo levels read every option as a simple option and store a MyList of its
                    ' description and id. The index it returns is the combo position compared with
                    ' VehToSet.
                    ChildNodeIdx = oCb.Items.Add(New MyList(TryCast(_oVehicleACESOptions.Items(i), WLVEH.ACESSimpleOption).description, TryCast(_oVehicleACESOptions.Items(i), WLVEH.ACESSimpleOption).id))
                    If VehToSet = oCb.Items(ChildNodeIdx).name Then
                        FoundIdx = ChildNodeIdx
                    End If

                Else
                    If TypeOf _oVehicleACESOptions.Items(i) Is WLVEH.ACESSimpleOption Then
                        oQA = TryCast(_oVehicleACESOptions.Items(i), WLVEH.ACESSimpleOption)

                        If Not ParentNode Is Nothing Then
                            ' For a simple option in the tree, the id is both the key suffix and
                            ' the Tag. Simple options are not compared with VehToSet, so only
                            ' compound options can set FoundIdx in the tree.
                            ChildNodeIdx = AddNode(Me.tvwVehQual, ParentNode, Pref_ChType & oQA.id.ToString, oQA.description, oQA.id)
                        End If
                    ElseIf TypeOf _oVehicleACESOptions.Items(i) Is WLVEH.ACESCompoundOption Then
                        oCA = TryCast(_oVehicleACESOptions.Items(i), WLVEH.ACESCompoundOption)
                        result = ""
                        ' A compound option's text comes from ParseCompoundDescription. VehToSet
                        ' is compared against that parsed text, and the match gives the child's
                        ' index within ParentNode.
                        result = ParseCompoundDescription(oCA.description)
                        If Not ParentNode Is Nothing Then

                            ChildNodeIdx = AddNode(Me.tvwVehQual, ParentNode, Pref_ChType & oCA.id.ToString, result, oCA.id)

                        End If
                        If VehToSet = result Then
                            FoundIdx = ChildNodeIdx
                        End If
                        If Not ParentNode Is Nothing Then
                            ' Expanding the node and its ancestors after each compound child keeps
                            ' the new options visible.
                            ParentNode.Expand()
                            ExpandAllParents(ParentNode)
                        End If
                    End If
                End If
            Next i
            FindVehileBy = FoundIdx

        Catch ex As Exception
            DisplayErrorMessage(ex.Message.ToString)

        End Try

    End Function

    ''' <summary>
    ''' Lists the values of one attribute for the current vehicle in lstVehQualifiers (text =
    ''' description, Tag = id) and puts the matching ItemsChoiceType in lblSelectQualifier.Tag, so
    ''' the user picks the next value on the Vehicle tab. The label of this level and the ones after
    ''' it are cleared; a value whose description or id equals VehToSet fills its label at once.
    ''' </summary>
    Public Sub FindVehileByACESAttribute(ByVal oVehQualAttr As WLVEH.ACESAttribute, Optional ByVal VehToSet As String = "")
        Dim i As Integer = 0
        Dim oQual As WLVEH.ItemsChoiceType
        Dim sDesc As String
        Dim sId As String

        Try
            ' The ItemsChoiceType is found by matching names with the ACES attribute. It is kept
            ' in lblSelectQualifier.Tag so the later pick can be stored under the right qualifier.
            oQual = GetVehItemChoiceByAttributeName(oVehQualAttr.ToString)
            ResetQualifiersControls(oVehQualAttr)
            lstVehQualifiers.Items.Clear()
            lblSelectQualifier.Text = "Select " & oVehQualAttr.ToString
            lblSelectQualifier.Tag = oQual

            _oVehicleACESOptions = Nothing
            oVehS.SetClientCredential(Of UsernameToken)(UT1)
            oVehS.SetPolicy(oPolicy)
            oVehS.findVehicleAsync(_oVehicle, oVehQualAttr)
            StartProgress("In Progress. Please wait...")

            ' A failed call leaves no options; options of another attribute come from a request
            ' made meanwhile (a missing-info event raised by the failure) and are already listed.
            If _oVehicleACESOptions Is Nothing OrElse _oVehicleACESOptions.Items Is Nothing Then Exit Sub
            If _oVehicleACESOptions.attribute <> oVehQualAttr Then Exit Sub

            For i = 0 To _oVehicleACESOptions.Items.Length - 1
                ' Compound options get readable text from ParseCompoundDescription. Every other
                ' option is read as a simple option, whose description and id are used as they
                ' are.
                If TypeOf _oVehicleACESOptions.Items(i) Is WLVEH.ACESCompoundOption Then
                    sDesc = ParseCompoundDescription(TryCast(_oVehicleACESOptions.Items(i), WLVEH.ACESCompoundOption).description)
                    sId = TryCast(_oVehicleACESOptions.Items(i), WLVEH.ACESCompoundOption).id
                Else
                    sDesc = TryCast(_oVehicleACESOptions.Items(i), WLVEH.ACESSimpleOption).description
                    sId = TryCast(_oVehicleACESOptions.Items(i), WLVEH.ACESSimpleOption).id
                End If
                lstVehQualifiers.Items.Add(sDesc).Tag = sId
                ' An empty VehToSet never matches. Otherwise, a match on either the description or
                ' the id picks the value, and a later option that also matches is picked again.
                If VehToSet <> "" And (VehToSet = sDesc Or VehToSet = sId) Then
                    SetVehQuailifier(oQual, sDesc, sId)
                End If
            Next i

        Catch ex As Exception
            DisplayErrorMessage(ex.Message.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Builds a node with key oChildKey and text oChildName. Its Tag is TagObj, or the key when no
    ''' TagObj is given. Returns the node's index within the collection it joined: the tree's roots
    ''' when oParentNode is Nothing, otherwise the parent's children. For example, a fourth root
    ''' gets index 3. Returns 0 after an error.
    ''' </summary>
    Private Function AddNode(ByVal addToTvw As TreeView, _
                              ByVal oParentNode As TreeNode, _
                              ByVal oChildKey As String, _
                              ByVal oChildName As String, _
                              Optional ByVal TagObj As Object = Nothing, _
                              Optional ByVal oFont As Font = Nothing) As Integer
        Dim lErr As Integer = 0
        Dim ChildNodeIdx As Integer = 0
        Dim addedNode As New TreeNode
        Try
            With addedNode
                .Name = oChildKey
                .Text = oChildName
                If Not TagObj Is Nothing Then
                    .Tag = TagObj
                Else
                    .Tag = oChildKey
                End If
                If Not oFont Is Nothing Then
                    .NodeFont = oFont

                End If
                If oParentNode Is Nothing Then
                    ChildNodeIdx = addToTvw.Nodes.Add(addedNode)
                Else
                    ChildNodeIdx = oParentNode.Nodes.Add(addedNode)
                End If

            End With
            AddNode = ChildNodeIdx
        Catch ex As Exception
            DisplayErrorMessage(ex.Message.ToString)

        End Try

    End Function

    ''' <summary>
    ''' Joins the parts of a compound description, putting a space before each value and a space,
    ''' the UOM name and a comma after any unit. Parts with no engine-base field are always kept.
    ''' Parts with an engine-base field are kept only for displacement, cylinders or blockType. For
    ''' example, "2.0" with unit U followed by "4" with no unit gives " 2.0 U, 4", which is trimmed
    ''' to "2.0 U, 4".
    ''' </summary>
    Public Function ParseCompoundDescription(ByVal oCompoundDesc() As WLVEH.CompoundDescription) As String
        Dim oItem As New TreeNode
        Dim lErr As Integer = 0
        Dim i As Integer = 0
        ParseCompoundDescription = ""
        Try
            For i = 0 To oCompoundDesc.Length - 1


                If oCompoundDesc(i).ebFieldSpecified Then
                    If oCompoundDesc(i).ebField = WLVEH.EngineBase.displacement _
                    Or oCompoundDesc(i).ebField = WLVEH.EngineBase.cylinders _
                    Or oCompoundDesc(i).ebField = WLVEH.EngineBase.blockType _
                    Or oCompoundDesc(i).ebField = WLVEH.EngineBase.displacement Then
                        ParseCompoundDescription += " " & oCompoundDesc(i).value

                        If oCompoundDesc(i).uomSpecified Then
                            ParseCompoundDescription += " " & [Enum].GetName(GetType(WLVEH.UOM), oCompoundDesc(i).uom).ToString & ","
                        End If
                    End If
                Else
                    ParseCompoundDescription += " " & oCompoundDesc(i).value

                    If oCompoundDesc(i).uomSpecified Then
                        ParseCompoundDescription += " " & [Enum].GetName(GetType(WLVEH.UOM), oCompoundDesc(i).uom).ToString & ","
                    End If
                End If
            Next

            ' Every unit ends with a comma, so a description whose last part has a unit would end
            ' in a comma. That comma is removed here, and then the leading space from the first
            ' part is trimmed.
            If Len(ParseCompoundDescription) > 0 Then
                ParseCompoundDescription = ParseCompoundDescription.TrimEnd(","c)

            End If


            ParseCompoundDescription = Trim(ParseCompoundDescription)

        Catch ex As Exception
            DisplayErrorMessage(ex.Message.ToString)
            ' A missing array fails on Length and ends up here, so the caller gets an empty
            ' description after the message.
            ParseCompoundDescription = ""

        End Try
    End Function
    ''' <summary>
    ''' Every catch in this class that reports an error shows it here, in a modal box with an
    ''' Information icon and _ModName as the title.
    ''' </summary>
    Private Sub DisplayErrorMessage(ByVal sErrMsg As String)
        MessageBox.Show(sErrMsg, _ModName, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Compares names with every ItemsChoiceType value. There is no early exit, so the last value
    ''' with that name wins. When no name matches, the enum's zero value is returned.
    ''' </summary>
    Private Function GetVehItemChoiceByAttributeName(ByVal AttrName As String) As WLVEH.ItemsChoiceType
        Try

            Dim oRet As WLVEH.ItemsChoiceType

            For Each oT As WLVEH.ItemsChoiceType In [Enum].GetValues(GetType(WLVEH.ItemsChoiceType))
                If oT.ToString = AttrName Then
                    oRet = oT
                End If
            Next

            Return oRet

        Catch ex As Exception
            Return WLVEH.ItemsChoiceType.aspiration
        Finally

        End Try

    End Function
    ''' <summary>
    ''' Returns the ACESAttribute whose name equals AttrName. When nothing matches, or on error, it
    ''' returns year.
    ''' </summary>
    Private Function GetAttributeByName(ByVal AttrName As String) As WLVEH.ACESAttribute
        Dim oRet As WLVEH.ACESAttribute = WLVEH.ACESAttribute.year
        Try


            For Each oT As WLVEH.ACESAttribute In [Enum].GetValues(GetType(WLVEH.ACESAttribute))
                If oT.ToString = AttrName Then
                    oRet = oT
                    Exit For
                End If
            Next

            Return oRet

        Catch ex As Exception
            Return WLVEH.ACESAttribute.year

        Finally

        End Try

    End Function
    ' Get Qualifier Value by his Name using Reflection

    Private Function GetQualifierValueByName(ByVal VDesc As WLVEH.Description, ByVal LookUpName As String) As String

        Dim result As String = ""
        Try
            Dim props() As System.Reflection.PropertyInfo
            Dim Prop As System.Reflection.PropertyInfo

            ' The match on the property name is exact and case-sensitive. The value is converted
            ' to String under Option Strict Off. If VDesc is Nothing, or the conversion fails, the
            ' inner catch returns whatever result held, usually "".
            Try
                ' Get the array of PropertyInfo objects
                props = VDesc.GetType.GetProperties()
                For Each Prop In props
                    If Prop.Name = LookUpName Then
                        result = Prop.GetValue(VDesc, Nothing)
                        Exit For
                    End If

                Next
                GetQualifierValueByName = result

            Catch ex As Exception
                GetQualifierValueByName = result
            End Try
        Finally

        End Try

    End Function

#End Region

#Region "Time Diagnostic routines"

    Private Sub ParseVehicleDescription(ByVal oVDesc As WLVEH.Description)

        Try
            If Not oVDesc Is Nothing Then


                Dim oV As WLVEH.Description = oVDesc

                oV = Nothing

            End If
        Catch ex As Exception
        End Try

    End Sub

#End Region

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        InitVehQualifiersTreeView()

    End Sub


    ''' <summary>
    ''' An empty vehicle restarts the whole search: _oVehicle is created anew and the year options
    ''' are listed. Otherwise the search resumes at the attribute reported missing. Exceptions are
    ''' swallowed, so a failed restart leaves the screen as it was.
    ''' </summary>
    Private Sub InteropUserControl_MissingVehicleInfo(ByVal oMissingQualifier As WLVEH.ACESAttribute) Handles Me.MissingVehicleInfo
        Try
            If IfVehicleIsNothing(_oVehicle) Then

                _oVehicle = New WLVEH.Vehicle

                FindVehileByACESAttribute(WLVEH.ACESAttribute.year)

                ' Index 0 is TabVehicle in full and detail modes. While the menu is in ACC mode
                ' with an empty vehicle, the current tab is kept.
                If Not MainMenuMode = eMainMenuMode.eMainMenuMode_ACC Then
                    tabMain.SelectedIndex = 0
                End If

            Else

                FindVehileByACESAttribute(oMissingQualifier)
                tabMain.SelectedIndex = 0

            End If


        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Raises the event handled above with year, which starts a fresh search when the vehicle
        ' is empty.
        RaiseEvent MissingVehicleInfo(WLVEH.ACESAttribute.year)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click


        Me.InitClientCredential("demo_user", "YOUR_PASSWORD", "", "", eRegion.eRegion_CAN, "")

    End Sub


    ''' <summary>
    ''' Scans ItemsElementName for the qualifier, indexing it over Items' length, so both arrays
    ''' must have the same length. With no match the function ends without Return and gives False.
    ''' _oVehicle.Items must not be Nothing; VehicleOK checks that before calling.
    ''' </summary>
    Private Function QualifierExist(ByVal oVehQualifier As WLVEH.ItemsChoiceType) As Boolean
        Dim i As Integer = 0
        For i = 0 To _oVehicle.Items.Length - 1
            If _oVehicle.ItemsElementName(i) = oVehQualifier Then
                Return True
            End If
        Next i

    End Function
    ''' <summary>
    ''' Returns the value of the first entry holding that qualifier, or "" when there is none.
    ''' </summary>
    Private Function GetQualifierValue(ByVal oVehQualifier As WLVEH.ItemsChoiceType) As String
        Dim i As Integer = 0
        Dim result As String = ""
        For i = 0 To _oVehicle.Items.Length - 1
            If _oVehicle.ItemsElementName(i) = oVehQualifier Then
                result = oVehicle.Items(i)
                Exit For
            End If
        Next i
        GetQualifierValue = result
    End Function
    ''' <summary>
    ''' Does the same lookup as GetQualifierValue, but on any vehicle passed in rather than on the
    ''' control's current one.
    ''' </summary>
    Private Function GetQualifierValueFrom(ByVal oVehQualifier As WLVEH.ItemsChoiceType, ByVal oV As WLVEH.Vehicle) As String
        Dim i As Integer = 0
        Dim result As String = ""
        For i = 0 To oV.Items.Length - 1
            If oV.ItemsElementName(i) = oVehQualifier Then
                result = oV.Items(i)
                Exit For
            End If
        Next i
        GetQualifierValueFrom = result
    End Function
    ''' <summary>
    ''' True when the vehicle holds no qualifier at all.
    ''' </summary>
    Friend Function IfVehicleIsNothing(ByVal oVeh As WLVEH.Vehicle) As Boolean
        Return oVeh Is Nothing OrElse oVeh.Items Is Nothing OrElse oVeh.Items.Length = 0
    End Function
    ''' <summary>
    ''' True when _oVehicle is complete: a vehicle config, or a vehicle id or year, make, model and
    ''' submodel, together with an engine base or config, and every attribute the service reported
    ''' missing (_ColMissingVehQual). Otherwise oMissingAttr gets the first attribute still missing,
    ''' in that order, for the caller to raise MissingVehicleInfo with.
    ''' </summary>
    Friend Function VehicleOK(ByRef oMissingAttr As WLVEH.ACESAttribute) As Boolean
        Dim oAttr As Object
        If IfVehicleIsNothing(_oVehicle) Then
            oMissingAttr = WLVEH.ACESAttribute.year
            Return False
        End If
        ' A vehicleConfig qualifier alone skips both the level check and the engine check.
        If Not QualifierExist(WLVEH.ItemsChoiceType.vehicleConfig) Then
            ' A vehicle id replaces the four levels but still needs an engine. For example, a
            ' vehicle with only year and make returns False with model, before the engine is
            ' checked.
            If Not QualifierExist(WLVEH.ItemsChoiceType.vehicle) Then
                For Each oAttr In New WLVEH.ACESAttribute() {WLVEH.ACESAttribute.year, WLVEH.ACESAttribute.make, WLVEH.ACESAttribute.model, WLVEH.ACESAttribute.submodel}
                    If Not QualifierExist(GetVehItemChoiceByAttributeName(oAttr.ToString)) Then
                        oMissingAttr = oAttr
                        Return False
                    End If
                Next
            End If
            ' Either engineBase or engineConfig is enough. Both tests run because And does not
            ' short-circuit, which is harmless here.
            If Not QualifierExist(WLVEH.ItemsChoiceType.engineBase) And Not QualifierExist(WLVEH.ItemsChoiceType.engineConfig) Then
                oMissingAttr = WLVEH.ACESAttribute.engineBase
                Return False
            End If
        End If
        ' Attributes the service reported as missing are checked even for a vehicleConfig. Each is
        ' mapped to its qualifier by name, and the first one absent is reported.
        If Not _ColMissingVehQual Is Nothing Then
            For Each oAttr In _ColMissingVehQual
                If Not QualifierExist(GetVehItemChoiceByAttributeName(oAttr.ToString)) Then
                    oMissingAttr = oAttr
                    Return False
                End If
            Next
        End If
        Return True
    End Function
    'After Search Reset qualifiers depending on restriction
    Public Sub ResetControls(ByVal oVehQualAttr As WLVEH.ACESAttribute)
        If oVehQualAttr = WLVEH.ACESAttribute.year Then
            cmbvY.Items.Clear()
            cmbvY.Text = ""
            cmbvMk.Items.Clear()
            cmbvMk.Text = ""
            cmbvMd.Items.Clear()
            cmbvMd.Text = ""
            cmbvSubMd.Items.Clear()
            cmbvSubMd.Text = ""
        ElseIf oVehQualAttr = WLVEH.ACESAttribute.make Then
            cmbvMk.Items.Clear()
            cmbvMk.Text = ""
            cmbvMd.Items.Clear()
            cmbvMd.Text = ""
            cmbvSubMd.Items.Clear()
            cmbvSubMd.Text = ""
        ElseIf oVehQualAttr = WLVEH.ACESAttribute.model Then
            cmbvMd.Items.Clear()
            cmbvMd.Text = ""
            cmbvSubMd.Items.Clear()
            cmbvSubMd.Text = ""
        ElseIf oVehQualAttr = WLVEH.ACESAttribute.submodel Then
            cmbvSubMd.Items.Clear()
            cmbvSubMd.Text = ""
        End If
        ' SetVehicleQualifiersMaster runs for every attribute, including those outside the four
        ' levels, for which no combo is cleared.
        SetVehicleQualifiersMaster()

    End Sub

    ''' <summary>
    ''' A value chosen in a VehicleOld combo (a MyList item from FindVehileBy): the vehicle becomes the
    ''' values chosen down to this level, and FindVehileBy lists the next level, its ResetControls
    ''' emptying the levels below. After the submodel the engine bases come in tvwVehQual. A combo
    ''' emptied by ResetControls chooses nothing.
    ''' </summary>
    Private Sub cmbvLevel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbvY.SelectedIndexChanged, cmbvMk.SelectedIndexChanged, cmbvMd.SelectedIndexChanged, cmbvSubMd.SelectedIndexChanged
        Dim oCbs() As ComboBox = {cmbvY, cmbvMk, cmbvMd, cmbvSubMd}
        Dim oQuals() As WLVEH.ItemsChoiceType = {WLVEH.ItemsChoiceType.year, WLVEH.ItemsChoiceType.make, WLVEH.ItemsChoiceType.model, WLVEH.ItemsChoiceType.submodel}
        Dim oNext() As WLVEH.ACESAttribute = {WLVEH.ACESAttribute.make, WLVEH.ACESAttribute.model, WLVEH.ACESAttribute.submodel, WLVEH.ACESAttribute.engineBase}
        ' The sender's position gives the level: 0 for year through 3 for submodel. The same
        ' position picks the qualifier to store and the attribute to list next.
        Dim i As Integer = Array.IndexOf(oCbs, sender)
        If oCbs(i).SelectedItem Is Nothing Then Exit Sub
        ClearVehicleItem(True, oQuals(0), _oVehicle)
        ' Stores the selection of every combo from year down to the changed level. For example, a
        ' new model (position 2) stores year, make and model, then lists submodels.
        For j As Integer = 0 To i
            AddVehicleQualifier(oQuals(j), CType(oCbs(j).SelectedItem, MyList).id, _oVehicle)
        Next
        FindVehileBy(oNext(i))
    End Sub
End Class
