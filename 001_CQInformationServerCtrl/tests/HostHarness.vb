Imports System.Net
Imports System.Reflection
Imports System.Threading

' The control as the example host joins it: a form holding it, signed in through InitClientCredential,
' against the web services' stand-in (stubs/CatalogService) started here on 127.0.0.1. Each test runs
' on its own UI thread; the dialogs the control opens are answered and their texts kept.
Public Class CatalogServiceFixture
    Implements IDisposable

    Private ReadOnly oService As Process

    Public Sub New()
        Dim oListener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        oListener.Start()
        Dim iPort As Integer = CType(oListener.LocalEndpoint, IPEndPoint).Port
        oListener.Stop()
        oService = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CatalogService.exe") & """ " & iPort) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        oService.StandardOutput.ReadLine()
        ' The proxies keep their fixed URLs; the requests go through this machine's stand-in.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & iPort)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        oService.Kill()
    End Sub
End Class

<CollectionDefinition("Host")>
Public Class HostCollection
    Implements ICollectionFixture(Of CatalogServiceFixture)
End Class

<Collection("Host")>
Public MustInherit Class HostTest

    Protected oForm As Form
    Protected WithEvents oCtl As InteropUserControl
    ''' <summary>The dialogs the control opened, as "caption: text", in order.</summary>
    Protected ReadOnly Dialogs As New List(Of String)
    ''' <summary>The host events raised, as "name: items".</summary>
    Protected ReadOnly HostEvents As New List(Of String)
    ''' <summary>The button pressed on a question.</summary>
    Protected Answer As String = "Yes"

    ''' <summary>
    ''' Runs body on a UI thread with the control shown in a form and signed in, as the example host does.
    ''' </summary>
    Protected Sub RunHosted(ByVal body As Action, Optional ByVal eMode As InteropUserControl.eOperationMode = InteropUserControl.eOperationMode.opMod_Full)
        Dim oError As Exception = Nothing
        Dim oThread As New Thread(Sub()
                                      Dim oTimer As New Windows.Forms.Timer With {.Interval = 100}
                                      Try
                                          WindowsFormsSynchronizationContext.AutoInstall = False
                                          oForm = New Form With {.Width = 1150, .Height = 760}
                                          SynchronizationContext.SetSynchronizationContext(New ThreadFormsContext(oForm))
                                          oCtl = New InteropUserControl With {.Dock = DockStyle.Fill}
                                          oForm.Controls.Add(oCtl)
                                          oCtl.OperationMode = eMode
                                          oForm.Show()
                                          AddHandler oTimer.Tick, AddressOf AnswerDialogs
                                          oTimer.Start()
                                          Assert.True(oCtl.InitClientCredential("demo", "demo", "urn:uuid:00000000-0000-0000-0000-000000000001", ""))
                                          body()
                                      Catch ex As Exception
                                          oError = ex
                                      Finally
                                          oTimer.Stop()
                                          oForm.Dispose()
                                      End Try
                                  End Sub)
        oThread.SetApartmentState(ApartmentState.STA)
        oThread.Start()
        If Not oThread.Join(180000) Then Throw New TimeoutException("The control did not finish.")
        If oError IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(oError).Throw()
    End Sub

    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each oDlg As Form In Application.OpenForms.Cast(Of Form).ToArray
            If oDlg Is oForm OrElse oDlg.Text = "Request In Progress..." OrElse Not oDlg.Visible Then Continue For
            Dim oText As FieldInfo = oDlg.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim oBrowser As WebBrowser = oDlg.Controls.OfType(Of WebBrowser).FirstOrDefault
            Dialogs.Add(oDlg.Text & ": " & If(oText IsNot Nothing, oText.GetValue(oDlg), If(oBrowser IsNot Nothing, oBrowser.DocumentText, "")))
            Dim oButton As Button = oDlg.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = Answer OrElse b.Text = "OK")
            If oButton IsNot Nothing Then oButton.PerformClick() Else oDlg.Close()
        Next
    End Sub

    ''' <summary>Raises a control's event as a person's action does, through its protected On... method.</summary>
    Protected Shared Sub Raise(ByVal oTarget As Control, ByVal sOnMethod As String, ByVal e As EventArgs)
        oTarget.GetType.GetMethod(sOnMethod, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {e.GetType}, Nothing).Invoke(oTarget, New Object() {e})
    End Sub

    Protected Shared Sub ClickNode(ByVal oNode As TreeNode)
        Assert.True(oNode.TreeView.Visible, oNode.TreeView.Name & " is not shown")
        ' A click selects the node before the tree reports the click.
        oNode.TreeView.SelectedNode = oNode
        Raise(oNode.TreeView, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(oNode, MouseButtons.Left, 1, 0, 0))
    End Sub

    ''' <summary>Lets the control handle what is posted to it until the condition holds.</summary>
    Protected Shared Sub WaitFor(ByVal bDone As Func(Of Boolean), Optional ByVal iSeconds As Integer = 20)
        Dim dEnd As Date = Now.AddSeconds(iSeconds)
        Do Until bDone() OrElse Now > dEnd
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Assert.True(bDone(), "Timed out waiting for the control.")
    End Sub

    Private Sub oCtl_PlacePartsOnRO(ByVal oSet As PartsItemsSet) Handles oCtl.PlacePartsOnRO
        HostEvents.Add("PlacePartsOnRO: " & Parts(oSet))
    End Sub

    Private Sub oCtl_DetailViewItemChecked(ByVal oSet As PartsItemsSet) Handles oCtl.DetailViewItemChecked
        HostEvents.Add("DetailViewItemChecked: " & Parts(oSet))
    End Sub

    Private Sub oCtl_OrderConfirmation(ByVal oSet As PartsItemsSet) Handles oCtl.OrderConfirmation
        HostEvents.Add("OrderConfirmation: " & oSet.OrderConfirmation & " " & Parts(oSet))
    End Sub

    Private Sub oCtl_PlaceLabourOnRO(ByVal oSet As LabItemsSet) Handles oCtl.PlaceLabourOnRO
        HostEvents.Add("PlaceLabourOnRO: " & String.Join(", ", oSet.GetLabourItemsCol.Cast(Of LabItem).Select(Function(o) o.Operation & " skill " & o.Skill)))
    End Sub

    Private Sub oCtl_InsertItemFromInventory(ByVal oItem As PartInvItem) Handles oCtl.InsertItemFromInventory
        HostEvents.Add("InsertItemFromInventory: " & oItem.Linecode & " " & oItem.Partnumber)
    End Sub

    Private Sub oCtl_GetInventoryItem(ByVal oItem As PartInvItem) Handles oCtl.GetInventoryItem
        HostEvents.Add("GetInventoryItem: " & oItem.Linecode & " " & oItem.Partnumber)
    End Sub

    Private Sub oCtl_VehicleDescChanged(ByVal sDesc As String) Handles oCtl.VehicleDescChanged
        HostEvents.Add("VehicleDescChanged: " & sDesc)
    End Sub

    Private Sub oCtl_ROStatusOn(ByRef bROStatus As Boolean) Handles oCtl.ROStatusOn
        bROStatus = True
    End Sub

    Private Sub oCtl_ExitCatalog() Handles oCtl.ExitCatalog
        HostEvents.Add("ExitCatalog")
    End Sub

    Private Shared Function Parts(ByVal oSet As PartsItemsSet) As String
        Return String.Join(", ", oSet.GetPartItemsCol.Cast(Of PartInvItem).Select(Function(o) o.Linecode & " " & o.Partnumber & " x" & o.QTY))
    End Function
End Class

''' <summary>
''' Mono's WindowsFormsSynchronizationContext posts through one control, made on the first thread that
''' used it, so the web services' replies to a later test's thread never come back. Set on a test's UI
''' thread, this context posts them to a control of that thread.
''' </summary>
Public Class ThreadFormsContext
    Inherits SynchronizationContext

    Private ReadOnly oTarget As Control

    Public Sub New(ByVal oControl As Control)
        oTarget = oControl
    End Sub

    Public Overrides Sub Post(ByVal d As SendOrPostCallback, ByVal state As Object)
        oTarget.BeginInvoke(d, state)
    End Sub

    Public Overrides Sub Send(ByVal d As SendOrPostCallback, ByVal state As Object)
        oTarget.Invoke(d, state)
    End Sub

    Public Overrides Function CreateCopy() As SynchronizationContext
        Return Me
    End Function
End Class
