Imports System.Collections.Specialized
Imports CQInformationServerCtrl
Imports Xunit

' The grids' columns against their enums and saved layout, the custom-export round trip through
' My.Settings, and the node check box taken away. The control needs a display: run under xvfb-run.
' My.Settings is one object per process, so every test puts back the settings it changes. Mono's
' WinForms (fontconfig) crashes when controls are built on two threads at once: no test of this
' assembly runs beside another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class GridAndSettingsTests

    Private ReadOnly oSettings As Global.CQInformationServerCtrl.My.MySettings = Global.CQInformationServerCtrl.My.MySettings.Default

    Private Shared Function ToArray(ByVal oCol As StringCollection) As String()
        Dim a(oCol.Count - 1) As String
        oCol.CopyTo(a, 0)
        Return a
    End Function

    Private Shared Function Checks(ByVal oList As CheckedListBox) As Boolean()
        Dim a(oList.Items.Count - 1) As Boolean
        For i As Integer = 0 To a.Length - 1
            a(i) = oList.GetItemChecked(i)
        Next
        Return a
    End Function

    <Fact>
    Public Sub CustomExportChecksComeFromSettingsAndGoBack()
        Dim oSaved As StringCollection = oSettings.CUSTOMEXPORT
        Try
            oSettings.CUSTOMEXPORT = New StringCollection
            oSettings.CUSTOMEXPORT.AddRange({"False", "True", "False", "True"})
            Using oCtl As New InteropUserControl
                Assert.Equal({False, True, False, True}, Checks(oCtl.chkCustomExportList))
                oCtl.chkCustomExportList.SetItemChecked(0, True)
                oCtl.chkCustomExportList.SetItemChecked(1, False)
                oCtl.SetPartsCustomExport()
            End Using
            Assert.Equal({"True", "False", "False", "True"}, ToArray(oSettings.CUSTOMEXPORT))
        Finally
            oSettings.CUSTOMEXPORT = oSaved
        End Try
    End Sub

    ' DALLANOR columns (customer price 10, list 11, QOH 12, sales class 17) follow DISPLAYAICOLS;
    ' LORDAREL pricing (CQ list 7, cost 8, core 9) follows DISPLAYCQPRICING; the rest always show.
    <Fact>
    Public Sub PartsAndOrderGridsHaveTheEighteenColumnsShownPerSettings()
        Dim bAI As Boolean = oSettings.DISPLAYAICOLS, bCQ As Boolean = oSettings.DISPLAYCQPRICING
        Try
            oSettings.DISPLAYAICOLS = True
            oSettings.DISPLAYCQPRICING = False
            Using oCtl As New InteropUserControl
                oCtl.InitializeDC()
                oCtl.OperationMode = InteropUserControl.eOperationMode.opMod_Full
                For Each oGrd As DataGridView In {oCtl.grdPV, oCtl.grdOrder}
                    Assert.Equal(18, oGrd.Columns.Count)
                    Assert.IsType(Of DataGridViewCheckBoxColumn)(oGrd.Columns(0))
                    For i As Integer = 0 To 17
                        Assert.Equal(i < 7 Or i > 9, oGrd.Columns(i).Visible)
                    Next
                Next
            End Using
        Finally
            oSettings.DISPLAYAICOLS = bAI
            oSettings.DISPLAYCQPRICING = bCQ
        End Try
    End Sub

    <Fact>
    Public Sub PartsGridTakesBackSavedWidthsAndOrderWhenKept()
        Dim bW As Boolean = oSettings.PRESERVECOLWIDTH, bP As Boolean = oSettings.PRESERVECOLPOS
        Dim oW As StringCollection = oSettings.PARTSVIEWCOLWIDTH, oP As StringCollection = oSettings.PARTSVIEWCOLPOS
        Try
            oSettings.PRESERVECOLWIDTH = True
            oSettings.PRESERVECOLPOS = True
            oSettings.PARTSVIEWCOLWIDTH = New StringCollection
            oSettings.PARTSVIEWCOLPOS = New StringCollection
            For i As Integer = 0 To 17
                oSettings.PARTSVIEWCOLWIDTH.Add(CStr(40 + i))
                oSettings.PARTSVIEWCOLPOS.Add(CStr(17 - i))
            Next
            Using oCtl As New InteropUserControl
                oCtl.InitializeDC()
                For i As Integer = 0 To 17
                    Assert.Equal(40 + i, oCtl.grdPV.Columns(i).Width)
                    Assert.Equal(17 - i, oCtl.grdPV.Columns(i).DisplayIndex)
                Next
            End Using
        Finally
            oSettings.PRESERVECOLWIDTH = bW : oSettings.PRESERVECOLPOS = bP
            oSettings.PARTSVIEWCOLWIDTH = oW : oSettings.PARTSVIEWCOLPOS = oP
            ' Resizing a kept column saves the settings: the saved file gets its values back too.
            oSettings.Save()
        End Try
    End Sub

    <Fact>
    Public Sub LabourGridHasSevenColumnsFromACheckBoxAndVehInfoTwoTextColumns()
        Using oCtl As New InteropUserControl
            oCtl.InitializeDC()
            oCtl.setVehInfoTab(True)
            Assert.Equal(7, oCtl.grdLab.Columns.Count)
            Assert.IsType(Of DataGridViewCheckBoxColumn)(oCtl.grdLab.Columns(0))
            Assert.Equal(2, oCtl.grdVehInfo.Columns.Count)
            Assert.IsType(Of DataGridViewTextBoxColumn)(oCtl.grdVehInfo.Columns(0))
        End Using
    End Sub

    <Fact>
    Public Sub NodeWhoseCheckBoxWasRemovedStaysUnchecked()
        Using oCtl As New InteropUserControl
            Dim oNode As TreeNode = oCtl.tvwPartsViewDet.Nodes.Add("Manufacturer: X")
            oCtl.RemoveNodeCheckbox(oNode)
            oNode.Checked = True
            Assert.False(oNode.Checked)
        End Using
    End Sub
End Class
