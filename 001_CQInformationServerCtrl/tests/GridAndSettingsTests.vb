Imports System.Collections.Specialized

' The parts grid's saved layout and the node check box taken away. The control needs a display: run
' under xvfb-run. My.Settings is one object per process, so every test puts back the settings it
' changes. Mono's WinForms (fontconfig) crashes when controls are built on two threads at once: no
' test of this assembly runs beside another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class GridAndSettingsTests

    Private ReadOnly oSettings As Global.CQInformationServerCtrl.My.MySettings = Global.CQInformationServerCtrl.My.MySettings.Default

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
    Public Sub NodeWhoseCheckBoxWasRemovedStaysUnchecked()
        Using oCtl As New InteropUserControl
            Dim oNode As TreeNode = oCtl.tvwPartsViewDet.Nodes.Add("Manufacturer: X")
            oCtl.RemoveNodeCheckbox(oNode)
            oNode.Checked = True
            Assert.False(oNode.Checked)
        End Using
    End Sub
End Class
