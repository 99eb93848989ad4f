''' <summary>
''' Example host for the catalog control. It does the COM host's part and no more: a form holding the
''' control, the operation mode and the sign-in from the command line, an open repair order, and each
''' host event printed to the console.
''' Example.exe [Full|Detail|Order] [user] [password] [system id] [store]
''' </summary>
Module Program
    Private WithEvents oCtrl As InteropUserControl
    Private oForm As Form

    <STAThread>
    Sub Main(ByVal args As String())
        oForm = New Form With {.Text = "Catalog", .Width = 1150, .Height = 760}
        oCtrl = New InteropUserControl With {.Dock = DockStyle.Fill}
        oForm.Controls.Add(oCtrl)
        oCtrl.OperationMode = [Enum].Parse(GetType(InteropUserControl.eOperationMode), "opMod_" & Arg(args, 0, "Full"), True)
        AddHandler oForm.Shown, Sub()
                                    Dim sErr As String = ""
                                    Dim bOk As Boolean = oCtrl.InitClientCredential(Arg(args, 1, "demo"), Arg(args, 2, "demo"), Arg(args, 3, "urn:uuid:00000000-0000-0000-0000-000000000001"), Arg(args, 4, ""), , sErr)
                                    Console.WriteLine("InitClientCredential: " & bOk & " " & sErr)
                                End Sub
        Application.Run(oForm)
    End Sub

    Private Function Arg(ByVal args As String(), ByVal i As Integer, ByVal sDefault As String) As String
        Return If(args.Length > i, args(i), sDefault)
    End Function

    Private Sub Print(ByVal sEvent As String, ByVal oSet As PartsItemsSet)
        Console.WriteLine(sEvent & ":")
        For Each oItem As PartInvItem In oSet.GetPartItemsCol
            Print("  part", oItem)
        Next
    End Sub

    Private Sub Print(ByVal sEvent As String, ByVal oItem As PartInvItem)
        Console.WriteLine(sEvent & ": " & oItem.Linecode & " " & oItem.Partnumber & " qty " & oItem.QTY & " " & oItem.PartDescription)
    End Sub

    Private Sub oCtrl_PlacePartsOnRO(ByVal oPartsSet As PartsItemsSet) Handles oCtrl.PlacePartsOnRO
        Print("PlacePartsOnRO", oPartsSet)
    End Sub

    Private Sub oCtrl_DetailViewItemChecked(ByVal oPartsSet As PartsItemsSet) Handles oCtrl.DetailViewItemChecked
        Print("DetailViewItemChecked", oPartsSet)
    End Sub

    Private Sub oCtrl_OrderConfirmation(ByVal oPartsSet As PartsItemsSet) Handles oCtrl.OrderConfirmation
        Console.WriteLine("OrderConfirmation " & oPartsSet.OrderConfirmation & " total " & oPartsSet.OrderConfTotal)
        Print("OrderConfirmation", oPartsSet)
    End Sub

    Private Sub oCtrl_PlaceLabourOnRO(ByVal oLabSet As LabItemsSet) Handles oCtrl.PlaceLabourOnRO
        Console.WriteLine("PlaceLabourOnRO:")
        For Each oItem As LabItem In oLabSet.GetLabourItemsCol
            Console.WriteLine("  labour: " & oItem.Id & " " & oItem.Operation & " skill " & oItem.Skill & " time " & oItem.EstTime & " qty " & oItem.Qty)
        Next
    End Sub

    Private Sub oCtrl_InsertItemFromInventory(ByVal oPartItem As PartInvItem) Handles oCtrl.InsertItemFromInventory
        Print("InsertItemFromInventory", oPartItem)
    End Sub

    ''' <summary>
    ''' The host's own stock, inventory.txt beside the program: a line a part, with its line code, part
    ''' number, quantity on hand, cost, customer price, list price and sales class.
    ''' </summary>
    Private ReadOnly aInventory As String() = IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "inventory.txt"))

    Private Sub oCtrl_GetInventoryItem(ByVal oPartItem As PartInvItem) Handles oCtrl.GetInventoryItem
        For Each sLine As String In aInventory
            Dim a() As String = sLine.Split(","c)
            If a(0) = oPartItem.Linecode AndAlso a(1) = oPartItem.Partnumber Then
                oPartItem.MyQOH = a(2) : oPartItem.Cost = a(3) : oPartItem.CustPrice = a(4) : oPartItem.ListPrice = a(5) : oPartItem.SalesClass = a(6)
            End If
        Next
        Print("GetInventoryItem", oPartItem)
    End Sub

    Private Sub oCtrl_VehicleDescChanged(ByVal sVehDesc As String) Handles oCtrl.VehicleDescChanged
        Console.WriteLine("VehicleDescChanged: " & sVehDesc)
    End Sub

    Private Sub oCtrl_ROStatusOn(ByRef bROStatus As Boolean) Handles oCtrl.ROStatusOn
        bROStatus = True
    End Sub

    Private Sub oCtrl_ExitCatalog() Handles oCtrl.ExitCatalog
        Console.WriteLine("ExitCatalog")
        oForm.Close()
    End Sub
End Module
