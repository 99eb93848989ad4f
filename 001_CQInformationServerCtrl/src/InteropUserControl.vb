' Declares a COM-visible Windows Forms user control: the events it raises to a host application,
' the delegate signatures those events carry, its private working state and the child controls
' laid out on its tabs. The ComClass attribute publishes the class to COM clients under the three
' GUID constants below, and the events reach those clients through the events interface. Data
' flows outward to the host as parts sets, labour sets, inventory items and vehicle descriptions;
' ROStatusOn is the only event whose argument is ByRef, so the host can answer back. Option Strict
' Off permits late binding and implicit narrowing conversions throughout the class.
Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports Microsoft.VisualBasic.Collection

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<ComClass(InteropUserControl.ClassId, InteropUserControl.InterfaceId, InteropUserControl.EventsId)> _
Partial Public Class InteropUserControl

    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Each event is raised with RaiseEvent; when the host has attached no handler, raising it does
    ''' nothing, so the control behaves the same with or without a listener.
    ''' </summary>
    Public Event OrderConfirmation As OrderConfirmationEventHandler
    Public Event GetInventoryItem As GetInventoryItemEventHandler
    Public Event PlacePartsOnRO As PlacePartsOnROEventHandler
    Public Event PlaceLabourOnRO As PlaceLabourOnROEventHandler
    Public Event SaveVehicleData As SaveVehicleDataEventHandler
    Public Event ExitCatalog As ExitCatalogEventHandler
    Public Event DetailViewItemChecked As DetailViewItemCheckedEventHandler
    Public Event VehicleDescChanged As VehicleDescChangedEventHandler
    Public Event ROStatusOn As ROStatusOnEventHandler
    Public Event InsertItemFromInventory As InsertItemFromInventoryEventHandler
    ''' <summary>
    ''' Shadows hides the inherited Control.Click for callers that see the type as
    ''' InteropUserControl, and this parameterless version is the one COM clients receive; code
    ''' holding a plain Control reference still binds to the base event with sender and EventArgs.
    ''' </summary>
    Public Shadows Event Click As ClickEventHandler

    ''' <summary>
    ''' Each delegate fixes the signature of its matching event, so changing a parameter here
    ''' changes the COM events interface that hosts are compiled against.
    ''' </summary>
    Public Delegate Sub OrderConfirmationEventHandler(ByVal oPartsSet As PartsItemsSet)
    ' The host fills the prices, margins, stock and sales class into the item it is handed.
    Public Delegate Sub GetInventoryItemEventHandler(ByVal oPartItem As PartInvItem)
    ''' <summary>
    ''' Parts bound for the repair order go out as one PartsItemsSet, so a single raise can carry
    ''' several parts at once.
    ''' </summary>
    Public Delegate Sub PlacePartsOnROEventHandler(ByVal oPartsSet As PartsItemsSet)
    ''' <summary>
    ''' Labour lines travel separately from parts, as a LabItemsSet, so a host can file the two
    ''' differently.
    ''' </summary>
    Public Delegate Sub PlaceLabourOnROEventHandler(ByVal oLabSet As LabItemsSet)
    Public Delegate Sub SaveVehicleDataEventHandler()
    Public Delegate Sub ExitCatalogEventHandler()
    Public Delegate Sub DetailViewItemCheckedEventHandler(ByVal oPartsSet As PartsItemsSet)
    ''' <summary>
    ''' Only the new description text is passed, so a host needing more vehicle detail must read it
    ''' from the control itself.
    ''' </summary>
    Public Delegate Sub VehicleDescChangedEventHandler(ByVal sVehDesc As String)
    ' ByRef: the host answers on each timer tick whether a repair order is open, which sets
    ' bEnableROExport.
    Public Delegate Sub ROStatusOnEventHandler(ByRef bROStatus As Boolean)
    ''' <summary>
    ''' Shares the PartInvItem signature of GetInventoryItem but carries the opposite direction of
    ''' intent: an inventory item to be inserted rather than one to be priced.
    ''' </summary>
    Public Delegate Sub InsertItemFromInventoryEventHandler(ByVal oPartItem As PartInvItem)
    Public Delegate Sub ClickEventHandler()


    ''' <summary>
    ''' False by default until the first answer arrives, so anything gated on it starts disabled.
    ''' </summary>
    Dim bEnableROExport As Boolean
    'Profile DB (Web Service) Helper elements

    Dim DoNotActivateTab As Boolean

    'Service calls Authentication Process

    Dim _OperationMode As eOperationMode
    Const _ModName As String = "ELTEFEN Information Server"
    Dim _VehRegion As String
    ''' <summary>
    ''' A Boolean flag defaulting to False, meaning searching is allowed unless something explicitly
    ''' sets it.
    ''' </summary>
    Dim _DoNotSearch As Boolean
    Dim _PartsDisplayView As ePartsDisplayView

    'Vehicle Info

    Dim oPartItemsSet As PartsItemsSet
    ''' <summary>
    ''' An array declared without bounds is Nothing until it is assigned or ReDim'd, so any reader
    ''' must test for Nothing before taking its length or indexing it.
    ''' </summary>
    Dim _oPartOrder() As WLOS.Part
    Dim _LaborString_US_CAN As String

    Dim _OrderConfirmation As WLOS.Confirmation
    ''' <summary>
    ''' Like the part array, this stays Nothing until filled, and its length need not match the
    ''' number of parts ordered unless the filling code keeps them in step.
    ''' </summary>
    Dim _OrderedQuantity() As WLOS.OrderedQuantity
    ''' <summary>
    ''' Strings default to Nothing rather than an empty string, so appending or comparing must allow
    ''' for that.
    ''' </summary>
    Dim _OrderMemo As String

    Dim _Devmode As Boolean

    ''' <summary>
    ''' A VB Collection is 1-based and keyed by strings, and it is Nothing until created with New,
    ''' so adding to it first requires an instance.
    ''' </summary>
    Dim _SaveVehicleQualifiers As Microsoft.VisualBasic.Collection

    Dim _Version As String

    ''' <summary>
    ''' Nothing until assigned, like the other unbounded arrays in this class.
    ''' </summary>
    Dim F1() As WLFS.Feature

    Dim _connectionString As String

    ''' <summary>
    ''' These three GUIDs identify the class, its interface and its events interface to COM; they
    ''' must remain constant and distinct, because changing any one makes the registered type look
    ''' new to existing clients.
    ''' </summary>
    Public Const ClassId As String = "811a171a-91bc-45b1-bade-4edcd343b857"
    Public Const InterfaceId As String = "8998d2d6-78bc-4105-b29d-9a4ee835cd3d"
    Public Const EventsId As String = "482a53b0-5299-4564-8b76-3e80c7d9b5d2"

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only when Dispose is called explicitly; managed members are touched
        ' then and not from the finalizer path, where they may already be collected.
        If disposing Then
            ' components stays Nothing when the designer created no component needing the
            ' container, so the check avoids a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs in both cases, releasing the window handle and the child controls
        ' owned by the UserControl.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind methods to these controls' events, and Friend exposes
    ''' them within the assembly only, not to COM clients.
    ''' </summary>
    Friend WithEvents SplitContainerMain As System.Windows.Forms.SplitContainer
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents TabOrderTest As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMemo As System.Windows.Forms.TextBox
    Friend WithEvents RadioButtonStock As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonRegular As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxPurchaseOrder As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ButtonOrder As System.Windows.Forms.Button
    Friend WithEvents LabelFeatures As System.Windows.Forms.Label
    Friend WithEvents LabelServingStores As System.Windows.Forms.Label
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPartNumber4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLineCode4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPartNumber3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLineCode3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPartNumber2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLineCode2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPartNumber1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLineCode1 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonGetPriceAvailability As System.Windows.Forms.Button
    Friend WithEvents ButtonGetLegacyCF As System.Windows.Forms.Button
    Friend WithEvents ButtonGetServingStores As System.Windows.Forms.Button
    Friend WithEvents ButtonGetFeatures As System.Windows.Forms.Button
    Friend WithEvents TabVehicle1 As System.Windows.Forms.TabPage
    Friend WithEvents TabCategory As System.Windows.Forms.TabPage
    Friend WithEvents TabLabour As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The four vehicle combo boxes for year, make, model and submodel are separate controls, so
    ''' each can handle its own selection change.
    ''' </summary>
    Friend WithEvents cmbvMd As System.Windows.Forms.ComboBox
    Friend WithEvents cmbvSubMd As System.Windows.Forms.ComboBox
    Friend WithEvents cmbvMk As System.Windows.Forms.ComboBox
    Friend WithEvents cmbvY As System.Windows.Forms.ComboBox
    Friend WithEvents tvwVehQual As System.Windows.Forms.TreeView
    Friend WithEvents lblvMk As System.Windows.Forms.Label
    Friend WithEvents lblvMd As System.Windows.Forms.Label
    Friend WithEvents lblvSubMd As System.Windows.Forms.Label
    Friend WithEvents lblvY As System.Windows.Forms.Label
    Friend WithEvents lblVehQualifiers As System.Windows.Forms.Label
    Friend WithEvents SplitContainerCat As System.Windows.Forms.SplitContainer
    Friend WithEvents lblVehSelected As System.Windows.Forms.Label
    Friend WithEvents TabSpecs As System.Windows.Forms.TabPage
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents tvwMainMenu As System.Windows.Forms.TreeView
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents TabRepair As System.Windows.Forms.TabPage
    Friend WithEvents TabTSB As System.Windows.Forms.TabPage
    Friend WithEvents cmdExport As System.Windows.Forms.Button
    Friend WithEvents SplitContainerLab As System.Windows.Forms.SplitContainer
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents TabOrder As System.Windows.Forms.TabPage
    Friend WithEvents lblOrderTotal As System.Windows.Forms.Label
    Friend WithEvents txtOrderTotal As System.Windows.Forms.TextBox
    Friend WithEvents cmdConfirm As System.Windows.Forms.Button
    Friend WithEvents cmdPlaceOrderItemsOnRO As System.Windows.Forms.Button
    Friend WithEvents cmdConfirmAndPlaceOnRo As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents RadButtonStock As System.Windows.Forms.RadioButton
    Friend WithEvents RadButtonRegular As System.Windows.Forms.RadioButton
    Friend WithEvents txtPurchaseOrder As System.Windows.Forms.TextBox
    Friend WithEvents lblPurchaseOrder As System.Windows.Forms.Label
    Friend WithEvents lblOrder As System.Windows.Forms.Label
    Friend WithEvents cmdDismissOrder As System.Windows.Forms.Button
    Friend WithEvents TabVehicle As System.Windows.Forms.TabPage
    Friend WithEvents lblSelectQualifier As System.Windows.Forms.Label
    Friend WithEvents lblFuel As System.Windows.Forms.Label
    Friend WithEvents lblDrive As System.Windows.Forms.Label
    Friend WithEvents lblEng As System.Windows.Forms.Label
    Friend WithEvents lblSubMd As System.Windows.Forms.Label
    Friend WithEvents lblMd As System.Windows.Forms.Label
    Friend WithEvents lblMk As System.Windows.Forms.Label
    Friend WithEvents lblYr As System.Windows.Forms.Label
    Friend WithEvents lblStore As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox whose Items may hold any object, so whatever is listed here is shown through its
    ''' ToString text.
    ''' </summary>
    Friend WithEvents cmbStores As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents panelSearch As System.Windows.Forms.Panel
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents picLogoMn As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdResetVehicle As System.Windows.Forms.Button
    Friend WithEvents lblExit As System.Windows.Forms.Label
    Friend WithEvents picExit As System.Windows.Forms.PictureBox
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A single ContextMenuStrip carries the add-to-repair-order, add-to-order, part-detail,
    ''' inventory-insert and pricing commands, so they share one menu.
    ''' </summary>
    Friend WithEvents ctnMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemAddPartsToRO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemAddLabourToRO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemAddPartsToOrder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPartDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can touch controls
    ''' directly without Invoke; it does not run while that thread is blocked.
    ''' </summary>
    Friend WithEvents TimerROStatus As System.Windows.Forms.Timer
    Friend WithEvents GBoxVehQ As System.Windows.Forms.GroupBox
    Friend WithEvents lstVehQualifiers As System.Windows.Forms.ListView
    Friend WithEvents grbPanel2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' DataGridView columns may be bound or added in code, so column order and width here are what
    ''' the preserve-width and preserve-position checkboxes refer to.
    ''' </summary>
    Friend WithEvents grdPV As System.Windows.Forms.DataGridView
    Friend WithEvents grbPanel1 As System.Windows.Forms.GroupBox
    Friend WithEvents tvwCat As System.Windows.Forms.TreeView
    Friend WithEvents grbOrder As System.Windows.Forms.GroupBox
    Friend WithEvents grdOrder As System.Windows.Forms.DataGridView
    Friend WithEvents MenuItemInsertPartFromInventory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblCatInfoSel As System.Windows.Forms.Label
    Friend WithEvents lblPartsSearchNote As System.Windows.Forms.Label
    Friend WithEvents lblPartsSearchNoteInterch As System.Windows.Forms.Label

    Friend WithEvents grbPanel1Lab As System.Windows.Forms.GroupBox
    Friend WithEvents grbPanel2Lab As System.Windows.Forms.GroupBox
    Friend WithEvents grbPanel1Specs As System.Windows.Forms.GroupBox
    Friend WithEvents tvwSpecs As System.Windows.Forms.TreeView
    Friend WithEvents lblSpecs As System.Windows.Forms.Label
    Friend WithEvents grdSpec As System.Windows.Forms.DataGridView
    Friend WithEvents MenuItemPriceAndAvailability As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' CheckBox Checked defaults to False unless set at design time or from settings.
    ''' </summary>
    Friend WithEvents chkDetViewExpCond As System.Windows.Forms.CheckBox
    Friend WithEvents PanSettings As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkShowAICols As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowCQPricing As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreserveColWidth As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Settings checkboxes are separate from the Apply button, so a changed checkbox need not take
    ''' effect until the button's handler reads it.
    ''' </summary>
    Friend WithEvents cmdApplySettings As System.Windows.Forms.Button
    Friend WithEvents lblSettings As System.Windows.Forms.Label
    Friend WithEvents ToolStripViewSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuShowHideDALLANORColumnsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuShowHideLORDARELPricingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkPreserveColPos As System.Windows.Forms.CheckBox
    Friend WithEvents TabVehInfo As System.Windows.Forms.TabPage
    Friend WithEvents grbVehInfo As System.Windows.Forms.GroupBox
    Friend WithEvents grdVehInfo As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' CheckedListBox tracks checked items separately from the selected item, so the export list is
    ''' read through its checked collection, not its selection.
    ''' </summary>
    Friend WithEvents chkCustomExportList As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkUsePartsDesc As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label

End Class
