Imports CQInformationServerCtrl.WLVEH

' Building and clearing qualifiers on a Vehicle, and VehicleOK telling which attribute is still
' missing. The control needs a display: run under xvfb-run.
Public Class VehicleQualifierTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test and disposes it afterwards, so each
    ''' test gets its own control, and anything a test registers on it (such as
    ''' AddToMissingVehQualCol) does not carry over to the next test.
    ''' </summary>
    Private ReadOnly oCtl As New InteropUserControl

    Public Sub Dispose() Implements IDisposable.Dispose
        oCtl.Dispose()
    End Sub

    ''' <summary>
    ''' Adds the qualifiers in the order given, starting from Nothing and relying on
    ''' AddVehicleQualifier to fill in the variable. Each value is "1" plus the qualifier's name, so
    ''' year gives "1year", which is what the assertions compare against.
    ''' </summary>
    Private Function NewVehicle(ParamArray aQ() As ItemsChoiceType) As Vehicle
        Dim oVeh As Vehicle = Nothing
        For Each oQ As ItemsChoiceType In aQ
            oCtl.AddVehicleQualifier(oQ, "1" & oQ.ToString, oVeh)
        Next
        Return oVeh
    End Function

    ''' <summary>
    ''' VehicleOK reads the vehicle from oCtl.oVehicle, so that field must be set before the call.
    ''' The result is the attribute VehicleOK reports through its argument, or Nothing when it
    ''' returns True.
    ''' </summary>
    Private Function Missing(ByVal oVeh As Vehicle) As Object
        Dim oAttr As ACESAttribute
        oCtl.oVehicle = oVeh
        If oCtl.VehicleOK(oAttr) Then Return Nothing
        Return oAttr
    End Function

    <Fact>
    Public Sub ClearOneQualifierKeepsTheOthersInOrder()
        Dim oVeh As Vehicle = NewVehicle(ItemsChoiceType.year, ItemsChoiceType.make, ItemsChoiceType.model)
        ' False clears only the named qualifier, and the two parallel arrays Items and
        ' ItemsElementName lose the same position.
        oCtl.ClearVehicleItem(False, ItemsChoiceType.make, oVeh)
        Assert.Equal({"1year", "1model"}, oVeh.Items)
        Assert.Equal({ItemsChoiceType.year, ItemsChoiceType.model}, oVeh.ItemsElementName)
    End Sub

    <Fact>
    Public Sub ClearAllEmptiesTheVehicleWhateverTheQualifier()
        Dim oVeh As Vehicle = NewVehicle(ItemsChoiceType.year, ItemsChoiceType.make)
        ' With True the qualifier argument plays no part: model was never added, yet year and make
        ' are removed as well.
        oCtl.ClearVehicleItem(True, ItemsChoiceType.model, oVeh)
        Assert.Empty(oVeh.Items)
        Assert.True(oCtl.IfVehicleIsNothing(oVeh))
    End Sub

    <Fact>
    Public Sub YearMakeModelSubmodelAreAskedInThatOrder()
        ' Make is missing here. It is reported even though model, which comes after it, is
        ' present.
        Assert.Equal(ACESAttribute.make, Missing(NewVehicle(ItemsChoiceType.year, ItemsChoiceType.model)))
    End Sub

    <Fact>
    Public Sub ACompleteBaseVehicleStillNeedsAnEngine()
        Assert.Equal(ACESAttribute.engineBase, Missing(NewVehicle(ItemsChoiceType.year, ItemsChoiceType.make, ItemsChoiceType.model, ItemsChoiceType.submodel)))
    End Sub

    <Fact>
    Public Sub AVehicleIdWithAnEngineConfigIsComplete()
        Assert.Null(Missing(NewVehicle(ItemsChoiceType.vehicle, ItemsChoiceType.engineConfig)))
    End Sub

    <Fact>
    Public Sub AnAttributeTheServiceReportedMissingIsAskedUntilTheVehicleHasIt()
        oCtl.AddToMissingVehQualCol(ACESAttribute.bodyType)
        ' vehicleConfig alone is not enough once bodyType has been reported missing. The same
        ' vehicle with bodyType added passes.
        Assert.Equal(ACESAttribute.bodyType, Missing(NewVehicle(ItemsChoiceType.vehicleConfig)))
        Assert.Null(Missing(NewVehicle(ItemsChoiceType.vehicleConfig, ItemsChoiceType.bodyType)))
    End Sub
End Class
