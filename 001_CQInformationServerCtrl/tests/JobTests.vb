Imports CQInformationServerCtrl
Imports Xunit

' One test a job (shared/JOBS.md), through the control as the example host joins it.
Public Class JobTests
    Inherits HostTest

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
                      Assert.Equal(1, iClicks)
                      Assert.False(String.IsNullOrEmpty(oCtl.Version))
                  End Sub)
    End Sub

    <Fact>
    Public Sub J2_SignInListsTheStoresAndKeepsLabourForAnAccountWithTheFeature()
        RunHosted(Sub()
                      Assert.Equal(New Object() {"101", "102", "103"}, oCtl.cmbStores.Items.Cast(Of Object).ToArray)
                      Assert.Equal("101", oCtl.cmbStores.Text)
                      Assert.NotNull(oCtl.tvwMainMenu.Nodes(InteropUserControl.eMainMenuMode.eMainMenuMode_LAB.ToString))
                      Assert.Empty(Dialogs)
                  End Sub)
    End Sub
End Class
