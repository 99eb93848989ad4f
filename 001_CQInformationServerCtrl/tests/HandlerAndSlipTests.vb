Imports CQInformationServerCtrl.WLVEH

' The handlers joined for the VehicleOld combos (J16) and the settings' Apply (J14), and the mended
' slips a job shows, through the control as the example host joins it.
Public Class HandlerAndSlipTests
    Inherits CatalogSteps

    ''' <summary>
    ''' Casts each combo item to MyList and keeps its name, so a test compares the listed names in
    ''' the combo's own order; an item of any other type makes the cast throw.
    ''' </summary>
    Private Shared Function Names(ByVal oCb As ComboBox) As String()
        Return oCb.Items.Cast(Of MyList).Select(Function(o) o.name).ToArray
    End Function

    ''' <summary>
    ''' The VehicleOld combos are walked from the top down, and each choice is expected to fill only
    ''' the next combo: year 0 (2005) lists the makes, make 0 (Ford) lists the models, and model 1
    ''' lists the submodels.
    ''' </summary>
    <Fact>
    Public Sub J16_EachVehicleOldComboListsTheNextLevelForTheValueChosen()
        RunHosted(Sub()
                ' FindVehileBy with the year attribute fills only the year combo; every later
                ' combo is filled by the handler of the combo above it.
                oCtl.FindVehileBy(ACESAttribute.year)
                Assert.Equal({"2005", "2006", "2007"}, Names(oCtl.cmbvY))
                ' Setting SelectedIndex from code raises the same selection change a person's
                ' choice raises, so the handler joined to cmbvY runs here and fills cmbvMk.
                oCtl.cmbvY.SelectedIndex = 0
                Assert.Equal({"Ford", "Honda"}, Names(oCtl.cmbvMk))
                oCtl.cmbvMk.SelectedIndex = 0
                Assert.Equal({"F-150", "Focus"}, Names(oCtl.cmbvMd))
                ' Index 1 is Focus because the models are listed as F-150, Focus; index 0 would
                ' list the submodels of the F-150 instead.
                oCtl.cmbvMd.SelectedIndex = 1
                Assert.Equal({"SE", "ZX3"}, Names(oCtl.cmbvSubMd))
                ' Another year empties the levels below and lists that year's makes only.
                oCtl.cmbvY.SelectedIndex = 2
                Assert.Equal({"Chevrolet"}, Names(oCtl.cmbvMk))
                Assert.Empty(oCtl.cmbvMd.Items)
                ' Dialogs stays empty only if no handler opened a message box, because
                ' AnswerDialogs records every visible dialog.
                Assert.Empty(Dialogs)
            End Sub)
    End Sub

    ''' <summary>
    ''' Settings chosen on the settings panel must reach the parts grid when Apply is clicked, and
    ''' must be saved so that a control built later shows them.
    ''' </summary>
    <Fact>
    Public Sub J14_ApplyKeepsTheChoicesForANewControlAndShowsTheColumns()
        Dim oSettings As Global.CQInformationServerCtrl.My.MySettings = Global.CQInformationServerCtrl.My.MySettings.Default
        Dim aNames() As String = {"DISPLAYAICOLS", "DISPLAYCQPRICING", "PRESERVECOLWIDTH", "PRESERVECOLPOS", "USEPARTDESCRIPTION", "CUSTOMEXPORT", "PARTSVIEWCOLWIDTH", "PARTSVIEWCOLPOS"}
        ' Each setting is read by name through the settings indexer, and its value is stored at
        ' the same index as its name, so the Finally block can put each one back in pairs.
        Dim aSaved() As Object = aNames.Select(Function(s) oSettings(s)).ToArray
        Try
            RunHosted(Sub()
                    ' The settings node is looked up by the enum member's name, because ToString
                    ' on an enum gives the member name and the menu nodes are keyed by that name.
                    ClickNode(oCtl.tvwMainMenu.Nodes(InteropUserControl.eMainMenuMode.eMainMenuMode_SETT.ToString))
                    Assert.True(oCtl.PanSettings.Visible)
                    oCtl.chkShowAICols.Checked = True
                    oCtl.chkShowCQPricing.Checked = False
                    oCtl.chkPreserveColWidth.Checked = False
                    oCtl.chkPreserveColPos.Checked = True
                    oCtl.chkUsePartsDesc.Checked = True
                    ' Ticks the third item of the custom export list; the new control later has to
                    ' show that same item ticked.
                    oCtl.chkCustomExportList.SetItemChecked(2, True)
                    Assert.True(oCtl.cmdApplySettings.Visible)
                    ' Visible is asserted before the click so that a hidden Apply button fails
                    ' with a clear assertion and not with a missing effect.
                    oCtl.cmdApplySettings.PerformClick()
                    ' Customer price and QOH (DALLANOR) shown, CQ list and cost hidden.
                    Assert.True(oCtl.grdPV.Columns(10).Visible And oCtl.grdPV.Columns(12).Visible)
                    ' Or evaluates both columns, so the assertion fails if either column 7 or
                    ' column 8 is still shown.
                    Assert.False(oCtl.grdPV.Columns(7).Visible Or oCtl.grdPV.Columns(8).Visible)
                End Sub)
            ' What was saved, read back from the disk by a new control.
            oSettings.Reload()
            ' The new control is built after Reload, so its check boxes come from the settings
            ' file on disk; this shows that Apply saved the choices and did not only change them
            ' in memory.
            Using oNew As New InteropUserControl
                ' The expected values are, in order, the five check box values set in the hosted
                ' run above.
                Assert.Equal({True, False, False, True, True}, {oNew.chkShowAICols.Checked, oNew.chkShowCQPricing.Checked, oNew.chkPreserveColWidth.Checked, oNew.chkPreserveColPos.Checked, oNew.chkUsePartsDesc.Checked})
                Assert.True(oNew.chkCustomExportList.GetItemChecked(2))
            End Using
        Finally
            ' Puts back every named setting, and Save writes them to the file, so later tests and
            ' later runs start from the earlier values.
            For i As Integer = 0 To aNames.Length - 1
                oSettings(aNames(i)) = aSaved(i)
            Next
            oSettings.Save()
        End Try
    End Sub

    <Fact>
    Public Sub AlternateAndSupersessionRowsAreLabelledSo()
        RunHosted(Sub()
                ChooseVehicle("2005", "Ford", "Focus", "SE")
                Search(InteropUserControl.eMainMenuMode.eMainMenuMode_SRCH_PART, "PD1234")
                ' The banner row sits directly above the part it labels: PartRow finds the row
                ' whose column 4 holds PD1234M, and one less is the banner.
                Dim oBanner As DataGridViewRow = oCtl.grdPV.Rows(PartRow("PD1234M") - 1)
                Assert.StartsWith("Alternate ", CStr(oBanner.Cells(1).Value))
                ' A text row: no check box, and one cell per column.
                Assert.IsType(Of DataGridViewTextBoxCell)(oBanner.Cells(0))
                ' The banner row holds as many cells as the grid has columns, so it is a full row
                ' and not a shortened one.
                Assert.Equal(oCtl.grdPV.ColumnCount, oBanner.Cells.Count)
                Search(InteropUserControl.eMainMenuMode.eMainMenuMode_SRCH_PART, "PD2210")
                Assert.StartsWith("Supersession ", CStr(oCtl.grdPV.Rows(PartRow("PD2210A") - 1).Cells(1).Value))
            End Sub)
    End Sub

    <Fact>
    Public Sub PriceAndAvailabilityAddsThePartNoteToTheOrderRowsOwnText()
        RunHosted(Sub()
                ChooseVehicle("2005", "Ford", "Focus", "SE")
                Search(InteropUserControl.eMainMenuMode.eMainMenuMode_SRCH_PART, "PD1234")
                ' Ticking cell 0 marks this row as the one Add to Order takes.
                oCtl.grdPV.Rows(PartRow("PD1234")).Cells(0).Value = True
                MenuClick(oCtl.grdPV, PartRow("PD1234"), oCtl.MenuItemAddPartsToOrder)
                ' Keeps the order row's own text from column 5 before any price request, so the
                ' expected value can be built from it.
                Dim sText As String = oCtl.grdOrder.Rows(0).Cells(5).Value
                ' The parts grid now shows another part in its first row.
                Search(InteropUserControl.eMainMenuMode.eMainMenuMode_SRCH_PART, "SK1000")
                ClickTab(oCtl.TabOrder)
                MenuClick(oCtl.grdOrder, 0, oCtl.MenuItemPriceAndAvailability)
                ' The request is made twice, but the expected text holds the note only once, so a
                ' second request must not add it again.
                MenuClick(oCtl.grdOrder, 0, oCtl.MenuItemPriceAndAvailability)
                Assert.Equal(sText & vbCrLf & "Includes wear sensors and hardware" & vbCrLf, oCtl.grdOrder.Rows(0).Cells(5).Value)
            End Sub)
    End Sub
End Class
