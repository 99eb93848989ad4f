' Builds a vehicle's qualifier list by choosing, group by group, between a single configuration
' value read through GetQualifierValue and the detailed values held on a source vehicle, then
' moving the result onto that source vehicle. A vehicle keeps its qualifiers as two parallel
' arrays, Items holding values and ItemsElementName holding the qualifier kind at the same index.
' AddVehicleQualifier and ClearVehicleItem are the only writers here that grow or filter those
' arrays, and CopyVehItems replaces them wholesale. FormatMajorMinorAttributes drives the others
' and ends by calling CopyVehItems.
Partial Public Class InteropUserControl
    Inherits System.Windows.Forms.UserControl

#Region "Public Control Members and Methods"

    ''' <summary>
    ''' bMajor True keeps only configuration-level values, while False also pulls detailed values
    ''' from oFromVeh whenever a group's configuration value is empty. New entries are appended
    ''' after whatever oToVeh already holds, with no check for duplicates, so calling this twice on
    ''' the same target repeats entries.
    ''' </summary>
    Public Sub FormatMajorMinorAttributes(ByRef oFromVeh As WLVEH.Vehicle, ByRef oToVeh As WLVEH.Vehicle, ByVal bMajor As Boolean)
        Dim sValue As String = ""
        Try
            'The "To" vehicle should already be set
            'with the prior level attributes
            If oToVeh Is Nothing Then
                ' Because oToVeh is ByRef, the caller's variable receives this new vehicle, and it
                ' does so even when oFromVeh turns out to be Nothing just below.
                oToVeh = New WLVEH.Vehicle
            End If
            If oFromVeh Is Nothing Then
                ' With no source vehicle nothing is added or copied, so oToVeh keeps only its
                ' prior entries, or stays empty if it was just created.
                Exit Sub
            End If

            'Level 1
            If GetQualifierValue(WLVEH.ItemsChoiceType.vehicleConfig) <> "" Then
                ' A vehicleConfig value outranks everything else, so it is the only entry added
                ' here and the jump goes straight to the copy step, skipping the level 2 and level
                ' 4 groups.
                Call AddVehicleQualifier(WLVEH.ItemsChoiceType.vehicleConfig, GetQualifierValue(WLVEH.ItemsChoiceType.vehicleConfig), oToVeh)
                GoTo ProcCopyVehItems
            ElseIf GetQualifierValue(WLVEH.ItemsChoiceType.vehicle) <> "" Then
                ' A vehicle value stands in for year, make, model, submodel and region, so the
                ' jump skips only level 2; the level 4 groups below still run.
                Call AddVehicleQualifier(WLVEH.ItemsChoiceType.vehicle, GetQualifierValue(WLVEH.ItemsChoiceType.vehicle), oToVeh)
                GoTo ProcLevel4Attrs
            End If

            'Level 2
            If Not bMajor Then
                ' Level 2 runs only for minor formatting. Each value comes from oFromVeh, and an
                ' empty string means the qualifier is absent, so nothing is added for it.
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.year, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.year, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.make, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.make, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.model, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.model, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.submodel, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.submodel, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.region, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.region, sValue, oToVeh)
                End If
            End If

' Reached by falling through from level 2 or by the jump from the vehicle branch.
ProcLevel4Attrs:
            'Level 4BedConfiguration
            If GetQualifierValue(WLVEH.ItemsChoiceType.bedConfig) <> "" Then
                ' Each grouped block follows one rule: a non-empty configuration value from
                ' GetQualifierValue wins. Otherwise, only when bMajor is False, the detailed parts
                ' are copied from oFromVeh. With bMajor True and an empty configuration value, the
                ' group adds nothing.
                Call AddVehicleQualifier(WLVEH.ItemsChoiceType.bedConfig, GetQualifierValue(WLVEH.ItemsChoiceType.bedConfig), oToVeh)
            ElseIf Not bMajor Then
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.bedLength, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.bedLength, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.bedType, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.bedType, sValue, oToVeh)
                End If
            End If

            'Level 4BodyStyleConfig
            If GetQualifierValue(WLVEH.ItemsChoiceType.bodyStyleConfig) <> "" Then
                Call AddVehicleQualifier(WLVEH.ItemsChoiceType.bodyStyleConfig, GetQualifierValue(WLVEH.ItemsChoiceType.bodyStyleConfig), oToVeh)
            ElseIf Not bMajor Then
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.bodyNumDoors, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.bodyNumDoors, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.bodyType, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.bodyType, sValue, oToVeh)
                End If
            End If

            'Level 4DriveType
            If GetQualifierValue(WLVEH.ItemsChoiceType.driveType) <> "" Then
                ' Drive type, manufacturer body code and wheelbase have no detailed fallback, so
                ' they are added only from GetQualifierValue, whatever bMajor is.
                Call AddVehicleQualifier(WLVEH.ItemsChoiceType.driveType, GetQualifierValue(WLVEH.ItemsChoiceType.driveType), oToVeh)
            End If

            'Level 4MfrBodyCode
            If GetQualifierValue(WLVEH.ItemsChoiceType.mfrBodyCode) <> "" Then
                Call AddVehicleQualifier(WLVEH.ItemsChoiceType.mfrBodyCode, GetQualifierValue(WLVEH.ItemsChoiceType.mfrBodyCode), oToVeh)
            End If

            'Level 4Wheelbase
            If GetQualifierValue(WLVEH.ItemsChoiceType.wheelBase) <> "" Then
                Call AddVehicleQualifier(WLVEH.ItemsChoiceType.wheelBase, GetQualifierValue(WLVEH.ItemsChoiceType.wheelBase), oToVeh)
            End If

            'Level 4BrakeConfig
            If GetQualifierValue(WLVEH.ItemsChoiceType.brakeConfig) <> "" Then
                Call AddVehicleQualifier(WLVEH.ItemsChoiceType.brakeConfig, GetQualifierValue(WLVEH.ItemsChoiceType.brakeConfig), oToVeh)
            ElseIf Not bMajor Then
                ' Brake details come from oFromVeh only when brakeConfig is empty and formatting
                ' is minor.
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.frontBrakeType, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.frontBrakeType, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.rearBrakeType, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.rearBrakeType, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.brakeSystem, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.brakeSystem, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.brakeABS, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.brakeABS, sValue, oToVeh)
                End If
            End If

            'Level 4SpringTypeConfig
            If GetQualifierValue(WLVEH.ItemsChoiceType.springTypeConfig) <> "" Then
                Call AddVehicleQualifier(WLVEH.ItemsChoiceType.springTypeConfig, GetQualifierValue(WLVEH.ItemsChoiceType.springTypeConfig), oToVeh)
            ElseIf Not bMajor Then
                ' Front and rear spring types are taken from oFromVeh only when springTypeConfig
                ' gave nothing and bMajor is False.
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.frontSpringType, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.frontSpringType, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.rearSpringType, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.rearSpringType, sValue, oToVeh)
                End If
            End If

            'Level 4SteeringConfig
            If GetQualifierValue(WLVEH.ItemsChoiceType.steeringConfig) <> "" Then
                Call AddVehicleQualifier(WLVEH.ItemsChoiceType.steeringConfig, GetQualifierValue(WLVEH.ItemsChoiceType.steeringConfig), oToVeh)
            ElseIf Not bMajor Then
                ' Steering type and system are copied only on the minor path, when steeringConfig
                ' is empty.
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.steeringType, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.steeringType, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.steeringSystem, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.steeringSystem, sValue, oToVeh)
                End If
            End If

            'Level 4EngineConfig
            If GetQualifierValue(WLVEH.ItemsChoiceType.engineConfig) <> "" Then
                Call AddVehicleQualifier(WLVEH.ItemsChoiceType.engineConfig, GetQualifierValue(WLVEH.ItemsChoiceType.engineConfig), oToVeh)
            ElseIf Not bMajor Then
                ' The engine group has the most detailed parts. Each is taken from oFromVeh and
                ' added in this order when non-empty, so the appended order of oToVeh's entries
                ' follows these lines.
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.engineDesignation, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.engineDesignation, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.engineVIN, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.engineVIN, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.valves, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.valves, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.engineBase, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.engineBase, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.fuelDeliveryType, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.fuelDeliveryType, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.fuelDeliverySubType, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.fuelDeliverySubType, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.fuelSystemControlType, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.fuelSystemControlType, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.fuelSystemDesign, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.fuelSystemDesign, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.aspiration, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.aspiration, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.cylinderHeadType, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.cylinderHeadType, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.fuelType, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.fuelType, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.ignitionSystemType, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.ignitionSystemType, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.engineMfr, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.engineMfr, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.engineVersion, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.engineVersion, sValue, oToVeh)
                End If
            End If

            'Level 4TransmissionConfig
            If GetQualifierValue(WLVEH.ItemsChoiceType.transmission) <> "" Then
                ' The transmission kind plays the configuration role for this group; its detailed
                ' parts below are used only when it is empty and bMajor is False.
                Call AddVehicleQualifier(WLVEH.ItemsChoiceType.transmission, GetQualifierValue(WLVEH.ItemsChoiceType.transmission), oToVeh)
            ElseIf Not bMajor Then
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.transmissionType, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.transmissionType, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.transmissionNumSpeeds, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.transmissionNumSpeeds, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.transmissionControlType, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.transmissionControlType, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.transmissionMfrCode, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.transmissionMfrCode, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.transmissionMfr, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.transmissionMfr, sValue, oToVeh)
                End If
                sValue = GetQualifierValueFrom(WLVEH.ItemsChoiceType.transmissionElecControlled, oFromVeh)
                If sValue <> "" Then
                    Call AddVehicleQualifier(WLVEH.ItemsChoiceType.transmissionElecControlled, sValue, oToVeh)
                End If
            End If

ProcCopyVehItems:
            ' The arguments are given in the order (oToVeh, oFromVeh), but CopyVehItems names its
            ' first parameter oFromVeh. As a result, the caller's oFromVeh is the vehicle that is
            ' cleared and then given oToVeh's arrays, and afterward both vehicles refer to the
            ' same two array objects.
            Call CopyVehItems(oToVeh, oFromVeh)

        Catch ex As Exception
            ' Any exception ends processing here after showing the message. Entries appended
            ' before the failure stay on oToVeh, and the copy step is skipped.
            Call DisplayErrorMessage("Unable to format vehicle attributes.[FormatMajorMinorAttributes]")
        End Try
    End Sub

    ''' <summary>
    ''' The second argument is overwritten by the first. Both parameters are ByRef, but only the
    ''' properties of the second argument's object are changed, not which object the caller holds.
    ''' </summary>
    Public Sub CopyVehItems(ByRef oFromVeh As WLVEH.Vehicle, ByRef oToVeh As WLVEH.Vehicle)
        'Remove existing attrs
        Call ClearVehicleItem(True, CQInformationServerCtrl.WLVEH.ItemsChoiceType.steeringConfig, oToVeh)
        'Set them from the oFromVeh
        oToVeh.Items = oFromVeh.Items
        ' Array assignment copies references, so both vehicles share the same Items and
        ' ItemsElementName arrays until one of them is rebuilt.
        oToVeh.ItemsElementName = oFromVeh.ItemsElementName
    End Sub

    ''' <summary>
    ''' Appends one qualifier (element name and value at the same index) to the vehicle, creating
    ''' the vehicle if there is none. New arrays are built, so a vehicle sharing the old arrays keeps
    ''' them as they were.
    ''' </summary>
    Friend Sub AddVehicleQualifier(ByVal oVehQ As WLVEH.ItemsChoiceType, ByVal sValue As String, ByRef oVeh As WLVEH.Vehicle)
        ' n is both the current entry count and the index of the new slot; a vehicle with no Items
        ' array counts as zero entries.
        Dim n As Integer = 0
        If oVeh Is Nothing Then oVeh = New WLVEH.Vehicle
        If Not oVeh.Items Is Nothing Then n = oVeh.Items.Length
        ' Example: with 3 entries, n is 3, both arrays are resized to indexes 0 through 3, and the
        ' new pair lands at index 3. ItemsElementName is sized from Items' length, not its own,
        ' which keeps the two arrays the same length afterward.
        ReDim Preserve oVeh.Items(n)
        ReDim Preserve oVeh.ItemsElementName(n)
        oVeh.Items(n) = sValue
        oVeh.ItemsElementName(n) = oVehQ
    End Sub

    ''' <summary>
    ''' With bAll True every qualifier of the vehicle is removed, whatever oVehQ is; otherwise only
    ''' the entries of oVehQ. New arrays are built, as in AddVehicleQualifier.
    ''' </summary>
    Friend Sub ClearVehicleItem(ByVal bAll As Boolean, ByVal oVehQ As WLVEH.ItemsChoiceType, ByRef oVeh As WLVEH.Vehicle)
        ' i is used only by the filtering loop below.
        Dim i As Integer = 0
        Dim oItems As New List(Of String)
        Dim oNames As New List(Of WLVEH.ItemsChoiceType)
        If oVeh Is Nothing Then Exit Sub
        ' The filtering loop runs only when bAll is False. It assumes ItemsElementName is at least
        ' as long as Items; if it is shorter, indexing it throws.
        If Not bAll And Not oVeh.Items Is Nothing Then
            For i = 0 To oVeh.Items.Length - 1
                ' Every entry whose kind differs from oVehQ is kept, in its original order.
                ' Example: kinds (year, make, year) with oVehQ year leave only make.
                If oVeh.ItemsElementName(i) <> oVehQ Then
                    oItems.Add(oVeh.Items(i))
                    oNames.Add(oVeh.ItemsElementName(i))
                End If
            Next i
        End If
        ' The lists are always turned into arrays, so with bAll True, or when Items was Nothing,
        ' the vehicle ends up with two empty arrays rather than Nothing.
        oVeh.Items = oItems.ToArray
        oVeh.ItemsElementName = oNames.ToArray
    End Sub

#End Region

End Class
