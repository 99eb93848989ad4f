' Turns rows the user ticked in the parts grid, the parts tree and the labour grid into item sets
' and hands them to the host through events, and builds the vehicle that lookups are made against.
' Each placement routine walks its rows in order, builds one item per checked row, unchecks that
' row and raises its event only when the set holds at least one item. SetVehicleQualifiers builds
' _oVehicle from a vehicle configuration id, an ACES id or a year, make, model chain, asks the
' vehicle service for details and description, then fills the qualifier labels through
' GetVehCredentials and SetVehQuailifier. Label text shows which levels are chosen and label Tag
' holds their ids, which AddYMMAttributes and the chain read back into _oVehicle.
Imports Microsoft.InteropFormTools

Partial Public Class InteropUserControl
    Inherits UserControl

    'Make this a class Private Member so as to avoid excessive calls to web service

    Sub PlacePartsFromGridToRO()
        ' Collects every ticked row of grdPV into one PartsItemsSet, copying the visible cells
        ' into a new PartInvItem, and raises PlacePartsOnRO once for the whole batch rather than
        ' once per row.
        Dim i As Integer = 0
        Dim v As Decimal = 0
        Dim z As Integer = 0
        Dim SP As Decimal = 0
        Dim nPartItem As PartInvItem
        Dim L As Integer = -1

        Dim oPartItems As PartsItemsSet


        Try
            ' A new set per call, so parts placed by an earlier call are never sent again.
            oPartItems = New PartsItemsSet

            For i = 0 To grdPV.Rows.Count - 1
                With grdPV
                    ' Rows are read top to bottom, so items enter the set in grid order.
                    If .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_Select).Value = True Then
                        nPartItem = New PartInvItem
                        nPartItem.Info = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_Info).Value
                        nPartItem.QTY = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_Qty).Value
                        nPartItem.Linecode = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_LineCode).Value
                        nPartItem.Partnumber = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Value
                        ' With the setting on, the description comes from the grid cell; otherwise
                        ' it is rebuilt from the row's Tag as description, space, position.
                        If My.Settings.USEPARTDESCRIPTION = True Then
                            nPartItem.PartDescription = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartDesc).Value
                        Else
                            ' The row Tag is expected to hold the PartInvItem the row was built
                            ' from; if it holds anything else TryCast yields Nothing, the member
                            ' access throws and the Catch below shows the message, so no event is
                            ' raised for that call.
                            nPartItem.PartDescription = _
                                TryCast(.Rows(i).Tag, PartInvItem).ItemDescription & " " & _
                                TryCast(.Rows(i).Tag, PartInvItem).ItemPosition
                        End If
                        nPartItem.Manufacturer = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_Manufacturer).Value
                        nPartItem.CQListPrice = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQList).Value
                        nPartItem.ListPrice = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_List).Value
                        nPartItem.Cost = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQCost).Value
                        nPartItem.Core = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQCore).Value
                        nPartItem.CustPrice = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CustPrice).Value
                        nPartItem.MyQOH = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_MyQoh).Value
                        nPartItem.StoreQty = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQStoreQty).Value
                        nPartItem.NetworkQty = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQNetworkQty).Value
                        nPartItem.DCQty = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQDCQty).Value
                        nPartItem.PerCarQty = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_CarQty).Value
                        nPartItem.SalesClass = .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_InvSC).Value
                        ' Marks the copy as placed; the item in the row Tag keeps its own status.
                        nPartItem.Status = PartInvItem.ePartStatus.ePartStatus_PUT_ON_RO
                        ' Fallback for an empty grid description, e.g. description "Brake Pad" and
                        ' position "Front" give "Brake Pad Front".
                        If nPartItem.PartDescription = String.Empty Then
                            nPartItem.PartDescription = TryCast(.Rows(i).Tag, PartInvItem).ItemDescription & " " & _
                                                  TryCast(.Rows(i).Tag, PartInvItem).ItemPosition
                        End If
                        ' Every pipe character is removed from the note, e.g. "A|B" becomes "AB".
                        nPartItem.Note = Replace(TryCast(.Rows(i).Tag, PartInvItem).Note, "|", "")
                        nPartItem.ItemPosition = TryCast(.Rows(i).Tag, PartInvItem).ItemPosition
                        nPartItem.ItemDescription = TryCast(.Rows(i).Tag, PartInvItem).ItemDescription
                        'I need to provide some flexibilty since some may want to modify the line to suit their needs
                        nPartItem.CustomExportInfo = GetCustomExportInfo(nPartItem)
                        oPartItems.AddToSet(nPartItem)

                        'Thought there was a problem but its just plain stupid return value of .Checked
                        'when one changes a selected node from checked to unchecked then the actual click
                        'event occurs and deselects the list. So set check = False now.
                        .Rows(i).Cells(eGrdPartViewColumns.GrdPartViewColumns_Select).Value = False


                    End If
                End With
            Next

            ' No event is raised when no row was ticked, so the host never receives an empty set.
            If Not oPartItems.GetPartItemsCol Is Nothing Then
                If oPartItems.GetPartItemsCol.Count > 0 Then
                    RaiseEvent PlacePartsOnRO(oPartItems)
                End If
            End If

        Catch ex As System.Exception
            ' Rows handled before the failure stay unchecked even though their items were not
            ' sent.
            DisplayErrorMessage(ex.Message.ToString)
        Finally
            ' RaiseEvent runs its handlers before this point, so clearing the local does not take
            ' the set away from a handler that kept it.
            oPartItems = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as the grid version, but over the root nodes of tvwPartsViewDet only; bShowQty
    ''' picks which event receives the batch.
    ''' </summary>
    Sub PlacePartsFromTreeViewToRO(Optional bShowQty As Boolean = False)
        Dim i As Integer = 0
        Dim v As Decimal = 0
        Dim z As Integer = 0
        Dim SP As Decimal = 0
        Dim nPartItem As PartInvItem
        Dim L As Integer = -1

        Dim oPartItems As PartsItemsSet

        Try
            oPartItems = New PartsItemsSet

            For i = 0 To Me.tvwPartsViewDet.Nodes.Count - 1
                With Me.tvwPartsViewDet
                    If .Nodes(i).Checked = True Then
                        ' Uses the node's own Tag object, not a copy, so the status, description
                        ' and export info set below change the item the tree holds.
                        nPartItem = .Nodes(i).Tag
                        nPartItem.Status = PartInvItem.ePartStatus.ePartStatus_PUT_ON_RO

                        ' Only overwrites the description when the setting is off; with it on, the
                        ' item keeps whatever description it already had.
                        If My.Settings.USEPARTDESCRIPTION = False Then
                            nPartItem.PartDescription = _
                                nPartItem.ItemDescription & " " & _
                                nPartItem.ItemPosition
                        End If

                        nPartItem.CustomExportInfo = GetCustomExportInfo(nPartItem)

                        oPartItems.AddToSet(nPartItem)

                        'Thought there was a problem but its just plain stupid return value of .Checked
                        'when one changes a selected node from checked to unchecked then the actual click
                        'event occurs and deselects the list. So set check = False now.
                        .Nodes(i).Checked = False

                    End If
                End With
            Next


            If Not oPartItems.GetPartItemsCol Is Nothing Then
                If oPartItems.GetPartItemsCol.Count > 0 Then
                    ' False sends the batch to be placed on the repair order; True sends it to
                    ' DetailViewItemChecked instead.
                    If bShowQty = False Then
                        RaiseEvent PlacePartsOnRO(oPartItems)
                    Else
                        RaiseEvent DetailViewItemChecked(oPartItems)
                    End If
                End If
            End If

        Catch ex As System.Exception
            DisplayErrorMessage(ex.Message.ToString)
        Finally
            oPartItems = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Delegates to PlaceSelectedLabourOnRO so the button and direct calls share one path.
    ''' </summary>
    Private Sub cmdPlaceSelectedLabourOnRo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PlaceSelectedLabourOnRO()
    End Sub
    Sub PlaceSelectedLabourOnRO()
        ' Builds one LabItem per ticked row of grdLab and raises PlaceLabourOnRO once with the
        ' whole set.
        Dim i As Integer = 0
        Dim v As Decimal = 0
        Dim z As Integer = 0
        Dim SP As Decimal = 0
        Dim L As Integer = -1
        Dim tmpNote As String

        Dim LaborItem As LabItem
        Dim oLabItems As LabItemsSet

        Try
            oLabItems = New LabItemsSet

            For i = 0 To grdLab.Rows.Count - 1
                With Me.grdLab
                    If .Rows(i).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_Select).Value = True Then
                        tmpNote = ""
                        ' The row Tag holds note text; single quotes are dropped and CR and LF
                        ' each become a space, so "Check 'A'" then CR LF then "first" gives "Check
                        ' A  first".
                        tmpNote = Replace(CStr(.Rows(i).Tag), "'", "")
                        tmpNote = Replace(tmpNote, vbCr, " ")
                        tmpNote = Replace(tmpNote, vbLf, " ")

                        LaborItem = New LabItem
                        Dim loperation As String

                        ' The operation text is cleaned the same way as the note before the two
                        ' are joined.
                        loperation = .Rows(i).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_LabOp).Value
                        loperation = Replace(loperation, "'", "")
                        loperation = Replace(loperation, vbCr, " ")
                        loperation = Replace(loperation, vbLf, " ")

                        ' Trim drops the joining space when the note is empty, so an empty note
                        ' and "Replace pads" give "Replace pads".
                        LaborItem.Operation = Trim(tmpNote & " " & loperation)
                        ' Removes the phrase wherever it appears and trims again, e.g. "Replace
                        ' pads All Applicable Models" becomes "Replace pads"; inner double spaces
                        ' are left as they are.
                        LaborItem.Operation = Trim(Replace(LaborItem.Operation, "All Applicable Models", ""))
                        LaborItem.Skill = .Rows(i).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_Skill).Value
                        LaborItem.EstTime = .Rows(i).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_EstTime).Value
                        ' A zero quantity is sent as 1 so the labour line always carries a count.
                        If .Rows(i).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_Qty).Value = 0 Then
                            LaborItem.Qty = 1
                        Else
                            LaborItem.Qty = .Rows(i).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_Qty).Value
                        End If
                        ' The id is the grid row index, not the position in the set: ticking rows
                        ' 2 and 5 gives ids 2 and 5.
                        LaborItem.Id = i

                        oLabItems.AddToSet(LaborItem)

                        'Thought there was a problem but its just plain stupid return value of .Checked
                        'when one changes a selected node from checked to unchecked then the actual click
                        'event occurs and deselects the list. So set check = False now.
                        .Rows(i).Cells(eGrdLaborViewColumns.eGrdLaborViewColumns_Select).Value = False
                    End If
                End With
            Next

            If Not oLabItems.GetLabourItemsCol Is Nothing Then
                If oLabItems.GetLabourItemsCol.Count > 0 Then
                    ' Raised only when at least one labour row was ticked.
                    RaiseEvent PlaceLabourOnRO(oLabItems)
                End If
            End If

        Catch ex As System.Exception
            DisplayErrorMessage(ex.Message.ToString)
        Finally
            oLabItems = Nothing
        End Try
    End Sub


    Public Function SetVehicleQualifiers(ByVal nVehicleConfig As String, ByVal nACESId As String, _
                                      ByVal vY As String, ByVal vMk As String, ByVal vMd As String, ByVal vSubMd As String, _
                                      Optional ByVal nRegion As String = "1", Optional ByVal nACESEngineConfig As String = "", _
                                      Optional ByVal nACESEngineBase As String = "") As Boolean

        ' Returns whether VehicleOK accepts the attributes after the vehicle is built; on False
        ' the host also gets MissingVehicleInfo.
        Dim bRet As Boolean = False
        Dim Q As Integer = 0

        Dim VehDetails As New CQInformationServerCtrl.WLVEH.Vehicle

        Try
            ' Region is stored first so it is set even when the lookups below fail.
            _VehRegion = nRegion
            ' Credentials and policy are applied on every call, before any service request.
            oVehS.SetClientCredential(Of Microsoft.Web.Services3.Security.Tokens.UsernameToken)(UT1)
            oVehS.SetPolicy(oPolicy)

            ' A fresh vehicle each call, so qualifiers from an earlier vehicle are discarded.
            _oVehicle = New CQInformationServerCtrl.WLVEH.Vehicle

            ' Resets the qualifier controls from year down and empties the qualifier list before
            ' new values arrive.
            ResetQualifiersControls(CQInformationServerCtrl.WLVEH.ACESAttribute.year)
            lstVehQualifiers.Clear()


            ' Val reads the leading number of the text, so "" or "abc" give 0 and skip this branch
            ' while "12abc" gives 12; a configuration id wins over an ACES id when both are given.
            If Val(nVehicleConfig) > 0 Then

                ' Q is 0 here, so both arrays get exactly one element that pairs the value with
                ' its choice type.
                ReDim _oVehicle.Items(Q)
                ReDim _oVehicle.ItemsElementName(Q)
                _oVehicle.Items(Q) = nVehicleConfig
                _oVehicle.ItemsElementName(Q) = CQInformationServerCtrl.WLVEH.ItemsChoiceType.vehicleConfig

                If _oVehicleDetails Is Nothing Then
                    _oVehicleDetails = New CQInformationServerCtrl.WLVEH.Vehicle
                End If

                ' The details request takes _oVehicle, the description request takes
                ' _oVehicleDetails, and the labels are then filled from _oVehicleDetails.
                oVehS.getVehicleDetailsAsync(_oVehicle)
                StartProgress("In Progress. Please wait...")
                oVehS.getVehicleDescriptionAsync(_oVehicleDetails)
                StartProgress("In Progress. Please wait...")
                GetVehCredentials(_oVehicleDetails)

                ' When the details show neither an engine configuration nor an engine base, the
                ' engine list is opened so the user can pick one.
                If GetQualifierValueFrom(CQInformationServerCtrl.WLVEH.ItemsChoiceType.engineConfig, _oVehicleDetails) = "" And _
                    GetQualifierValueFrom(CQInformationServerCtrl.WLVEH.ItemsChoiceType.engineBase, _oVehicleDetails) = "" Then
                    'If NO ENGINE IS FOUND then show eng list box
                    FindVehileByACESAttribute(CQInformationServerCtrl.WLVEH.ACESAttribute.engineBase, "")
                End If

            ElseIf Val(nACESId) > 0 Then

                ' Index 0 carries the ACES vehicle id; an engine value, if any, goes in index 1.
                ReDim _oVehicle.Items(Q)
                ReDim _oVehicle.ItemsElementName(Q)
                _oVehicle.Items(Q) = nACESId
                _oVehicle.ItemsElementName(Q) = CQInformationServerCtrl.WLVEH.ItemsChoiceType.vehicle

                ' Engine configuration is preferred; engine base is used only when configuration
                ' has no positive value. ReDim Preserve grows both arrays to two elements and
                ' keeps index 0.
                If Val(nACESEngineConfig) > 0 Then
                    Q += 1
                    ReDim Preserve _oVehicle.Items(Q)
                    ReDim Preserve _oVehicle.ItemsElementName(Q)
                    _oVehicle.Items(Q) = nACESEngineConfig
                    _oVehicle.ItemsElementName(Q) = CQInformationServerCtrl.WLVEH.ItemsChoiceType.engineConfig

                ElseIf Val(nACESEngineBase) > 0 Then
                    Q += 1
                    ReDim Preserve _oVehicle.Items(Q)
                    ReDim Preserve _oVehicle.ItemsElementName(Q)
                    _oVehicle.Items(Q) = nACESEngineBase
                    _oVehicle.ItemsElementName(Q) = CQInformationServerCtrl.WLVEH.ItemsChoiceType.engineBase

                End If

                If _oVehicleDetails Is Nothing Then
                    _oVehicleDetails = New CQInformationServerCtrl.WLVEH.Vehicle
                End If

                oVehS.getVehicleDetailsAsync(_oVehicle)
                StartProgress("In Progress. Please wait...")
                oVehS.getVehicleDescriptionAsync(_oVehicleDetails)
                StartProgress("In Progress. Please wait...")
                GetVehCredentials(_oVehicleDetails)

                If GetQualifierValueFrom(CQInformationServerCtrl.WLVEH.ItemsChoiceType.engineConfig, _oVehicleDetails) = "" And _
                    GetQualifierValueFrom(CQInformationServerCtrl.WLVEH.ItemsChoiceType.engineBase, _oVehicleDetails) = "" Then
                    'If NO ENGINE IS FOUND then show eng list box
                    FindVehileByACESAttribute(CQInformationServerCtrl.WLVEH.ACESAttribute.engineBase, "")
                End If


            Else

                ' Set while the chain below selects values one level at a time, and cleared after
                ' it and in the Catch.
                _DoNotSearch = True

                ' An empty year adds nothing; each later level is only tried when the year label
                ' shows text.
                If vY = String.Empty Then

                Else
                    ' The lookup fills lblYr when it finds the year; its Tag then holds the id
                    ' that goes into _oVehicle.
                    FindVehileByACESAttribute(CQInformationServerCtrl.WLVEH.ACESAttribute.year, vY)

                    If lblYr.Text.Length > 0 Then
                        AddVehicleQualifier(CQInformationServerCtrl.WLVEH.ItemsChoiceType.year, Me.lblYr.Tag, _oVehicle)
                    End If
                End If

                ' Each level needs every level above it to show text in its label, so the chain
                ' stops at the first level the lookup did not fill: a year found but a make not
                ' found skips model, submodel and engine.
                If vMk <> String.Empty And Me.lblYr.Text.Length > 0 Then
                    FindVehileByACESAttribute(CQInformationServerCtrl.WLVEH.ACESAttribute.make, vMk)
                    If Me.lblMk.Text.Length > 0 Then
                        AddVehicleQualifier(CQInformationServerCtrl.WLVEH.ItemsChoiceType.make, Me.lblMk.Tag, _oVehicle)
                    End If
                End If

                If vMd <> String.Empty And Me.lblYr.Text.Length > 0 And Me.lblMk.Text.Length > 0 Then
                    FindVehileByACESAttribute(CQInformationServerCtrl.WLVEH.ACESAttribute.model, vMd)
                    If Me.lblMd.Text.Length > 0 Then
                        AddVehicleQualifier(CQInformationServerCtrl.WLVEH.ItemsChoiceType.model, Me.lblMd.Tag, _oVehicle)
                    End If
                End If

                If vSubMd <> String.Empty And Me.lblYr.Text.Length > 0 And Me.lblMk.Text.Length > 0 And lblMd.Text.Length > 0 Then
                    FindVehileByACESAttribute(CQInformationServerCtrl.WLVEH.ACESAttribute.submodel, vSubMd)
                    If Me.lblSubMd.Text.Length > 0 Then
                        AddVehicleQualifier(CQInformationServerCtrl.WLVEH.ItemsChoiceType.submodel, Me.lblSubMd.Tag, _oVehicle)
                    End If
                End If


                ' The engine base is tried only when year, make, model and submodel all show text.
                If nACESEngineBase <> String.Empty And Me.lblYr.Text.Length > 0 And Me.lblMk.Text.Length > 0 And lblMd.Text.Length > 0 And lblSubMd.Text.Length > 0 Then
                    FindVehileByACESAttribute(CQInformationServerCtrl.WLVEH.ACESAttribute.engineBase, nACESEngineBase)
                    If Me.lblEng.Text.Length > 0 Then
                        AddVehicleQualifier(CQInformationServerCtrl.WLVEH.ItemsChoiceType.engineBase, Me.lblEng.Tag, _oVehicle)
                    End If
                End If

            End If

            _DoNotSearch = False

            ' Runs for all three branches, so a vehicle built from ids is checked the same way as
            ' one built from the chain.
            bRet = VehicleOK(oACESAttr)

            If bRet = False Then
                RaiseEvent MissingVehicleInfo(oACESAttr)
            End If

            Return bRet

        Catch ex As System.Exception
            ' Any failure gives the same fixed message and a False result; MissingVehicleInfo is
            ' not raised in this case.
            DisplayErrorMessage("Unable to set vehicle object [SetVehicleQualifiers]")
            _DoNotSearch = False
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Sends the vehicle built so far to the service and refills the qualifier labels from the
    ''' result.
    ''' </summary>
    Public Sub PostAndGetVehicleInfo()

        Try

            ' Credentials and policy are applied before each use of the service, as in
            ' SetVehicleQualifiers.
            oVehS.SetClientCredential(Of Microsoft.Web.Services3.Security.Tokens.UsernameToken)(UT1)
            oVehS.SetPolicy(oPolicy)

            'EStablish a global vehicle variable that will be used as a reference!!!

            If _oVehicleDetails Is Nothing Then
                _oVehicleDetails = New CQInformationServerCtrl.WLVEH.Vehicle
            End If

            ' Arrays are reference types, so _oVehicleDetails now shares the same Items and
            ' ItemsElementName arrays as _oVehicle rather than holding copies.
            _oVehicleDetails.Items = _oVehicle.Items
            _oVehicleDetails.ItemsElementName = _oVehicle.ItemsElementName

            oVehS.getVehicleDetailsAsync(_oVehicleDetails)
            StartProgress("In Progress. Please wait...")
            oVehS.getVehicleDescriptionAsync(_oVehicleDetails)
            StartProgress("In Progress. Please wait...")
            GetVehCredentials(_oVehicleDetails)


        Catch ex As System.Exception
            DisplayErrorMessage(ex.Message.ToString)
        End Try

    End Sub

    'Quick and dirty way to populate vehicle info based on Q value
    Private Sub SetVehQuailifier(ByVal oVehQ As CQInformationServerCtrl.WLVEH.ItemsChoiceType, ByVal vQName As String, ByVal vItemId As String)
        ' Shows a qualifier's text in its label and keeps the id in the label's Tag, where
        ' AddYMMAttributes and the chain read it back.
        Dim L As Integer = 0
        Try
            ' Choice types not listed here leave every label unchanged.
            Select Case oVehQ

                Case CQInformationServerCtrl.WLVEH.ItemsChoiceType.year
                    Me.lblYr.Text = vQName
                    lblYr.Tag = vItemId
                    Me.lblYr.Visible = True

                Case CQInformationServerCtrl.WLVEH.ItemsChoiceType.make
                    Me.lblMk.Text = vQName
                    lblMk.Tag = vItemId
                    Me.lblMk.Visible = True
                    ' Each label is placed 10 pixels right of the one before, e.g. lblYr at Left 5
                    ' and Width 40 puts lblMk at 55; year and engine keep their own positions and
                    ' start each run.
                    Me.lblMk.Left = Me.lblYr.Left + Me.lblYr.Width + 10

                Case CQInformationServerCtrl.WLVEH.ItemsChoiceType.model
                    Me.lblMd.Text = vQName
                    Me.lblMd.Tag = vItemId
                    Me.lblMd.Visible = True
                    Me.lblMd.Left = Me.lblMk.Left + Me.lblMk.Width + 10

                Case CQInformationServerCtrl.WLVEH.ItemsChoiceType.submodel
                    Me.lblSubMd.Text = vQName
                    lblSubMd.Tag = vItemId
                    Me.lblSubMd.Visible = True
                    Me.lblSubMd.Left = Me.lblMd.Left + Me.lblMd.Width + 10

                Case CQInformationServerCtrl.WLVEH.ItemsChoiceType.engineBase
                    Me.lblEng.Text = vQName
                    lblEng.Tag = vItemId
                    Me.lblEng.Visible = True

                Case CQInformationServerCtrl.WLVEH.ItemsChoiceType.driveType
                    Me.lblDrive.Text = vQName
                    lblDrive.Tag = vItemId
                    Me.lblDrive.Visible = True
                    Me.lblDrive.Left = Me.lblEng.Left + Me.lblEng.Width + 10

                Case CQInformationServerCtrl.WLVEH.ItemsChoiceType.fuelType
                    Me.lblFuel.Text = vQName
                    lblFuel.Tag = vItemId
                    Me.lblFuel.Visible = True
                    Me.lblFuel.Left = Me.lblDrive.Left + Me.lblDrive.Width + 10

            End Select
        Catch ex As System.Exception
            DisplayErrorMessage(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the qualifier labels from a vehicle: the Tag gets the vehicle's id, the text the
    ''' matching field of the last vehicle description (the id when the description has none).
    ''' Only oVehQ is filled when given; aspiration (the default) stands for all labels.
    ''' </summary>
    Private Sub GetVehCredentials(ByVal oVeh As CQInformationServerCtrl.WLVEH.Vehicle, Optional ByVal oVehQ As CQInformationServerCtrl.WLVEH.ItemsChoiceType = WLVEH.ItemsChoiceType.aspiration)
        Dim sId As String
        Dim sName As String
        Try
            ' Nothing is filled when IfVehicleIsNothing reports the vehicle as empty.
            If IfVehicleIsNothing(oVeh) Then Exit Sub
            ' Labels are filled in this fixed order, so drive and fuel are laid out after the
            ' engine label.
            For Each oQ As WLVEH.ItemsChoiceType In New WLVEH.ItemsChoiceType() {WLVEH.ItemsChoiceType.year, WLVEH.ItemsChoiceType.make, WLVEH.ItemsChoiceType.model, _
                    WLVEH.ItemsChoiceType.submodel, WLVEH.ItemsChoiceType.engineBase, WLVEH.ItemsChoiceType.driveType, WLVEH.ItemsChoiceType.fuelType}
                ' Aspiration serves as the "all labels" value, so asking for aspiration alone
                ' fills every listed qualifier rather than just one.
                If oVehQ <> WLVEH.ItemsChoiceType.aspiration And oVehQ <> oQ Then Continue For
                sId = GetQualifierValueFrom(oQ, oVeh)
                ' Qualifiers the vehicle does not carry are skipped and their labels keep whatever
                ' they showed.
                If sId = "" Then Continue For
                ' The engine base description is compound; the other fields are plain text.
                If oQ = WLVEH.ItemsChoiceType.engineBase Then
                    ' Without a description there is no name here, and the id is shown instead
                    ' below.
                    sName = If(_oFSDescription Is Nothing OrElse _oFSDescription.engineBase Is Nothing, "", ParseCompoundDescription(_oFSDescription.engineBase))
                Else
                    sName = GetQualifierValueByName(_oFSDescription, oQ.ToString)
                End If
                ' The id stands in for a missing name, e.g. id "1234" with no description shows
                ' "1234".
                If sName = "" Then sName = sId
                SetVehQuailifier(oQ, sName, sId)
            Next
        Catch ex As System.Exception
            DisplayErrorMessage(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the value the user picked for a qualifier (text and id Tag of its label) and takes the
    ''' qualifier out of the missing-qualifier queue.
    ''' </summary>
    Private Sub SetUIVehCredentials(ByVal bReset As Boolean, ByVal oVehQ As CQInformationServerCtrl.WLVEH.ItemsChoiceType, ByVal vQName As String, ByVal vItemId As String)
        ' The label is set before the qualifier leaves the missing queue, so the picked value is
        ' on screen by then.
        SetVehQuailifier(oVehQ, vQName, vItemId)
        ' The attribute is looked up by the qualifier's enum name, e.g. make is passed as "make".
        RemoveFromMissingVehQualCol(GetAttributeByName(oVehQ.ToString))
    End Sub

    ''' <summary>
    ''' Adds year, make, model and submodel back to _oVehicle from the Tags of the labels that show
    ''' a value, as UserSelectedQualifier does for the levels above the one picked.
    ''' </summary>
    Private Sub AddYMMAttributes()
        ' Levels are added in order year, make, model, submodel, and a level whose label is empty
        ' is left out.
        If Me.lblYr.Text.Length > 0 Then AddVehicleQualifier(WLVEH.ItemsChoiceType.year, Me.lblYr.Tag, _oVehicle)
        If Me.lblMk.Text.Length > 0 Then AddVehicleQualifier(WLVEH.ItemsChoiceType.make, Me.lblMk.Tag, _oVehicle)
        If Me.lblMd.Text.Length > 0 Then AddVehicleQualifier(WLVEH.ItemsChoiceType.model, Me.lblMd.Tag, _oVehicle)
        If Me.lblSubMd.Text.Length > 0 Then AddVehicleQualifier(WLVEH.ItemsChoiceType.submodel, Me.lblSubMd.Tag, _oVehicle)
    End Sub

End Class
