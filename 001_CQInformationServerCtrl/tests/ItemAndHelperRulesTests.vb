Imports CQInformationServerCtrl
Imports Xunit

Public Class PartsItemsSetTests

    Private Shared Function NewPart(ByVal sLinecode As String, ByVal sPartnumber As String) As PartInvItem
        Dim oPart As New PartInvItem
        oPart.Linecode = sLinecode
        oPart.Partnumber = sPartnumber
        Return oPart
    End Function

    <Fact>
    Public Sub FindByLineCodeAndPartNumberGivesTheItemsIndex()
        Dim oSet As New PartsItemsSet
        oSet.AddToSet(NewPart("WIX", "51515"))
        Dim oPart As PartInvItem = NewPart("FRA", "PH8A")
        oSet.AddToSet(oPart)

        Dim i As Integer = oSet.FindPartItemByPartNumAndLineCode("FRA", "PH8A")

        Assert.Same(oPart, oSet.Item(i))
    End Sub

    <Fact>
    Public Sub FindGivesMinusOneWhenLineCodeAndPartNumberDoNotBothMatch()
        Dim oSet As New PartsItemsSet
        oSet.AddToSet(NewPart("FRA", "PH8A"))

        Assert.Equal(-1, oSet.FindPartItemByPartNumAndLineCode("FRA", "PH16"))
    End Sub
End Class

Public Class ActiveXControlHelpersTests

    ' An OLE colour holds red in the low byte, then green, then blue.
    <Fact>
    Public Sub ColorBecomesOleColor()
        Assert.Equal(&H30201, ActiveXControlHelpers.GetOleColorFromColor(Color.FromArgb(1, 2, 3)))
    End Sub

    <Fact>
    Public Sub OleColorBecomesColor()
        Assert.Equal(Color.FromArgb(1, 2, 3).ToArgb, ActiveXControlHelpers.GetColorFromOleColor(&H30201).ToArgb)
    End Sub
End Class
