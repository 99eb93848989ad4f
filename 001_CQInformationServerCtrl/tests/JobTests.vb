' One test a job, through the control as the example host joins it.
Public Class JobTests
    Inherits CatalogSteps

    ''' <summary>
    ''' The test sets BackgroundColor to &amp;HFF and expects red, so the low byte is read as red,
    ''' as in a Win32 COLORREF value. The test then raises two clicks, one while the control is
    ''' enabled and one while it is disabled, and expects the host to see exactly one of them.
    ''' </summary>
    <Fact>
    Public Sub J1_HostedControlShowsAndPassesColoursAndClicks()
        RunHosted(Sub()
                      Dim iClicks As Integer = 0
                      AddHandler oCtl.Click, Sub() iClicks += 1
                      oCtl.BackgroundColor = &HFF
                      Assert.Equal(Color.Red.ToArgb, oCtl.BackColor.ToArgb)
                      Assert.True(oCtl.Visible)
                      Raise(oCtl, "OnClick", EventArgs.Empty)
                      oCtl.Enabled = False
                      Raise(oCtl, "OnClick", EventArgs.Empty)
                      ' The count is one because the click raised after Enabled was set to False
                      ' must not reach the handler.
                      Assert.Equal(1, iClicks)
                      Assert.False(String.IsNullOrEmpty(oCtl.Version))
                  End Sub)
    End Sub

    ''' <summary>
    ''' Signing in as demo fills the store combo and selects the first store. It also keeps the
    ''' labour menu node for this account.
    ''' </summary>
    <Fact>
    Public Sub J2_SignInListsTheStoresAndKeepsLabourForAnAccountWithTheFeature()
        RunHosted(Sub()
                      ' The items are compared as Objects because the combo holds Objects;
                      ' comparing them with a String array would compare values of different
                      ' types.
                      Assert.Equal(New Object() {"101", "102", "103"}, oCtl.cmbStores.Items.Cast(Of Object).ToArray)
                      Assert.Equal("101", oCtl.cmbStores.Text)
                      ' Looking up a node by a key returns Nothing when no node has that key, so
                      ' NotNull shows the labour node was kept.
                      Assert.NotNull(oCtl.tvwMainMenu.Nodes(InteropUserControl.eMainMenuMode.eMainMenuMode_LAB.ToString))
                      Assert.Empty(Dialogs)
                  End Sub)
    End Sub

    <Fact>
    Public Sub J3_EachModeShowsItsTabsAndAMenuClickPaintsItsNodeAndOpensItsPanel()
        RunHosted(Sub()
                ' The full operation mode shows all four tabs, in this order.
                Assert.Equal({"TabVehicle", "TabCategory", "TabLabour", "TabOrder"}, TabNames())
                ClickTab(oCtl.TabLabour)
                ' The colour 204, 219, 232 is the background the control gives to the highlighted
                ' menu node.
                Assert.Equal(Color.FromArgb(204, 219, 232), MenuNode(InteropUserControl.eMainMenuMode.eMainMenuMode_LAB).BackColor)
                ' No vehicle yet: the Vehicle tab is chosen, in the strip and on screen.
                Assert.Same(oCtl.TabVehicle, oCtl.tabMain.SelectedTab)
                ' And evaluates both sides, so the test fails if the Vehicle tab is hidden or if
                ' the Labour tab is shown.
                Assert.True(oCtl.TabVehicle.Visible And Not oCtl.TabLabour.Visible)
                ClickNode(MenuNode(InteropUserControl.eMainMenuMode.eMainMenuMode_SRCH_PART))
                Assert.Same(oCtl.TabCategory, oCtl.tabMain.SelectedTab)
                Assert.Equal("Search Part Numbers", oCtl.lblCatInfoSel.Text)
                Assert.Equal(Color.FromArgb(204, 219, 232), MenuNode(InteropUserControl.eMainMenuMode.eMainMenuMode_SRCH_PART).BackColor)
                ClickNode(MenuNode(InteropUserControl.eMainMenuMode.eMainMenuMode_SETT))
                Assert.True(oCtl.PanSettings.Visible)
                ' OverwriteMainMenuMode changes the mode without a click, and the caption above
                ' the catalog follows the new mode.
                oCtl.OverwriteMainMenuMode(InteropUserControl.eMainMenuMode.eMainMenuMode_INTER)
                Assert.Equal("Search Interchange OEM/Aftermarket Part Numbers", oCtl.lblCatInfoSel.Text)
                ' Changing OperationMode rebuilds the tab strip: detail mode drops the Order tab,
                ' and order mode keeps only the Order tab.
                oCtl.OperationMode = InteropUserControl.eOperationMode.opMod_Detail
                Assert.Equal({"TabVehicle", "TabCategory", "TabLabour"}, TabNames())
                oCtl.OperationMode = InteropUserControl.eOperationMode.opMod_Order
                Assert.Equal({"TabOrder"}, TabNames())
            End Sub)
    End Sub

    <Fact>
    Public Sub J4_AHostVehicleIsDescribedAndSentAndAMissingEngineIsAskedFor()
        RunHosted(Sub()
                ' A host can pass just a vehicle configuration id in the first argument; the call
                ' returns True once the control has the full description, and it sends that
                ' description to the host.
                Assert.True(oCtl.SetVehicleQualifiers("9001", "", "", "", "", ""))
                Assert.Equal("2005 Ford Focus SE FWD GAS", oCtl.lblVehSelected.Text)
                Assert.Contains("VehicleDescChanged: " & oCtl.lblVehSelected.Text, HostEvents)
                ' The vehicle is replaced directly with a single vehicleConfig item, and
                ' PostAndGetVehicleInfo is called to fetch and show the new vehicle's description.
                oCtl.oVehicle = New WLVEH.Vehicle With {.Items = {"9011"}, .ItemsElementName = {WLVEH.ItemsChoiceType.vehicleConfig}}
                oCtl.PostAndGetVehicleInfo()
                Assert.Equal("2007 Chevrolet Malibu LS FWD GAS", oCtl.lblVehSelected.Text)
                ' The call returns False when the service needs another attribute. The Vehicle tab
                ' then lists the engines, and lblSelectQualifier.Tag holds the attribute it is
                ' asking for.
                Assert.False(oCtl.SetVehicleQualifiers("", "7008", "", "", "", ""))
                Assert.Equal({"2.4 L, L 4", "3.0 L, V 6"}, Choices())
                Assert.Equal(WLVEH.ItemsChoiceType.engineBase, oCtl.lblSelectQualifier.Tag)
                Assert.Empty(Dialogs)
            End Sub)
    End Sub

    <Fact>
    Public Sub J5_TheUserQualifiesTheVehicleLevelByLevelAndCanResetIt()
        RunHosted(Sub()
                ' ChooseVehicle opens the Catalog tab with no vehicle set, which asks for a year;
                ' after picking 2005 and Ford, the models are what the list offers.
                ChooseVehicle("2005", "Ford")
                Assert.Equal({"F-150", "Focus"}, Choices())
                Pick("Focus") : Pick("SE")
                Assert.Equal({"2005", "Ford", "Focus", "SE"}, {oCtl.lblYr.Text, oCtl.lblMk.Text, oCtl.lblMd.Text, oCtl.lblSubMd.Text})
                ' StartsWith is used because the description can go on past the submodel, as the
                ' FWD GAS tail in J4 shows.
                Assert.Contains(HostEvents, Function(s) s.StartsWith("VehicleDescChanged: 2005 Ford Focus SE"))
                Assert.Same(oCtl.TabCategory, oCtl.tabMain.SelectedTab)
                ClickTab(oCtl.TabVehicle)
                ' Clicking the model label asks for that level again, while reset goes back to the
                ' years.
                Raise(oCtl.lblMd, "OnClick", EventArgs.Empty)
                Assert.Equal({"F-150", "Focus"}, Choices())
                oCtl.cmdResetVehicle.PerformClick()
                Assert.Equal({"2005", "2006", "2007"}, Choices())
                Assert.Empty(Dialogs)
            End Sub)
    End Sub

    <Fact>
    Public Sub J6_BrowsingTheCatalogListsSubcategoriesThenPartsLabourAndDiagrams()
        RunHosted(Sub()
                ChooseVehicle("2005", "Ford", "Focus", "SE")
                ' With a vehicle chosen, the catalog tree shows the top categories. A click on a
                ' category lists its subcategories, and a click on a subcategory fills the parts
                ' grid and adds the Vehicle Information tab.
                Assert.Equal({"Brakes", "Engine", "Drivetrain"}, NodeTexts(oCtl.tvwCat.Nodes))
                ClickNode(oCtl.tvwCat.Nodes(0))
                Assert.Equal({"Brake Pads", "Brake Rotors"}, NodeTexts(oCtl.tvwCat.Nodes(0).Nodes))
                ClickNode(oCtl.tvwCat.Nodes(0).Nodes(0))
                Assert.Equal({"PD1234", "PD1234M", "PD2210", "PD2210A"}, PartNumbers(oCtl.grdPV))
                ' The control asks the host about a listed part by raising GetInventoryItem, with
                ' the line code and the part number.
                Assert.Contains("GetInventoryItem: BRK PD1234", HostEvents)
                Assert.Contains(oCtl.TabVehInfo, oCtl.tabMain.TabPages.Cast(Of TabPage))
                ' VehInfoRows reads the first cell of every row again each time it is called, so
                ' it can compare the rows before and after the tab changes.
                Dim VehInfoRows As Func(Of Object()) = Function() oCtl.grdVehInfo.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value).ToArray
                Dim oFirstRows As Object() = VehInfoRows()
                ' The diagram's link opens in the part-details window (Mono's browser keeps no address).
                Dim iDiagram As Integer = oCtl.grdVehInfo.Rows.Cast(Of DataGridViewRow).First(Function(r) "42".Equals(r.Cells(0).Value)).Index
                ' The port is matched as any number because CatalogServiceFixture takes a free
                ' port at start.
                Assert.Matches("^http://127\.0\.0\.1:\d+/diagrams\?view=system&id=42$", oCtl.grdVehInfo.Rows(iDiagram).Cells(0).Tag.uri)
                ClickTab(oCtl.TabVehInfo)
                Raise(oCtl.grdVehInfo, "OnCellContentClick", New DataGridViewCellEventArgs(0, iDiagram))
                ' The recorded entry is the window's caption followed by the text of its browser,
                ' which is empty here.
                Assert.Equal({"LORDAREL - Part Details: "}, Dialogs)
                ' From the Vehicle Information tab to the Labour tab, which takes that tab away.
                ClickTab(oCtl.TabLabour)
                Assert.Same(oCtl.TabLabour, oCtl.tabMain.SelectedTab)
                Assert.Equal({"Brakes", "Engine Maintenance"}, NodeTexts(oCtl.tvwLab.Nodes))
                ' Back on the Catalog tab the category is fetched again, and its diagrams are listed once.
                ClickTab(oCtl.TabCategory)
                ' The list must equal the first one: the rows are fetched again, and no diagram is
                ' listed twice.
                Assert.Equal(oFirstRows, VehInfoRows())
            End Sub)
    End Sub

    <Fact>
    Public Sub J7_AccessoriesAreBrowsedWithoutAVehicle()
        RunHosted(Sub()
                ' The accessories node fills the catalog tree even though no vehicle was ever
                ' chosen; node 1 is Shop Tools.
                ClickNode(MenuNode(InteropUserControl.eMainMenuMode.eMainMenuMode_ACC))
                Assert.Equal({"Floor Mats", "Shop Tools"}, NodeTexts(oCtl.tvwCat.Nodes))
                ClickNode(oCtl.tvwCat.Nodes(1))
                Assert.Equal({"SK1000", "TW250"}, PartNumbers(oCtl.grdPV))
                Assert.Empty(Dialogs)
            End Sub)
    End Sub

    <Fact>
    Public Sub J8_AKeywordListsMatchingPartAndLabourItemTypes()
        RunHosted(Sub()
                ChooseVehicle("2005", "Ford", "Focus", "SE")
                oCtl.txtSearch.Text = "Brake"
                oCtl.cmdSearch.PerformClick()
                ' One keyword search fills both trees: the part item types in tvwCat and the
                ' labour item types in tvwLab.
                Assert.Equal({"Disc Brake Pad", "Disc Brake Rotor"}, NodeTexts(oCtl.tvwCat.Nodes))
                Assert.Equal({"Disc Brake Pads Replace", "Disc Brake Rotor Replace"}, NodeTexts(oCtl.tvwLab.Nodes))
                oCtl.txtSearch.Text = "Oil"
                ' Enter in the search box, character 13, runs the same search that the button
                ' runs.
                Raise(oCtl.txtSearch, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                Assert.Equal({"Engine Oil Filter"}, NodeTexts(oCtl.tvwCat.Nodes))
                ClickNode(oCtl.tvwCat.Nodes(0))
                Assert.Equal({"OF100", "OF100A"}, PartNumbers(oCtl.grdPV))
                Assert.Empty(Dialogs)
            End Sub)
    End Sub

    <Fact>
    Public Sub J9_PartNumberAndInterchangeSearchesListTheParts()
        RunHosted(Sub()
                ChooseVehicle("2005", "Ford", "Focus", "SE")
                Search(InteropUserControl.eMainMenuMode.eMainMenuMode_SRCH_PART, "PD1234")
                ' PD1234M is expected twice, as the part search lists it.
                Assert.Equal({"PD1234", "PD1234M", "PD1234M"}, PartNumbers(oCtl.grdPV))
                Search(InteropUserControl.eMainMenuMode.eMainMenuMode_INTER, "PH3614")
                Assert.Equal({"OF100", "OF100A"}, PartNumbers(oCtl.grdPV))
                Assert.Empty(Dialogs)
            End Sub)
    End Sub

    <Fact>
    Public Sub J10_LabourOperationsAreListedAndTheCheckedOnePlacedOnTheRO()
        RunHosted(Sub()
                ChooseVehicle("2005", "Ford", "Focus", "SE")
                ClickNode(MenuNode(InteropUserControl.eMainMenuMode.eMainMenuMode_LAB))
                Assert.Equal({"Brakes", "Engine Maintenance"}, NodeTexts(oCtl.tvwLab.Nodes))
                ClickNode(oCtl.tvwLab.Nodes(0))
                ' Row 0 is the operation's header row and row 1 is its first detail row, which is
                ' the row that gets ticked.
                Assert.Equal("Front - R&R", oCtl.grdLab.Rows(1).Cells(2).Value)
                ' Waits until the control has asked the host whether a repair order is open;
                ' HostTest answers True before the RO menu is used.
                WaitForROStatus()
                ' A double-click on the operation's header row does not tick it.
                DoubleClickRow(oCtl.grdLab, 0)
                oCtl.grdLab.Rows(1).Cells(0).Value = True
                MenuClick(oCtl.grdLab, 1, oCtl.MenuItemAddLabourToRO)
                ' Only the ticked detail row is placed, so the double-click on the header row
                ' added nothing.
                Assert.Equal({"PlaceLabourOnRO: Disc Brake Pads Replace Front - R&R skill B"}, HostEvents.Where(Function(s) s.StartsWith("PlaceLabourOnRO")))
                Assert.Empty(Dialogs)
            End Sub)
    End Sub

    <Fact>
    Public Sub J11_PartDetailsOpenFromThePartNumberAndTheMenuAndStockShowsPerLocation()
        RunHosted(Sub()
                ChooseVehicle("2005", "Ford", "Focus", "SE")
                Search(InteropUserControl.eMainMenuMode.eMainMenuMode_SRCH_PART, "PD1234")
                ' A part with an image opens it from its part number; one without shows nothing there.
                Raise(oCtl.grdPV, "OnCellContentClick", New DataGridViewCellEventArgs(4, PartRow("PD1234")))
                Raise(oCtl.grdPV, "OnCellContentClick", New DataGridViewCellEventArgs(4, PartRow("PD1234M")))
                Assert.Single(Dialogs)
                ' Its details open from the menu, on the page built for its row (Mono's browser keeps no page).
                MenuClick(oCtl.grdPV, PartRow("PD1234M"), oCtl.MenuPartDetailsToolStripMenuItem)
                Assert.Equal({"LORDAREL - Part Details: ", "LORDAREL - Part Details: "}, Dialogs)
                ' The private BuildPartDetailHTML is called by reflection with the item made from
                ' the selected row, which the right-click chose. This rebuilds the page that the
                ' window's browser does not keep.
                Dim sPage As String = GetType(InteropUserControl).GetMethod("BuildPartDetailHTML", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(oCtl, {"Part Information", oCtl.CreatePartItemFromGrid(oCtl.grdPV.SelectedRows(0).Index)})
                ' These are exact text matches, so any change to the markup the builder writes
                ' fails them.
                Assert.Contains("<td><font face='Arial'size='2'>PD1234M</td>", sPage)
                Assert.Contains("<font face='Arial'size='2'>44.99</td>", sPage)
                Assert.Contains("<font face='Arial'size='2'>24.10</td>", sPage)
                ' Column 13 is the stock cell; moving the mouse 2 pixels inside it makes the grid
                ' set that cell's tooltip.
                Dim oCell As Rectangle = oCtl.grdPV.GetCellDisplayRectangle(13, PartRow("PD1234"), False)
                Raise(oCtl.grdPV, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, oCell.X + 2, oCell.Y + 2, 0))
                Assert.Equal("ss: 4", oCtl.grdPV.Rows(PartRow("PD1234")).Cells(13).ToolTipText)
            End Sub)
    End Sub

    <Fact>
    Public Sub J12_CheckedPartsGoToTheROAndFromInventory()
        RunHosted(Sub()
                ' Every item the control asks the host about gets a quantity on hand of 3.
                AddHandler oCtl.GetInventoryItem, Sub(o) o.MyQOH = "3"
                ChooseVehicle("2005", "Ford", "Focus", "SE")
                Search(InteropUserControl.eMainMenuMode.eMainMenuMode_SRCH_PART, "PD1234")
                WaitForROStatus()
                oCtl.grdPV.Rows(PartRow("PD1234")).Cells(0).Value = True
                ' A double-click on the alternate banner row must add nothing, so only the ticked
                ' PD1234 is placed, with quantity 1.
                DoubleClickRow(oCtl.grdPV, oCtl.grdPV.Rows.Cast(Of DataGridViewRow).First(Function(r) "Alternate  to BRK PD1234".Equals(r.Cells(1).Value)).Index)
                MenuClick(oCtl.grdPV, PartRow("PD1234"), oCtl.MenuItemAddPartsToRO)
                oCtl.grdPV.Rows(PartRow("PD1234")).Cells(0).Value = True
                MenuClick(oCtl.grdPV, PartRow("PD1234"), oCtl.MenuItemInsertPartFromInventory)
                ' The list holds exactly these two events, in this order.
                Assert.Equal({"PlacePartsOnRO: BRK PD1234 x1", "InsertItemFromInventory: BRK PD1234"}, HostEvents.Where(Function(s) s.StartsWith("PlacePartsOnRO") Or s.StartsWith("InsertItemFromInventory")))
            End Sub)
        ' Each RunHosted builds a new form and a new control, so this run starts in detail mode
        ' with nothing carried over from the first run.
        RunHosted(Sub()
                ' Detail mode has no menu: the vehicle from the Catalog tab, the part by keyword.
                AddHandler oCtl.GetInventoryItem, Sub(o) o.MyQOH = "3"
                ChooseVehicle("2005", "Ford", "Focus", "SE")
                oCtl.txtSearch.Text = "Oil"
                oCtl.cmdSearch.PerformClick()
                ClickNode(oCtl.tvwCat.Nodes(0))
                ' Checking the part's tree node raises DetailViewItemChecked with the part, at
                ' quantity 1.
                oCtl.tvwPartsViewDet.Nodes(0).Checked = True
                Assert.Contains("DetailViewItemChecked: FIL OF100 x1", HostEvents)
                ' A detail row two levels under the part inserts nothing from inventory.
                WaitForROStatus()
                Dim iEvents As Integer = HostEvents.Count
                ' The Details node is a child of the part node, so its first child lies two levels
                ' under the part.
                Dim oDetails As TreeNode = oCtl.tvwPartsViewDet.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Details")
                oDetails.Expand()
                Raise(oCtl.tvwPartsViewDet, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(oDetails.Nodes(0), MouseButtons.Right, 1, 0, 0))
                Assert.True(oCtl.MenuItemInsertPartFromInventory.Enabled)
                oCtl.MenuItemInsertPartFromInventory.PerformClick()
                oCtl.ctnMenu.Close()
                ' Skip(iEvents) looks only at the events raised after the count was taken.
                Assert.DoesNotContain(HostEvents.Skip(iEvents), Function(s) s.StartsWith("InsertItemFromInventory"))
                Assert.Empty(Dialogs)
            End Sub, InteropUserControl.eOperationMode.opMod_Detail)
    End Sub

    <Fact>
    Public Sub J13_PartsAddedToTheOrderArePricedAndConfirmed()
        RunHosted(Sub()
                ChooseVehicle("2005", "Ford", "Focus", "SE")
                ' The same part added twice is one order line of quantity 2.
                For i As Integer = 1 To 2
                    Search(InteropUserControl.eMainMenuMode.eMainMenuMode_SRCH_PART, "OF100")
                    oCtl.grdPV.Rows(PartRow("OF100")).Cells(0).Value = True
                    ' The Order tab must come to the front after each add.
                    MenuClick(oCtl.grdPV, PartRow("OF100"), oCtl.MenuItemAddPartsToOrder)
                    Assert.Same(oCtl.TabOrder, oCtl.tabMain.SelectedTab)
                Next
                ' After the second add, the grid still holds one line, which shows the two adds
                ' were merged.
                Assert.Equal(1, oCtl.grdOrder.Rows.Count)
                MenuClick(oCtl.grdOrder, 0, oCtl.MenuItemPriceAndAvailability)
                ' The price is read from column 8 and the quantity available from column 13, both
                ' as text.
                Assert.Equal({"3.95", "24"}, {oCtl.grdOrder.Rows(0).Cells(8).Value, oCtl.grdOrder.Rows(0).Cells(13).Value})
                ' The line holds 2 parts at 3.95 each, so the total is 7.90. The expected text
                ' uses the current culture's currency format.
                Assert.Equal(FormatCurrency(7.9), oCtl.txtOrderTotal.Text)
                oCtl.txtPurchaseOrder.Text = "PO-7"
                oCtl.cmdConfirm.PerformClick()
                ' The confirmation number has the form of six digits, a dash and four digits, and
                ' the quantity may show as 2 or as 2.00.
                Assert.Matches("^OrderConfirmation: \d{6}-\d{4} FIL OF100 x2(\.00)?$", HostEvents.Last)
                ' The first dialog is the purchase order question, which the default Answer of Yes
                ' accepts; the second dialog is the confirmation.
                Assert.StartsWith("Purchase Order: Confirm Purchase Order To Store: 101", Dialogs(0))
                Assert.StartsWith("Order: Confirmation #:", Dialogs(1))
                ' With the line unticked nothing is priced, and the last prices are not taken again.
                Search(InteropUserControl.eMainMenuMode.eMainMenuMode_SRCH_PART, "OF100")
                oCtl.grdPV.Rows(PartRow("OF100")).Cells(0).Value = True
                MenuClick(oCtl.grdPV, PartRow("OF100"), oCtl.MenuItemAddPartsToOrder)
                DoubleClickRow(oCtl.grdOrder, 0)
                MenuClick(oCtl.grdOrder, 0, oCtl.MenuItemPriceAndAvailability)
                ' The last dialog is the refusal, so nothing was priced again.
                Assert.Equal("Order: Unable submit an Price and Availability request.", Dialogs.Last)
            End Sub)
        RunHosted(Sub()
                ' A host that marks its parts for the order adds a checked tree node three times: one line of quantity 3.
                AddHandler oCtl.GetInventoryItem, Sub(o) o.TAG2 = "ORDER"
                ChooseVehicle("2005", "Ford", "Focus", "SE")
                oCtl.txtSearch.Text = "Oil"
                oCtl.cmdSearch.PerformClick()
                ClickNode(oCtl.tvwCat.Nodes(0))
                oCtl.tvwPartsViewDet.Nodes(0).Checked = True
                oCtl.AddPartsFromTreeViewToOrder()
                oCtl.tvwPartsViewDet.Nodes(0).Checked = True
                oCtl.AddPartsFromTreeViewToOrder()
                ' The third call comes without the node being checked again, and the order line
                ' still ends at quantity 3.
                oCtl.AddPartsFromTreeViewToOrder()
                ' The quantity in column 2 is compared as a Decimal, so its text form does not
                ' matter.
                Assert.Equal(3D, CDec(oCtl.grdOrder.Rows(0).Cells(2).Value))
            End Sub, InteropUserControl.eOperationMode.opMod_Detail)
    End Sub

    <Fact>
    Public Sub J15_ExitSavesTheSettingsAndTellsTheHost()
        Dim oSaved = CQInformationServerCtrl.My.MySettings.Default.CUSTOMEXPORT
        Try
            RunHosted(Sub()
                    ClickNode(MenuNode(InteropUserControl.eMainMenuMode.eMainMenuMode_SETT))
                    ' The item is flipped from its saved value, so the test shows a change
                    ' whatever value the file held.
                    oCtl.chkCustomExportList.SetItemChecked(2, Not oCtl.chkCustomExportList.GetItemChecked(2))
                    Dim bChecked As Boolean = oCtl.chkCustomExportList.GetItemChecked(2)
                    Raise(oCtl.lblExit, "OnClick", EventArgs.Empty)
                    ' The saved entry is the Boolean written as text, True or False.
                    Assert.Equal(bChecked.ToString, CQInformationServerCtrl.My.MySettings.Default.CUSTOMEXPORT(2))
                    Assert.Equal({"ExitCatalog"}, HostEvents)
                End Sub)
        Finally
            CQInformationServerCtrl.My.MySettings.Default.CUSTOMEXPORT = oSaved
            CQInformationServerCtrl.My.MySettings.Default.Save()
        End Try
    End Sub
End Class

' The error paths the jobs rest on, through the control as the example host joins it.
Public Class ErrorPathTests
    Inherits CatalogSteps

    <Fact>
    Public Sub APartNumberWithNoMatchShowsNoItemsFound()
        RunHosted(Sub()
                ChooseVehicle("2005", "Ford", "Focus", "SE")
                Search(InteropUserControl.eMainMenuMode.eMainMenuMode_SRCH_PART, "ZZ999")
                ' A search with no match leaves a single row that carries the No Items Found text
                ' in one of its cells.
                Assert.Equal(1, oCtl.grdPV.Rows.Count)
                Assert.Contains("No Items Found", oCtl.grdPV.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)))
                Assert.Empty(Dialogs)
            End Sub)
    End Sub

    <Fact>
    Public Sub AnAmbiguousVehicleIsAskedForTheAttributeTheServiceNames()
        RunHosted(Sub()
                ' The first category lists its parts for the F-150 XL. The Drivetrain subcategory,
                ' node 2, makes the service ask for the drive type, which moves the control back
                ' to the Vehicle tab.
                ChooseVehicle("2005", "Ford", "F-150", "XL")
                ClickNode(oCtl.tvwCat.Nodes(0))
                ClickNode(oCtl.tvwCat.Nodes(0).Nodes(0))
                Assert.Equal({"PD3300"}, PartNumbers(oCtl.grdPV))
                ClickNode(oCtl.tvwCat.Nodes(2))
                ClickNode(oCtl.tvwCat.Nodes(2).Nodes(0))
                ' The failed request shows none of the earlier category's parts.
                Assert.Empty(PartNumbers(oCtl.grdPV))
                Assert.Equal(WLVEH.ItemsChoiceType.driveType, oCtl.lblSelectQualifier.Tag)
                Assert.Equal({"4WD", "RWD"}, Choices())
                Assert.Same(oCtl.TabVehicle, oCtl.tabMain.SelectedTab)
                ' Once 4WD is picked, the same subcategory lists its part.
                Pick("4WD")
                ClickNode(oCtl.tvwCat.Nodes(2).Nodes(0))
                Assert.Equal({"CV8800"}, PartNumbers(oCtl.grdPV))
                Assert.Empty(Dialogs)
            End Sub)
    End Sub

    <Fact>
    Public Sub AnOrderWithoutTheRequiredPurchaseOrderIsRefusedAndCanBeDismissed()
        RunHosted(Sub()
                ' In order mode the part goes into the order set directly and then into the grid,
                ' with no search.
                oCtl.AddPartToOrderItemsSet(New PartInvItem With {.Linecode = "FIL", .Partnumber = "OF100", .QTY = 1})
                oCtl.AddPartsToOrderGrid()
                MenuClick(oCtl.grdOrder, 0, oCtl.MenuItemPriceAndAvailability)
                ' With no purchase order entered, Confirm is refused: a dialog opens, no host
                ' event is raised, and the line stays.
                oCtl.cmdConfirm.PerformClick()
                Assert.Equal("ELTEFEN Order: Purchase Order Required", Dialogs.Last)
                Assert.Empty(HostEvents)
                Assert.Equal(1, oCtl.grdOrder.Rows.Count)
                ' Dismiss empties the order grid and tells the host the catalog is closing.
                oCtl.cmdDismissOrder.PerformClick()
                Assert.Equal(0, oCtl.grdOrder.Rows.Count)
                Assert.Equal({"ExitCatalog"}, HostEvents)
            End Sub, InteropUserControl.eOperationMode.opMod_Order)
    End Sub
End Class

''' <summary>
''' The steps a person takes in the control, shared by the job and error-path tests.
''' </summary>
Public MustInherit Class CatalogSteps
    Inherits HostTest

    Protected Function MenuNode(ByVal eMode As InteropUserControl.eMainMenuMode) As TreeNode
        ' The node is found by its Tag equal to the enum value; First throws if no node has it.
        Return oCtl.tvwMainMenu.Nodes.Cast(Of TreeNode).First(Function(n) eMode.Equals(n.Tag))
    End Function

    Protected Function TabNames() As String()
        Return oCtl.tabMain.TabPages.Cast(Of TabPage).Select(Function(t) t.Name).ToArray
    End Function

    Protected Shared Function NodeTexts(ByVal oNodes As TreeNodeCollection) As String()
        Return oNodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray
    End Function

    Protected Shared Function PartNumbers(ByVal grd As DataGridView) As String()
        ' Only rows with a value in column 4, the part number column, count as parts, so banner
        ' rows and empty rows are left out.
        Return grd.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells(4).Value IsNot Nothing).Select(Function(r) CStr(r.Cells(4).Value)).ToArray
    End Function

    Protected Function PartRow(ByVal sNumber As String) As Integer
        ' Returns the index of the first row holding the part number; First throws if none does.
        Return oCtl.grdPV.Rows.Cast(Of DataGridViewRow).First(Function(r) sNumber.Equals(r.Cells(4).Value)).Index
    End Function

    ''' <summary>The values the Vehicle tab offers for the qualifier asked.</summary>
    Protected Function Choices() As String()
        ' Returns the item texts in the list's order.
        Return oCtl.lstVehQualifiers.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray
    End Function

    ''' <summary>Picks a value in the Vehicle tab's list: select it, release the mouse button.</summary>
    Protected Sub Pick(ByVal sText As String)
        oCtl.lstVehQualifiers.Items.Cast(Of ListViewItem).First(Function(i) i.Text = sText).Selected = True
        ' The mouse-up is raised after the selection, so the list acts on the item already
        ' selected; First throws if the value is not offered.
        Raise(oCtl.lstVehQualifiers, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

    ''' <summary>Opens the Catalog tab without a vehicle, which asks for one, and picks its values.</summary>
    Protected Sub ChooseVehicle(ByVal ParamArray sValues As String())
        ' Opening the Catalog tab without a vehicle sends the control to the Vehicle tab, which
        ' asks for the first level, and each value then answers one level.
        ClickTab(oCtl.TabCategory)
        For Each sValue As String In sValues
            Pick(sValue)
        Next
    End Sub

    ''' <summary>Clicks a tab of the tab strip.</summary>
    Protected Sub ClickTab(ByVal oTab As TabPage)
        Dim oRect As Rectangle = oCtl.tabMain.GetTabRect(oCtl.tabMain.TabPages.IndexOf(oTab))
        ' The press is raised 5 pixels inside the tab's header rectangle, so the strip finds that
        ' tab at the point pressed.
        Raise(oCtl.tabMain, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, oRect.X + 5, oRect.Y + 5, 0))
    End Sub

    Protected Sub Search(ByVal eMode As InteropUserControl.eMainMenuMode, ByVal sText As String)
        ClickNode(MenuNode(eMode))
        oCtl.txtSearch.Text = sText
        oCtl.cmdSearch.PerformClick()
        ' Every search must end on the Catalog tab.
        Assert.Same(oCtl.TabCategory, oCtl.tabMain.SelectedTab)
    End Sub

    ''' <summary>Right-clicks a row and picks an item of the menu that opens.</summary>
    Protected Sub MenuClick(ByVal grd As DataGridView, ByVal iRow As Integer, ByVal oItem As ToolStripMenuItem)
        Assert.True(grd.Visible, grd.Name & " is not shown")
        ' The right button's mouse-up on column 4 of the row opens the context menu for that row.
        Raise(grd, "OnCellMouseUp", New DataGridViewCellMouseEventArgs(4, iRow, 0, 0, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)))
        ' Enabled is asserted before PerformClick, so a disabled item fails the test by name and
        ' is not skipped without notice.
        Assert.True(oItem.Enabled, oItem.Text & " is not enabled")
        oItem.PerformClick()
        ' The menu is closed after each pick, so the next MenuClick starts with the menu closed.
        oCtl.ctnMenu.Close()
    End Sub

    ''' <summary>Double-clicks a row of a shown grid.</summary>
    Protected Shared Sub DoubleClickRow(ByVal grd As DataGridView, ByVal iRow As Integer)
        Assert.True(grd.Visible, grd.Name & " is not shown")
        ' The double-click is raised 2 pixels inside column 1 of the row, so the grid places it in
        ' that row.
        Dim oCell As Rectangle = grd.GetCellDisplayRectangle(1, iRow, False)
        Raise(grd, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, oCell.X + 2, oCell.Y + 2, 0))
    End Sub

    ''' <summary>Waits for the control to ask the host whether a repair order is open.</summary>
    Protected Sub WaitForROStatus()
        Dim bAsked As Boolean = False
        ' Each call adds another handler, which sets bAsked the next time the control raises
        ' ROStatusOn.
        AddHandler oCtl.ROStatusOn, Sub(ByRef b As Boolean) bAsked = True
        ' WaitFor keeps the messages flowing until the event comes, or it fails after 20 seconds.
        WaitFor(Function() bAsked)
    End Sub
End Class
