' Drives a step-by-step vehicle pick in the order year, make, model, submodel, engine base, fuel
' type, and sets which parts and labour context-menu items are enabled from the checked state of
' the grids and tree. A left-click in lstVehQualifiers stores the pick in the shared _oVehicle
' with ClearVehicleItem and AddVehicleQualifier, and GetNextQualifier chooses the next kind to
' list. UserSelectedQualifier rebuilds the higher levels from the breadcrumb labels' Tag values
' before listing a level again. Clicking a breadcrumb label returns the pick to that level, and
' ResetQualifiersControls blanks and hides labels from a given level down. The label and list Tags
' must hold the chosen values and kinds for these steps to work.
Partial Public Class InteropUserControl
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Handles a pick in the qualifier list. lblSelectQualifier.Tag names the kind of qualifier
    ''' being listed, and each item's Tag holds the value that goes into _oVehicle. The pick then
    ''' either lists the next kind or starts the spec lookup and ends the chain, after which the
    ''' vehicle is checked as a whole.
    ''' </summary>
    Private Sub lstVehQualifiers_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstVehQualifiers.MouseUp
        ' aspiration is used as the "no further qualifier" marker. The fuel type and region
        ' branches never change it, and the submodel branch only when it lists the engine bases,
        ' so otherwise the check after the Select treats the pick as the last step.
        Dim oGetNextItemChoice As WLVEH.ItemsChoiceType = WLVEH.ItemsChoiceType.aspiration
        Dim oSelectedVehicle As WLVEH.Vehicle = Nothing
        Dim sEngineConfig As String
        Dim sGetVehEngineBaseVal As String

        Try
            ' A right-click, an empty selection, or a missing Tag on the label or the item leaves
            ' the handler before anything in _oVehicle changes.
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Exit Sub
            ElseIf (Me.lstVehQualifiers.SelectedItems.Count <= 0) Then
                Exit Sub
            ElseIf (Me.lblSelectQualifier.Tag Is Nothing) Then
                Exit Sub
            ElseIf (Me.lstVehQualifiers.SelectedItems(0).Tag Is Nothing) Then
                Exit Sub
            End If

            ' Passes the kind, the item's shown text and its Tag value, before the kind-specific
            ' handling below.
            SetUIVehCredentials(False, Me.lblSelectQualifier.Tag, Me.lstVehQualifiers.SelectedItems(0).Text, Me.lstVehQualifiers.SelectedItems(0).Tag)

            ' The Tag holds the kind that was listed, not the kind that was picked, so each Case
            ' reacts to the level the user just finished.
            Select Case (Me.lblSelectQualifier.Tag)
                Case CQInformationServerCtrl.WLVEH.ItemsChoiceType.submodel
                    'Ensure Proper vehicle spec selection
                    If (_Devmode = True) Then
                        AddVehicleQualifier(WLVEH.ItemsChoiceType.submodel, Me.lstVehQualifiers.SelectedItems(0).Tag, _oVehicle)
                        RemoveFromMissingVehQualCol(CQInformationServerCtrl.WLVEH.ACESAttribute.submodel)
                        Me.FormatMajorMinorAttributes(_oVehicle, Nothing, False)
                        ' The asynchronous form of the lookup is used, so this handler carries on
                        ' without waiting for the specifications, and StartProgress shows the wait
                        ' message meanwhile.
                        oVehS.findVehicleSpecificationsAsync(_oVehicle)
                        Me.StartProgress("In Progress. Please wait...")
                    Else
                        AddVehicleQualifier(WLVEH.ItemsChoiceType.submodel, Me.lstVehQualifiers.SelectedItems(0).Tag, _oVehicle)
                        Me.FormatMajorMinorAttributes(_oVehicle, Nothing, False)
                        oVehS.findVehicleSpecificationsAsync(_oVehicle)
                        Me.StartProgress("In Progress. Please wait...")
                    End If
                    sEngineConfig = ""
                    sEngineConfig = GetQualifierValue(CQInformationServerCtrl.WLVEH.ItemsChoiceType.engineConfig)
                    ' If the vehicle already has an engine config or an engine base, the engine
                    ' base, drive type and fuel type values are fetched from _oVehicleDetails.
                    ' Otherwise the engine bases are listed and the next choice is set to
                    ' engineBase, so the pick is not treated as final even when VehicleOK passes.
                    If ((GetQualifierValue(CQInformationServerCtrl.WLVEH.ItemsChoiceType.engineConfig) <> String.Empty) Or (GetQualifierValue(CQInformationServerCtrl.WLVEH.ItemsChoiceType.engineBase) <> String.Empty)) Then
                        GetVehCredentials(Me._oVehicleDetails, WLVEH.ItemsChoiceType.engineBase)
                        GetVehCredentials(Me._oVehicleDetails, CQInformationServerCtrl.WLVEH.ItemsChoiceType.driveType)
                        GetVehCredentials(Me._oVehicleDetails, WLVEH.ItemsChoiceType.fuelType)
                    Else
                        UserSelectedQualifier(CQInformationServerCtrl.WLVEH.ItemsChoiceType.engineBase, CQInformationServerCtrl.WLVEH.ACESAttribute.engineBase)
                        oGetNextItemChoice = CQInformationServerCtrl.WLVEH.ItemsChoiceType.engineBase
                    End If
                ' Fuel type and region clear their old value before the new one is added, so a
                ' repeated pick replaces rather than adds. Both end the chain.
                Case CQInformationServerCtrl.WLVEH.ItemsChoiceType.fuelType
                    ClearVehicleItem(False, Me.lblSelectQualifier.Tag, _oVehicle)
                    AddVehicleQualifier(WLVEH.ItemsChoiceType.fuelType, Me.lstVehQualifiers.SelectedItems(0).Tag, _oVehicle)
                    Me.FormatMajorMinorAttributes(_oVehicle, Nothing, False)
                    oVehS.findVehicleSpecificationsAsync(_oVehicle)
                    Me.StartProgress("In Progress. Please wait...")
                Case CQInformationServerCtrl.WLVEH.ItemsChoiceType.region
                    ClearVehicleItem(False, Me.lblSelectQualifier.Tag, _oVehicle)
                    AddVehicleQualifier(WLVEH.ItemsChoiceType.region, Me.lstVehQualifiers.SelectedItems(0).Tag, _oVehicle)
                    Me.FormatMajorMinorAttributes(_oVehicle, Nothing, False)
                    oVehS.findVehicleSpecificationsAsync(_oVehicle)
                    Me.StartProgress("In Progress. Please wait...")
                Case CQInformationServerCtrl.WLVEH.ItemsChoiceType.engineBase
                    sGetVehEngineBaseVal = ""
                    ' A vehicle value already in _oVehicle is cleared with the True flag and then
                    ' added back, so the vehicle value is kept through the engine base change.
                    sGetVehEngineBaseVal = GetQualifierValue(WLVEH.ItemsChoiceType.vehicle)
                    If (sGetVehEngineBaseVal <> "") Then
                        ClearVehicleItem(True, CQInformationServerCtrl.WLVEH.ItemsChoiceType.vehicle, _oVehicle)
                        AddVehicleQualifier(WLVEH.ItemsChoiceType.vehicle, sGetVehEngineBaseVal, _oVehicle)
                        Me.FormatMajorMinorAttributes(_oVehicle, Nothing, False)
                    End If

                    ClearVehicleItem(False, Me.lblSelectQualifier.Tag, _oVehicle)
                    AddVehicleQualifier(WLVEH.ItemsChoiceType.engineBase, Me.lstVehQualifiers.SelectedItems(0).Tag, _oVehicle)
                    Me.FormatMajorMinorAttributes(_oVehicle, Nothing, False)
                    ' GetNextQualifier gives fuelType when no fuel type is set yet, and that list
                    ' is shown next. Otherwise it gives aspiration, and the chain ends here.
                    oGetNextItemChoice = Me.GetNextQualifier(CQInformationServerCtrl.WLVEH.ItemsChoiceType.engineBase)

                    If (oGetNextItemChoice <> CQInformationServerCtrl.WLVEH.ItemsChoiceType.aspiration) Then
                        UserSelectedQualifier(oGetNextItemChoice, GetAttributeByName(oGetNextItemChoice.ToString()))
                    End If
                ' Covers year, make, model, drive type and any other kind. Example: a year pick
                ' yields make, so makes are listed next. A drive type pick yields aspiration, so
                ' the title resets and the list empties.
                Case Else
                    'Ensure Proper vehicle spec selection
                    ClearVehicleItem(False, Me.lblSelectQualifier.Tag, _oVehicle)
                    AddVehicleQualifier(CType(Me.lblSelectQualifier.Tag, WLVEH.ItemsChoiceType), Me.lstVehQualifiers.SelectedItems(0).Tag, _oVehicle)
                    Me.FormatMajorMinorAttributes(_oVehicle, Nothing, False)
                    oGetNextItemChoice = Me.GetNextQualifier(CType(Me.lblSelectQualifier.Tag, WLVEH.ItemsChoiceType))
                    If (oGetNextItemChoice <> CQInformationServerCtrl.WLVEH.ItemsChoiceType.aspiration) Then
                        UserSelectedQualifier(oGetNextItemChoice, GetAttributeByName(oGetNextItemChoice.ToString()))
                    Else
                        Me.lblSelectQualifier.Text = "Vehicle Qualifiers"
                        Me.lstVehQualifiers.Items.Clear()
                    End If
                    Me.FormatMajorMinorAttributes(_oVehicle, oSelectedVehicle, False)
            End Select

            'Catch Vehicle selection issue
            If (Not (_ColMissingVehQual Is Nothing)) AndAlso ((_ColMissingVehQual.Count > 0)) Then
                FindVehileByACESAttribute(CType(_ColMissingVehQual.Item(1), CQInformationServerCtrl.WLVEH.ACESAttribute), "")
            End If

            'Check if vehicle specified is okay with database
            If (Me.VehicleOK(oACESAttr) = True) Then
                If (oGetNextItemChoice = WLVEH.ItemsChoiceType.aspiration) Then
                    ' ListView.Clear removes the columns as well as the items, unlike the
                    ' Items.Clear used in the Case Else branch.
                    Me.lstVehQualifiers.Clear()
                    Me.ActivateCategoryTab(True)
                End If
            Else
                RaiseEvent MissingVehicleInfo(oACESAttr)
            End If

        Catch objException As Exception
            DisplayErrorMessage(objException.Message.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the year breadcrumb goes back to choosing a year, which clears the year from
    ''' _oVehicle and relists years.
    ''' </summary>
    Private Sub lblYr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblYr.Click
        ' The event is raised but the handler does not stop, so the relisting below still runs on
        ' an empty vehicle.
        If (IfVehicleIsNothing(_oVehicle) = True) Then
            RaiseEvent MissingVehicleInfo(WLVEH.ACESAttribute.year)
        End If
        Me.UserSelectedQualifier(CQInformationServerCtrl.WLVEH.ItemsChoiceType.year, CQInformationServerCtrl.WLVEH.ACESAttribute.year)

        ClearItems(True)

    End Sub

    ''' <summary>
    ''' Works as a cascade down the order year, make, model, submodel, engine base, drive type, fuel
    ''' type. The given level's label and every label below it are blanked and hidden. Example:
    ''' driveType hides lblDrive and lblFuel but leaves year through engine visible. Attributes
    ''' outside these seven change nothing.
    ''' </summary>
    Public Sub ResetQualifiersControls(ByVal oVehQualAttr As CQInformationServerCtrl.WLVEH.ACESAttribute)
        If (oVehQualAttr = CQInformationServerCtrl.WLVEH.ACESAttribute.year) Then
            Me.lblYr.Text = ""
            Me.lblYr.Visible = False
            Me.lblMk.Text = ""
            Me.lblMk.Visible = False
            Me.lblMd.Text = ""
            Me.lblMd.Visible = False
            Me.lblSubMd.Text = ""
            Me.lblSubMd.Visible = False
            Me.lblEng.Text = ""
            Me.lblEng.Visible = False
            Me.lblDrive.Text = ""
            Me.lblDrive.Visible = False
            Me.lblFuel.Text = ""
            Me.lblFuel.Visible = False
        ElseIf (oVehQualAttr = CQInformationServerCtrl.WLVEH.ACESAttribute.make) Then
            Me.lblMk.Text = ""
            Me.lblMk.Visible = False
            Me.lblMd.Text = ""
            Me.lblMd.Visible = False
            Me.lblSubMd.Text = ""
            Me.lblSubMd.Visible = False
            Me.lblEng.Text = ""
            Me.lblEng.Visible = False
            Me.lblDrive.Text = ""
            Me.lblDrive.Visible = False
            Me.lblFuel.Text = ""
            Me.lblFuel.Visible = False
        ElseIf (oVehQualAttr = CQInformationServerCtrl.WLVEH.ACESAttribute.model) Then
            Me.lblMd.Text = ""
            Me.lblMd.Visible = False
            Me.lblSubMd.Text = ""
            Me.lblSubMd.Visible = False
            Me.lblEng.Text = ""
            Me.lblEng.Visible = False
            Me.lblDrive.Text = ""
            Me.lblDrive.Visible = False
            Me.lblFuel.Text = ""
            Me.lblFuel.Visible = False
        ElseIf (oVehQualAttr = CQInformationServerCtrl.WLVEH.ACESAttribute.submodel) Then
            Me.lblSubMd.Text = ""
            Me.lblSubMd.Visible = False
            Me.lblEng.Text = ""
            Me.lblEng.Visible = False
            Me.lblDrive.Text = ""
            Me.lblDrive.Visible = False
            Me.lblFuel.Text = ""
            Me.lblFuel.Visible = False
        ElseIf (oVehQualAttr = CQInformationServerCtrl.WLVEH.ACESAttribute.engineBase) Then
            Me.lblEng.Text = ""
            Me.lblEng.Visible = False
            Me.lblDrive.Text = ""
            Me.lblDrive.Visible = False
            Me.lblFuel.Text = ""
            Me.lblFuel.Visible = False
        ElseIf (oVehQualAttr = CQInformationServerCtrl.WLVEH.ACESAttribute.driveType) Then
            Me.lblDrive.Text = ""
            Me.lblDrive.Visible = False
            Me.lblFuel.Text = ""
            Me.lblFuel.Visible = False
        ElseIf (oVehQualAttr = CQInformationServerCtrl.WLVEH.ACESAttribute.fuelType) Then
            Me.lblFuel.Text = ""
            Me.lblFuel.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' For each of the seven breadcrumb kinds, clears that level with the True flag and re-adds
    ''' every level above it from the label Tags. Then it lists that level's values through
    ''' FindVehileByACESAttribute. For these kinds oGetVehAttr is ignored in favour of the matching
    ''' attribute.
    ''' </summary>
    Public Sub UserSelectedQualifier(ByVal oSelectedItemChoice As CQInformationServerCtrl.WLVEH.ItemsChoiceType, ByVal oGetVehAttr As CQInformationServerCtrl.WLVEH.ACESAttribute)
        If (oSelectedItemChoice = WLVEH.ItemsChoiceType.year) Then
            'Basic ACES attributes will get reset to nothing to allow going back to a higher level basic ACES
            ClearVehicleItem(True, WLVEH.ItemsChoiceType.year, _oVehicle)
            FindVehileByACESAttribute(WLVEH.ACESAttribute.year, "")
        ElseIf (oSelectedItemChoice = WLVEH.ItemsChoiceType.make) Then
            ClearVehicleItem(True, WLVEH.ItemsChoiceType.make, _oVehicle)
            AddVehicleQualifier(WLVEH.ItemsChoiceType.year, Me.lblYr.Tag, _oVehicle)
            FindVehileByACESAttribute(WLVEH.ACESAttribute.make, "")
        ElseIf (oSelectedItemChoice = WLVEH.ItemsChoiceType.model) Then
            ClearVehicleItem(True, WLVEH.ItemsChoiceType.model, _oVehicle)
            ' Example: going back to model keeps year (lblYr.Tag) and make (lblMk.Tag) and lists
            ' models for that pair.
            AddVehicleQualifier(WLVEH.ItemsChoiceType.year, Me.lblYr.Tag, _oVehicle)
            AddVehicleQualifier(WLVEH.ItemsChoiceType.make, Me.lblMk.Tag, _oVehicle)
            FindVehileByACESAttribute(WLVEH.ACESAttribute.model, "")
        ElseIf (oSelectedItemChoice = WLVEH.ItemsChoiceType.submodel) Then
            ClearVehicleItem(True, WLVEH.ItemsChoiceType.submodel, _oVehicle)
            AddVehicleQualifier(WLVEH.ItemsChoiceType.year, Me.lblYr.Tag, _oVehicle)
            AddVehicleQualifier(WLVEH.ItemsChoiceType.make, Me.lblMk.Tag, _oVehicle)
            AddVehicleQualifier(WLVEH.ItemsChoiceType.model, Me.lblMd.Tag, _oVehicle)
            FindVehileByACESAttribute(WLVEH.ACESAttribute.submodel, "")
        ElseIf (oSelectedItemChoice = WLVEH.ItemsChoiceType.engineBase) Then
            ClearVehicleItem(True, WLVEH.ItemsChoiceType.engineBase, _oVehicle)
            AddVehicleQualifier(WLVEH.ItemsChoiceType.year, Me.lblYr.Tag, _oVehicle)
            AddVehicleQualifier(WLVEH.ItemsChoiceType.make, Me.lblMk.Tag, _oVehicle)
            AddVehicleQualifier(WLVEH.ItemsChoiceType.model, Me.lblMd.Tag, _oVehicle)
            AddVehicleQualifier(WLVEH.ItemsChoiceType.submodel, Me.lblSubMd.Tag, _oVehicle)
            FindVehileByACESAttribute(WLVEH.ACESAttribute.engineBase, "")
        ElseIf (oSelectedItemChoice = CQInformationServerCtrl.WLVEH.ItemsChoiceType.driveType) Then
            ClearVehicleItem(True, WLVEH.ItemsChoiceType.driveType, _oVehicle)
            AddVehicleQualifier(WLVEH.ItemsChoiceType.year, Me.lblYr.Tag, _oVehicle)
            AddVehicleQualifier(WLVEH.ItemsChoiceType.make, Me.lblMk.Tag, _oVehicle)
            AddVehicleQualifier(WLVEH.ItemsChoiceType.model, Me.lblMd.Tag, _oVehicle)
            AddVehicleQualifier(WLVEH.ItemsChoiceType.submodel, Me.lblSubMd.Tag, _oVehicle)
            AddVehicleQualifier(WLVEH.ItemsChoiceType.engineBase, Me.lblEng.Tag, _oVehicle)
            FindVehileByACESAttribute(WLVEH.ACESAttribute.driveType, "")

        ElseIf (oSelectedItemChoice = WLVEH.ItemsChoiceType.fuelType) Then
            ' The fuel type level re-adds year through engine base from the labels, and no drive
            ' type is re-added in this branch.
            ClearVehicleItem(True, WLVEH.ItemsChoiceType.fuelType, _oVehicle)
            AddVehicleQualifier(WLVEH.ItemsChoiceType.year, Me.lblYr.Tag, _oVehicle)
            AddVehicleQualifier(WLVEH.ItemsChoiceType.make, Me.lblMk.Tag, _oVehicle)
            AddVehicleQualifier(WLVEH.ItemsChoiceType.model, Me.lblMd.Tag, _oVehicle)
            AddVehicleQualifier(WLVEH.ItemsChoiceType.submodel, Me.lblSubMd.Tag, _oVehicle)
            AddVehicleQualifier(WLVEH.ItemsChoiceType.engineBase, Me.lblEng.Tag, _oVehicle)
            FindVehileByACESAttribute(WLVEH.ACESAttribute.fuelType, "")
        Else
            ' Any other kind is cleared with the False flag, nothing is rebuilt from labels, and
            ' the caller's attribute chooses what gets listed.
            ClearVehicleItem(False, oSelectedItemChoice, _oVehicle)
            FindVehileByACESAttribute(oGetVehAttr, "")
        End If
    End Sub

    ''' <summary>
    ''' Returns the kind to list after the given one, with aspiration meaning there is no further
    ''' step. Year, make and model always advance one level. Submodel and engine base advance only
    ''' when the next value is still unset. Drive type and every other kind return aspiration.
    ''' </summary>
    Public Function GetNextQualifier(ByVal oSelectedItemChoice As CQInformationServerCtrl.WLVEH.ItemsChoiceType) As CQInformationServerCtrl.WLVEH.ItemsChoiceType
        GetNextQualifier = WLVEH.ItemsChoiceType.aspiration
        If (oSelectedItemChoice = WLVEH.ItemsChoiceType.year) Then
            GetNextQualifier = WLVEH.ItemsChoiceType.make
        ElseIf (oSelectedItemChoice = WLVEH.ItemsChoiceType.make) Then
            GetNextQualifier = WLVEH.ItemsChoiceType.model
        ElseIf (oSelectedItemChoice = WLVEH.ItemsChoiceType.model) Then
            GetNextQualifier = WLVEH.ItemsChoiceType.submodel
        ElseIf (oSelectedItemChoice = WLVEH.ItemsChoiceType.submodel) Then
            ' Both conditions must hold: an engine config or an engine base already present skips
            ' the engine step.
            If (GetQualifierValue(WLVEH.ItemsChoiceType.engineConfig) = "" And GetQualifierValue(WLVEH.ItemsChoiceType.engineBase) = "") Then
                GetNextQualifier = WLVEH.ItemsChoiceType.engineBase
            End If
        ElseIf (oSelectedItemChoice = WLVEH.ItemsChoiceType.engineBase) Then
            ' Example: a vehicle that already has a fuel type gets aspiration after engine base,
            ' so no fuel list is shown.
            If (GetQualifierValue(WLVEH.ItemsChoiceType.fuelType) = "") Then GetNextQualifier = WLVEH.ItemsChoiceType.fuelType
        ElseIf (oSelectedItemChoice = WLVEH.ItemsChoiceType.driveType) Then
        End If
    End Function

    ''' <summary>
    ''' Same steps as lblYr_Click for the make level, and it also reports year when _oVehicle is
    ''' empty.
    ''' </summary>
    Private Sub lblMk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMk.Click
        If (IfVehicleIsNothing(_oVehicle) = True) Then
            RaiseEvent MissingVehicleInfo(WLVEH.ACESAttribute.year)
        End If
        Me.UserSelectedQualifier(CQInformationServerCtrl.WLVEH.ItemsChoiceType.make, CQInformationServerCtrl.WLVEH.ACESAttribute.make)
        ClearItems(True)

    End Sub

    ''' <summary>
    ''' Same pattern for the model level.
    ''' </summary>
    Private Sub lblMd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMd.Click
        If (IfVehicleIsNothing(_oVehicle) = True) Then
            RaiseEvent MissingVehicleInfo(WLVEH.ACESAttribute.year)
        End If
        Me.UserSelectedQualifier(CQInformationServerCtrl.WLVEH.ItemsChoiceType.model, CQInformationServerCtrl.WLVEH.ACESAttribute.model)
        ClearItems(True)
    End Sub

    ''' <summary>
    ''' Same pattern for the submodel level.
    ''' </summary>
    Private Sub lblSubMd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSubMd.Click
        If (IfVehicleIsNothing(_oVehicle) = True) Then
            RaiseEvent MissingVehicleInfo(WLVEH.ACESAttribute.year)
        End If
        Me.UserSelectedQualifier(CQInformationServerCtrl.WLVEH.ItemsChoiceType.submodel, CQInformationServerCtrl.WLVEH.ACESAttribute.submodel)
        ClearItems(True)
    End Sub

    ''' <summary>
    ''' Same pattern for the engine base level.
    ''' </summary>
    Private Sub lblEng_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblEng.Click
        If (IfVehicleIsNothing(_oVehicle) = True) Then
            RaiseEvent MissingVehicleInfo(WLVEH.ACESAttribute.year)
        End If
        Me.UserSelectedQualifier(CQInformationServerCtrl.WLVEH.ItemsChoiceType.engineBase, CQInformationServerCtrl.WLVEH.ACESAttribute.engineBase)
        ClearItems(True)
    End Sub

    ''' <summary>
    ''' Same pattern for the drive type level.
    ''' </summary>
    Private Sub lblDrive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDrive.Click
        If (IfVehicleIsNothing(_oVehicle) = True) Then
            RaiseEvent MissingVehicleInfo(WLVEH.ACESAttribute.year)
        End If
        Me.UserSelectedQualifier(CQInformationServerCtrl.WLVEH.ItemsChoiceType.driveType, CQInformationServerCtrl.WLVEH.ACESAttribute.driveType)
        ClearItems(True)
    End Sub

    ''' <summary>
    ''' Same pattern for the fuel type level.
    ''' </summary>
    Private Sub lblFuel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblFuel.Click
        If (IfVehicleIsNothing(_oVehicle) = True) Then
            RaiseEvent MissingVehicleInfo(WLVEH.ACESAttribute.year)
        End If
        Me.UserSelectedQualifier(CQInformationServerCtrl.WLVEH.ItemsChoiceType.fuelType, CQInformationServerCtrl.WLVEH.ACESAttribute.fuelType)
        ClearItems(True)
    End Sub

#End Region

    ''' <summary>
    ''' True when any node at any depth of the tree is checked. It stops at the first hit, and an
    ''' empty tree gives False.
    ''' </summary>
    Private Function CheckedItems(ByVal aTreeView As TreeView) As Boolean
        Dim oTVN As TreeNode
        CheckedItems = False
        For Each oTVN In aTreeView.Nodes
            CheckedItems = ChkBoxValRecursive(oTVN)
            If (CheckedItems = True) Then Exit For
        Next
    End Function

    ''' <summary>
    ''' True when the first cell of any row holds a true value. The loop stops at the first such
    ''' row, and an empty grid gives False.
    ''' </summary>
    Private Function CheckedGridViewItems(ByVal aGridView As DataGridView) As Boolean
        CheckedGridViewItems = False
        For Each Row As DataGridViewRow In aGridView.Rows
            ' In grdPV a checked row without a Tag does not count, so only rows carrying a part
            ' object can enable the part actions.
            If aGridView.Name = "grdPV" Then
                ' The cell value is converted to Boolean, so an empty (Nothing) cell reads as
                ' unchecked.
                CheckedGridViewItems = Row.Cells(0).Value

                If Row.Tag Is Nothing Then
                    CheckedGridViewItems = False
                End If
            Else
                CheckedGridViewItems = Row.Cells(0).Value
            End If
            If CheckedGridViewItems = True Then Exit For
        Next
    End Function

    ''' <summary>
    ''' Depth-first search: a checked node returns True at once, otherwise each child subtree is
    ''' searched until one returns True.
    ''' </summary>
    Private Function ChkBoxValRecursive(ByVal n As TreeNode) As Boolean
        Dim oTN As TreeNode

        ChkBoxValRecursive = False
        If (n.Checked = True) Then
            ChkBoxValRecursive = True
            Exit Function
        End If

        For Each oTN In n.Nodes
            ChkBoxValRecursive = ChkBoxValRecursive(oTN)
            If (ChkBoxValRecursive = True) Then Exit For
        Next
    End Function

#Region "Evaluate context Menus"
    ''' <summary>
    ''' Every context item is first disabled, then the view in use decides which items are turned
    ''' back on. A view value other than grid or tree leaves them all disabled. nMyQOH defaults to
    ''' 0, so callers that omit it never enable the insert-from-inventory item.
    ''' </summary>
    Public Sub EnableDisableCatUIButtons(Optional ByVal nMyQOH As Double = 0)
        Dim bEnableSpecLinkButtons As Boolean
        'Enable/Disable Parts Selection Context Menu items
        Me.DisableContextMenuItems()
        Select Case _PartsDisplayView
            Case ePartsDisplayView.ePartsDisplayView_GridView
                bEnableSpecLinkButtons = CheckedGridViewItems(Me.grdPV)

                ' Needs both a checked row and bEnableROExport. Example: checked True with export
                ' False gives False, and nothing checked gives False.
                MenuItemAddPartsToRO.Enabled = IIf((bEnableSpecLinkButtons = True), bEnableROExport, bEnableSpecLinkButtons)
                MenuItemPriceAndAvailability.Enabled = False
                MenuItemAddPartsToOrder.Enabled = bEnableSpecLinkButtons
                ' Example: a checked row, nMyQOH of 2 and export allowed enables the item, while
                ' nMyQOH of 0 leaves it disabled.
                MenuItemInsertPartFromInventory.Enabled = (bEnableSpecLinkButtons And nMyQOH > 0 And bEnableROExport)

                MenuPartDetailsToolStripMenuItem.Enabled = True
                ToolStripViewSeparator.Visible = True
                MenuShowHideLORDARELPricingToolStripMenuItem.Visible = True
                MenuShowHideDALLANORColumnsToolStripMenuItem.Visible = True

            ' The tree view never sets the part-details item or the insert-from-inventory item,
            ' and it hides the separator and both column toggles shown in grid view.
            Case ePartsDisplayView.ePartsDisplayView_TreeView
                bEnableSpecLinkButtons = CheckedItems(Me.tvwPartsViewDet)
                MenuItemAddPartsToRO.Enabled = IIf((bEnableSpecLinkButtons = True), bEnableROExport, bEnableSpecLinkButtons)
                MenuItemAddPartsToOrder.Enabled = bEnableSpecLinkButtons
                MenuItemPriceAndAvailability.Enabled = False
                ToolStripViewSeparator.Visible = False
                MenuShowHideLORDARELPricingToolStripMenuItem.Visible = False
                MenuShowHideDALLANORColumnsToolStripMenuItem.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Labour counterpart of the parts method: after all items are disabled, add-labour-to-RO is
    ''' enabled only when a grdLab row is checked and bEnableROExport is True.
    ''' </summary>
    Public Sub EnableDisableLabourUIButtons()
        Dim bEnableSpecLinkButtons As Boolean
        DisableContextMenuItems()
        bEnableSpecLinkButtons = CheckedGridViewItems(Me.grdLab)
        MenuItemAddLabourToRO.Enabled = IIf((bEnableSpecLinkButtons = True), bEnableROExport, bEnableSpecLinkButtons)
    End Sub
#End Region
End Class
