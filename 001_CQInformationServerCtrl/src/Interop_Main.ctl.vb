' Implements an interop-ready Windows Forms user control for a parts catalog that talks to part,
' category, vehicle and order services through proxies created with the control. The constructor
' builds the designer UI, fills the main-menu tree and loads persisted user settings into the
' option checkboxes. InitClientCredential must then set up the credential token, store and system
' id, and runs the policy, feature and serving-store lookups in that order. Window messages and
' child-control hooks are turned into Enter, Leave and Validating events for the host. Raising
' CloseAndExitCatalog saves settings, drops session state and service references, and ends by
' raising ExitCatalog.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography
Imports System.Xml.XPath
Imports Microsoft.Web.Services3
Imports Microsoft.Web.Services3.Messaging
Imports Microsoft.Web.Services3.Addressing
Imports Microsoft.Web.Services3.Referral
Imports Microsoft.Web.Services3.Policy
Imports Microsoft.Web.Services3.Security.Tokens
Partial Public Class InteropUserControl
    Inherits System.Windows.Forms.UserControl

#Region "Events Event"
    ''' <summary>
    ''' A disabled control swallows clicks, so the host never receives Click while Enabled is False.
    ''' </summary>
    Private Sub InteropUserControl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        If Enabled = False Then Return
        RaiseEvent Click()
    End Sub
    'Release all resources used in the ActiveX Control when the program is exited

    Private Sub InteropUserControl_CloseAndExitCatalog() Handles Me.CloseAndExitCatalog
        '' Save custom parts export setting
        SetPartsCustomExport()
        ' Column widths and display order are written to settings only when the user opted in
        ' through the matching flags, and before My.Settings.Save persists everything.
        If My.Settings.PRESERVECOLWIDTH Then SetPartsViewColumnWidth()
        If My.Settings.PRESERVECOLPOS Then SetPartsViewColumnDisplayIndex()
        '' Save user settings if any have changed
        My.Settings.Save()
        'Save Vehicle Qualifier
        _SaveVehicleQualifiers = Nothing
        ' After this the vehicle qualifier collections are Nothing, not the empty Collections the
        ' constructor makes, so code running after exit cannot assume they exist; the view mode
        ' goes back to the constructor's grid default.
        _ColMissingVehQual = Nothing
        _OrderConfirmation = Nothing
        _OrderedQuantity = Nothing
        _PartsDisplayView = ePartsDisplayView.ePartsDisplayView_GridView
        _VehDescription = Nothing

        _ReqItemTypeType = Nothing
        _oFSDescription = Nothing
        _oCategory = Nothing
        _oRespItems = Nothing
        _oCatRes = Nothing
        oPartItemsSet = Nothing
        _oPart = Nothing
        ' Assigning Nothing to the WithEvents service fields also detaches their Handles-clause
        ' handlers, so no service event reaches this control after exit.
        oFrm = Nothing
        oPartS = Nothing
        oCatS = Nothing
        oVehS = Nothing
        oOrderS = Nothing
        ' ExitCatalog is raised last, so the host is notified only after settings are saved and
        ' state is cleared.
        RaiseEvent ExitCatalog()
    End Sub

    ''' <summary>
    ''' Unlike Click, DoubleClick is forwarded as DblClick even when the control is disabled.
    ''' </summary>
    Private Sub InteropUserControl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        RaiseEvent DblClick()
    End Sub
#End Region

#Region "Events"
#Region "General"
    '.........................................................................................
    '.........................................................................................
    '.........................................................................................
    '.........................................................................................
    '.........................................................................................
    Public Event DblClick As DblClickEventHandler
    ''' <summary>
    ''' DblClick carries no arguments; hosts learn only that a double click happened.
    ''' </summary>
    Public Delegate Sub DblClickEventHandler()

    Public ReadOnly Property Version() As String
        Get
            Return _Version
        End Get
    End Property
    Public Property OperationMode() As eOperationMode
        Get
            Return _OperationMode
        End Get
        Set(ByVal value As eOperationMode)
            _OperationMode = value
            ' Setting the mode does more than store it: the UI is reconfigured at once, always
            ' with the search-catalog action.
            SetUIByOperationMode(value, eCatAction.eCatAction_Search_CAT)
        End Set
    End Property

    'Read the Visibility of the Control
    Public Shadows Property Visible() As Boolean
        Get
            ' Visible and Enabled just pass through to the base control; Shadows makes them
            ' members declared on this class instead of inherited ones.
            Return MyBase.Visible
        End Get
        Set(ByVal Value As Boolean)
            MyBase.Visible() = Value
        End Set
    End Property
    'Read / write the Enable of the Control
    Public Shadows Property Enabled() As Boolean
        Get
            Return MyBase.Enabled
        End Get
        Set(ByVal Value As Boolean)
            MyBase.Enabled() = Value
        End Set
    End Property
    Public Property ForegroundColor() As Integer
        Get
            ' Colors cross the interop boundary as OLE color integers, converted both ways by
            ' ActiveXControlHelpers.
            Return ActiveXControlHelpers.GetOleColorFromColor(ForeColor)
        End Get
        Set(ByVal newValue As Integer)
            ForeColor = ActiveXControlHelpers.GetColorFromOleColor(newValue)
        End Set
    End Property
    Public Property BackgroundColor() As Integer
        Get
            Return ActiveXControlHelpers.GetOleColorFromColor(BackColor)
        End Get
        Set(ByVal newValue As Integer)
            BackColor = ActiveXControlHelpers.GetColorFromOleColor(newValue)
        End Set
    End Property
    Public Overrides Property BackgroundImage() As System.Drawing.Image
        Get
            ' The getter always returns Nothing and the setter always clears the base image; a
            ' non-null value only shows an information box.
            Return Nothing
        End Get
        Set(value As System.Drawing.Image)
            If value IsNot Nothing Then
                MsgBox("Setting the background image of an Interop UserControl is not supported, please use a PictureBox instead.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            End If
            MyBase.BackgroundImage = Nothing
        End Set
    End Property
    Public Sub OverwriteMainMenuMode(ByVal oMainMenuMode As eMainMenuMode)
        ' DoNotActivateTab is already True by the time SetMainMode runs.
        DoNotActivateTab = True
        SetMainMode(oMainMenuMode, False, True, True)
    End Sub
    Public Overrides Sub Refresh()
        ' Adds no behavior beyond the base Refresh.
        MyBase.Refresh()
    End Sub
    Private Sub UserControl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        ActiveXControlHelpers.HandleFocus(Me)
    End Sub

#End Region

#Region "Constructor"
    Public Sub New()
        ' InitializeComponent must run before the following lines, because the tree views and
        ' checkboxes they touch are created there.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Both collections start empty so later code can add to them without a null check.
        _ColMissingVehQual = New Collection
        _SaveVehicleQualifiers = New Collection
        ' VB field initializers run before the constructor body, so oFontBold already exists; all
        ' four tree views share that single font instance.
        tvwVehQual.Font = oFontBold
        tvwCat.Font = oFontBold
        tvwLab.Font = oFontBold
        tvwPartsViewDet.Font = oFontBold
        InitializeMainMenu()
        SetVehicleQualifiersMaster()
        '.................. Parts View Default
        _PartsDisplayView = ePartsDisplayView.ePartsDisplayView_GridView
        ' The menu is filled before the default catalog mode is chosen.
        MainMenuMode = eMainMenuMode.eMainMenuMode_CAT
        '.................. version number
        Me._Version = My.Application.Info.Version.ToString
        '.................. UseSideBarResultTreeView
        UseSideBarResultTreeView = eCQSB_TVW_RESULTS.eCQSB_TVW_RESULTS_EXP
        ' Checkboxes are seeded from persisted settings; the same settings decide what the exit
        ' handler saves.
        chkShowAICols.Checked = My.Settings.DISPLAYAICOLS
        chkShowCQPricing.Checked = My.Settings.DISPLAYCQPRICING
        chkPreserveColWidth.Checked = My.Settings.PRESERVECOLWIDTH
        chkPreserveColPos.Checked = My.Settings.PRESERVECOLPOS
        '' Get the Custom Export Preference
        GetPartsCustomExport()
        chkUsePartsDesc.Checked = My.Settings.USEPARTDESCRIPTION
        ' OnCreateControl is called directly and the status timer starts; EnableVisualStyles is
        ' applied during control construction, then DoEvents pumps pending window messages before
        ' the constructor returns.
        OnCreateControl()
        TimerROStatus.Enabled = True
        '' Activate User Control Recursive Create Control
        Application.EnableVisualStyles()
        Application.DoEvents()
    End Sub
#End Region

#End Region

    ''' <summary>
    ''' The override requires callers to hold unmanaged-code permission, checked at link time.
    ''' </summary>
    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.LinkDemand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' When the window gets focus, Enter is raised by hand so the host-driven focus change
        ' produces the managed Enter event.
        If m.Msg = &H7 Then   'WM_SETFOCUS
            OnEnter(New System.EventArgs)
        Else
            If m.Msg = &H210 Then
                '.................. WM_PARENTNOTIFY
                If ((m.WParam.ToInt32) = 513) OrElse ((m.WParam.ToInt32) = 516) Then
                    ' For the two WParam values 513 and 516, Enter is raised only when focus is
                    ' not already inside the control, which avoids a duplicate Enter.
                    If Me.ContainsFocus = False Then OnEnter(New System.EventArgs)
                End If
            End If
            If m.Msg = &H2 Then
                ' Message &H2 disposes the control once; the IsDisposed and Disposing checks stop
                ' a second Dispose.
                If (Me.IsDisposed = False) AndAlso (Me.Disposing = False) Then
                    Me.Dispose()
                End If
            End If
        End If

        ' Every message, including those handled above, still reaches the base WndProc.
        MyBase.WndProc(m)
    End Sub
    Private Sub InteropUserControl_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        ' Every child added gets its handlers wired to ValidationHandler, which drives the
        ' control-level Leave and Validating sequence.
        ActiveXControlHelpers.WireUpHandlers(e.Control, AddressOf ValidationHandler)
    End Sub
    Friend Sub ValidationHandler(ByVal sender As Object, ByVal e As EventArgs)
        ' Focus that is still inside the control means focus only moved between children, so
        ' nothing is raised.
        If Me.ContainsFocus Then Return

        Me.OnLeave(e)
        ' With CausesValidation False only Leave fires; for example, tabbing from a child text box
        ' to the host raises Leave, then Validating, and if a handler sets Cancel the active child
        ' is focused again instead of Validated firing.
        If (Me.CausesValidation = True) Then
            Dim c As New CancelEventArgs()
            Me.OnValidating(c)
            If (c.Cancel = True) AndAlso (Not (Me.ActiveControl Is Nothing)) Then
                Me.ActiveControl.Focus()
            Else
                Me.OnValidated(e)
            End If
        End If

    End Sub
    '.........................................................................................
    '.........................................................................................

    Private Event MissingVehicleInfo As MissingVehicleInfoEventHandler
    Private Event GetVehicleDescriptionForDisplay As GetVehicleDescriptionForDisplayEventHandler
    Private Event ShowHideTab As ShowHideTabEventHandler

    ''' <summary>
    ''' Raising this private event runs this class's own cleanup handler.
    ''' </summary>
    Private Event CloseAndExitCatalog As CloseAndExitCatalogEventHandler
    ''' <summary>
    ''' Backing field for VehicleACESOptions.
    ''' </summary>
    Private _oVehicleACESOptions As WLVEH.ACESOptions
    Private Event ShowOrder As ShowOrderEventHandler 'Show order form & closing of Control
    ' Raised with the vehicle attribute the catalog still needs (VehicleOK, service faults).
    Private Delegate Sub MissingVehicleInfoEventHandler(ByVal oMissingQualifier As WLVEH.ACESAttribute)
    Private Delegate Sub GetVehicleDescriptionForDisplayEventHandler(ByVal oDesc As WLVEH.Description)
    Private Delegate Sub ShowHideTabEventHandler(ByVal oTab As System.Windows.Forms.TabPage)
    Private Delegate Sub CloseAndExitCatalogEventHandler()
    Private Delegate Sub ShowOrderEventHandler()
    Public Property DevMode() As Boolean
        Get
            Return _Devmode
        End Get
        Set(ByVal Value As Boolean)
            _Devmode = Value
        End Set
    End Property
    ''' <summary>
    ''' These private wrappers only read and write their backing fields.
    ''' </summary>
    Private Property oRespItems() As WLPART.Items
        Get
            Return _oRespItems
        End Get
        Set(ByVal value As WLPART.Items)
            _oRespItems = value
        End Set
    End Property
    Private Property oCategory() As WLCAT.Category
        Get
            Return _oCategory
        End Get
        Set(ByVal value As WLCAT.Category)
            _oCategory = value
        End Set
    End Property
    Private Property VehicleACESOptions() As WLVEH.ACESOptions
        Get
            Return _oVehicleACESOptions
        End Get
        Set(ByVal value As WLVEH.ACESOptions)
            _oVehicleACESOptions = value
        End Set
    End Property
    ''' <summary>
    ''' The backing field starts as an empty string but is set to Nothing on exit.
    ''' </summary>
    Public Property VehDescription() As String
        Get
            Return _VehDescription
        End Get
        Set(ByVal value As String)
            _VehDescription = value
        End Set
    End Property
    Private Property PartsDisplayView() As ePartsDisplayView
        Get
            Return _PartsDisplayView
        End Get
        Set(ByVal value As ePartsDisplayView)
            _PartsDisplayView = value
        End Set
    End Property
    Public Property StoreId() As String
        Get
            Return _StoreId
        End Get
        Set(ByVal value As String)
            _StoreId = value
        End Set
    End Property
    Public Property VehRegion() As String
        Get
            Return _VehRegion
        End Get
        Set(ByVal value As String)
            _VehRegion = value
        End Set
    End Property
    Public Property oVehicle() As WLVEH.Vehicle
        Get
            Return _oVehicle
        End Get
        Set(ByVal value As WLVEH.Vehicle)
            _oVehicle = value
        End Set
    End Property
    Public Property oFSDescription() As WLVEH.Description
        Get
            Return _oFSDescription
        End Get
        Set(ByVal value As WLVEH.Description)
            _oFSDescription = value
        End Set
    End Property
    Public Property ConnectionString() As String
        Get
            Return _connectionString
        End Get
        Set(ByVal value As String)
            _connectionString = value
        End Set
    End Property
    ''' <summary>
    ''' Fonts are created once per control instance and shared by the controls that use them.
    ''' </summary>
    Dim oFontHdr As New Font("Arial", 10, FontStyle.Bold)
    Dim oFontBold As New Font("Tahoma", 9, FontStyle.Bold)
    Dim oFontReg As New Font("Tahoma", 9, FontStyle.Regular)
    Dim Pref_HDRAttr As String = "HDRATR:"
    Dim Pref_Attr As String = "ATR:"
    Dim Pref_ChType As String = "CHT:"

#Region "MainMenu"

#Region "Variables & Const"
    ''' <summary>
    ''' Proxies are built with the control; WithEvents allows Handles clauses to bind to their
    ''' events.
    ''' </summary>
    Private WithEvents oPartS As New WLPART.PartService
    Private WithEvents oCatS As New WLCAT.CategoryService
    Private WithEvents oVehS As New WLVEH.VehicleService
    Private WithEvents oOrderS As New WLOS.OrderService
    ''' <summary>
    ''' Overwritten with the caller's value by InitClientCredential.
    ''' </summary>
    Public SystemID As String = "urn:uuid:00000000-0000-0000-0000-000000000000"
#End Region

#Region "Properties"
    ''' <summary>
    ''' Holds the credential token; it is Nothing until InitClientCredential succeeds in creating
    ''' it.
    ''' </summary>
    Dim UT1 As UsernameToken
    ''' <summary>
    ''' When GetServingStores leaves this non-empty, it takes the place of the store number passed
    ''' to InitClientCredential.
    ''' </summary>
    Dim DefaultStoreID As String = ""
    Private PORequired As Boolean = False
    Private _VehDescription As String = ""

#End Region

#Region "get URLs for Services"

    ''' <summary>
    ''' Fills the item-type filter for a catalog action, and ReDim without Preserve discards the
    ''' previous contents. Search_Parts gives 9 entries (A through VSD, then NA), Accessories swaps
    ''' A for NA in 8 entries, and Search_Lab gives the single entry L.
    ''' </summary>
    Private Sub SetReqItemTypeType(ByVal eCatAction As eCatAction)
        Try
            ' Catalog and Search_CAT produce identical arrays; FindProducts and Interchange leave
            ' the array as it was, which after exit is Nothing.
            Select Case eCatAction
                Case eCatAction.eCatAction_Accessories
                    ReDim _ReqItemTypeType(7)
                    _ReqItemTypeType(0) = WLCAT.ItemTypeType.NA
                    _ReqItemTypeType(1) = WLCAT.ItemTypeType.L
                    _ReqItemTypeType(2) = WLCAT.ItemTypeType.REC
                    _ReqItemTypeType(3) = WLCAT.ItemTypeType.REP
                    _ReqItemTypeType(4) = WLCAT.ItemTypeType.S
                    _ReqItemTypeType(5) = WLCAT.ItemTypeType.T
                    _ReqItemTypeType(6) = WLCAT.ItemTypeType.TSB
                    _ReqItemTypeType(7) = WLCAT.ItemTypeType.VSD
                Case eCatAction.eCatAction_Catalog
                    ReDim _ReqItemTypeType(7)
                    _ReqItemTypeType(0) = WLCAT.ItemTypeType.A
                    _ReqItemTypeType(1) = WLCAT.ItemTypeType.L
                    _ReqItemTypeType(2) = WLCAT.ItemTypeType.REC
                    _ReqItemTypeType(3) = WLCAT.ItemTypeType.REP
                    _ReqItemTypeType(4) = WLCAT.ItemTypeType.S
                    _ReqItemTypeType(5) = WLCAT.ItemTypeType.T
                    _ReqItemTypeType(6) = WLCAT.ItemTypeType.TSB
                    _ReqItemTypeType(7) = WLCAT.ItemTypeType.VSD
                Case eCatAction.eCatAction_FindProducts
                Case eCatAction.eCatAction_Interchange
                Case eCatAction.eCatAction_Search_CAT
                    ReDim _ReqItemTypeType(7)
                    _ReqItemTypeType(0) = WLCAT.ItemTypeType.A
                    _ReqItemTypeType(1) = WLCAT.ItemTypeType.L
                    _ReqItemTypeType(2) = WLCAT.ItemTypeType.REC
                    _ReqItemTypeType(3) = WLCAT.ItemTypeType.REP
                    _ReqItemTypeType(4) = WLCAT.ItemTypeType.S
                    _ReqItemTypeType(5) = WLCAT.ItemTypeType.T
                    _ReqItemTypeType(6) = WLCAT.ItemTypeType.TSB
                    _ReqItemTypeType(7) = WLCAT.ItemTypeType.VSD
                Case eCatAction.eCatAction_Search_Parts
                    ReDim _ReqItemTypeType(8)
                    _ReqItemTypeType(0) = WLCAT.ItemTypeType.A
                    _ReqItemTypeType(1) = WLCAT.ItemTypeType.L
                    _ReqItemTypeType(2) = WLCAT.ItemTypeType.REC
                    _ReqItemTypeType(3) = WLCAT.ItemTypeType.REP
                    _ReqItemTypeType(4) = WLCAT.ItemTypeType.S
                    _ReqItemTypeType(5) = WLCAT.ItemTypeType.T
                    _ReqItemTypeType(6) = WLCAT.ItemTypeType.TSB
                    _ReqItemTypeType(7) = WLCAT.ItemTypeType.VSD
                    _ReqItemTypeType(8) = WLCAT.ItemTypeType.NA
                Case eCatAction.eCatAction_Search_Lab
                    ReDim _ReqItemTypeType(0)
                    _ReqItemTypeType(0) = WLCAT.ItemTypeType.L
            End Select
        Catch Ex As Exception
            ' Errors are only displayed, never rethrown to the caller.
            DisplayErrorMessage(Ex.Message.ToString)
        End Try
    End Sub

    'call to get Main Menu
    Private Sub InitializeMainMenu()
        ' Rebuilds the menu from scratch; each root node is keyed by its enum name and tagged with
        ' its enum value, and Clear makes a rerun replace nodes rather than duplicate them.
        Dim oParentNode As TreeNode = Nothing
        With tvwMainMenu
            .Nodes.Clear()
            oParentNode = .Nodes.Add(eMainMenuMode.eMainMenuMode_CAT.ToString(), "Catalog")
            oParentNode.Tag = eMainMenuMode.eMainMenuMode_CAT
            oParentNode = .Nodes.Add(eMainMenuMode.eMainMenuMode_ACC.ToString(), "Accessories, Tools")
            oParentNode.Tag = eMainMenuMode.eMainMenuMode_ACC
            oParentNode = .Nodes.Add(eMainMenuMode.eMainMenuMode_INTER.ToString(), "Interchange")
            oParentNode.Tag = eMainMenuMode.eMainMenuMode_INTER
            oParentNode = .Nodes.Add(eMainMenuMode.eMainMenuMode_SRCH_PART.ToString(), "Search")
            oParentNode.Tag = eMainMenuMode.eMainMenuMode_SRCH_PART
            oParentNode = .Nodes.Add(eMainMenuMode.eMainMenuMode_LAB.ToString(), "Labour")
            oParentNode.Tag = eMainMenuMode.eMainMenuMode_LAB
            oParentNode = .Nodes.Add(eMainMenuMode.eMainMenuMode_SETT.ToString(), "Settings")
            oParentNode.Tag = eMainMenuMode.eMainMenuMode_SETT
            ' Only the last node added, Settings, is expanded.
            oParentNode.Expand()
        End With
    End Sub
#End Region

    ''' <summary>
    ''' Reports failure through the return value and errRetMsg rather than exceptions; the three
    ''' lookups run in a fixed order after the token and ids are set.
    ''' </summary>
    Public Function InitClientCredential(ByVal AccUsrName As String, ByVal AccUsrPsw As String, _
                                         ByVal _SystemID As String, _
                                         Optional ByVal StoreNum As String = "", _
                                         Optional ByVal nRegion As eRegion = eRegion.eRegion_CAN, _
                                         Optional ByRef errRetMsg As String = "") As Boolean
        Try
            '' Create the Password as Usernametoken
            UT1 = New UsernameToken(AccUsrName, AccUsrPsw, PasswordOption.SendHashed)
            _StoreId = StoreNum
            SystemID = _SystemID
            '' Create the policy to be evaluated
            CreateClientPolicy()
            '' Get the features of the ACES web services that this client belong to (Parts, CAT)
            GetFeatures()
            '' If the Client is associated into a store
            GetServingStores()
            ' A default store found by the serving-store lookup overrides StoreNum.
            If DefaultStoreID <> String.Empty Then
                _StoreId = DefaultStoreID
            End If

            ' Only eRegion_CAN gets the spelling "Labour"; any other region gets "Labor", which
            ' also becomes the tab caption.
            If nRegion = eRegion.eRegion_CAN Then
                _LaborString_US_CAN = "Labour"
            Else
                _LaborString_US_CAN = "Labor"
            End If
            TabLabour.Text = _LaborString_US_CAN
            Return True
        Catch ex As Exception
            ' On failure, fields set before the exception (token, store id, system id) keep their
            ' new values.
            errRetMsg = "Unable to Initiate Client's Credential: " & ex.Message.ToString
            Return False
        End Try

    End Function
#End Region

End Class 'InteropUserControl
