' Fills the part-view grid and the vehicle-qualifier tree for the control. AddPartToGrid turns one
' web-service part result into grid rows: an optional banner row, the part row, an optional
' description row and an optional note row. It raises GetInventoryItem so the host can supply
' local pricing and stock for that part, then reads those values back into the part row.
' SetVehicleQualifiersMaster rebuilds tvwVehQual from ACESAttribute values, and FindNodeByName
' looks nodes up by key in that tree. CellBeginEdit limits editing to the Select and Qty columns,
' and DisplayImage forwards a URI or HTML body to ShowPartDetail.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports Microsoft.Web.Services3
Imports CQInformationServerCtrl.WLVEH
Imports CQInformationServerCtrl.WLFITMENT
Imports CQInformationServerCtrl.WLPART
Imports System.Xml.XPath
Imports System.IO
Imports System.Runtime.InteropServices
Partial Public Class InteropUserControl
  Inherits UserControl
#Region "Window's Controls, Grid Columns, Member Variables, and Custom Events"

  'Custom Events

  Private Sub AddPartToGrid(ByVal MainPart As WLPART.PartId, ByVal PassId As WLPART.PartId, ByVal PassDesc As String, ByVal PassMan As String, _
                            ByVal PassInfo As WLPART.Information, Optional ByVal ItemType As ePartType = ePartType.ePartType_REGULAR, _
                            Optional ByVal ItemPosition As String = "", Optional ByVal ItemDescription As String = "")

    Dim lCntr As Integer = 0
    Dim lRowId As Integer = 0
    Dim oPartInvItem As PartInvItem
    Dim i As Integer
    Dim sNote As String = ""
    Dim sManHdr As String
    Dim sPkgHdr As String
    Dim sPKAltType As String
    Dim sPartyPrice As String = ""

    sPKAltType = ""
    sManHdr = ""
    sPkgHdr = ""
    Try


      'if NO manufacturer part description is provided, use the 360 description
      If PassDesc Is Nothing Or PassDesc = String.Empty Then
        ' With no manufacturer description, the 360 description and position are joined with a
        ' space, so "Oil Filter" and "Front" become "Oil Filter Front".
        PassDesc = ItemDescription & " " & ItemPosition
      End If

      ' A part with an empty number adds no row, and one without an id only a "No Part Found" row.
      ' Rows are built in order: an optional banner row, the part row, an optional description row,
      ' then an optional note row.
      If PassId IsNot Nothing AndAlso PassId.number = String.Empty Or PassDesc = String.Empty Then Exit Sub

      oPartInvItem = New PartInvItem

      ' A missing id gives a single informational row with Select locked and tag "HMrg", and
      ' returns before any price, stock or inventory-event work.
      If PassId Is Nothing Then
        lRowId = grdPV.Rows.Add()
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_Info).Value = "No Part Found"
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_Manufacturer).Value = "No Part Found"
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_Select).ReadOnly = True
        SetTextCell(grdPV, lRowId)
        grdPV.Rows(lRowId).Tag = "HMrg"
        Exit Sub
      Else
        ' Only alternates and supersessions get a shaded banner row naming the main part, so
        ' MainPart must be set for those two types. Regular parts get no banner.
        Select Case ItemType
          Case ePartType.ePartType_ALTERNATE

            lRowId = grdPV.Rows.Add()
            grdPV.Rows(lRowId).DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(210, 230, 244)
            grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_Info).Value = "Alternate  to " & MainPart.line & " " & MainPart.number
            grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_Manufacturer).Value = "Alternate  to " & MainPart.line & " " & MainPart.number
            SetTextCell(grdPV, lRowId)
            grdPV.Rows(lRowId).Tag = "HMrg"
          Case ePartType.ePartType_SUPERSESSION

            lRowId = grdPV.Rows.Add()
            grdPV.Rows(lRowId).DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(240, 219, 210)
            grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_Info).Value = "Supersession to " & MainPart.line & " " & MainPart.number
            grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_Manufacturer).Value = "Supersession to " & MainPart.line & " " & MainPart.number
            SetTextCell(grdPV, lRowId)
            grdPV.Rows(lRowId).Tag = "HMrg"
        End Select

        ' From here lRowId points at the part row, and every cell write up to the description row
        ' goes to this row.
        lRowId = grdPV.Rows.Add()
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_Qty).Value = 1
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_LineCode).Value = PassId.line
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Value = PassId.number
      End If

      grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartDesc).Value = IIf(PassDesc Is Nothing, "N/A", PassDesc)
      grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_Manufacturer).Value = IIf(PassMan Is Nothing, "N/A", PassMan)

      ' The buy price is kept both as the cell value and in the cell Tag as the same string.
      If PassInfo Is Nothing Then
      ElseIf PassInfo.buyPrice Is Nothing Then
      Else
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQCost).Value = (PassInfo.buyPrice.amount.ToString)
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQCost).Tag = (PassInfo.buyPrice.amount.ToString)
      End If

      If PassInfo Is Nothing Then
        'do nothing
      ElseIf PassInfo.corePrice Is Nothing Then
        'do  nothing
      Else
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQCore).Value = PassInfo.corePrice.amount.ToString
      End If

      ' With an image, the image is stored in the part-number cell Tag and the number is drawn as
      ' a blue underlined link. Without one, that cell is made read-only and the description font
      ' is reset to regular.
      If PassInfo Is Nothing Then
        'do nothing
      ElseIf PassInfo.image Is Nothing Then
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartDesc).Style.Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).ReadOnly = True
      Else
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Tag = PassInfo.image
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Style.ForeColor = Color.Blue
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_PartNumber).Style.Font = New System.Drawing.Font("Arial", 10, FontStyle.Underline)
      End If

      If PassInfo Is Nothing Then
        'do nothing 
      ElseIf PassInfo.listPrice Is Nothing Then
        'do nothing
      Else
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQList).Value = PassInfo.listPrice.amount.ToString
      End If

      ' Stock is summed per location type across all locations. For example, dc 3, ss 2, dc 1 and
      ' sn with no quantity give DC 4, SS 2 and SN 0. A missing quantity counts as 0, and other
      ' location types are ignored.
      If PassInfo Is Nothing Then
        'do nothing
      ElseIf PassInfo.location Is Nothing Then
      Else


        Dim DC As Decimal = 0
        Dim SN As Decimal = 0
        Dim SS As Decimal = 0

        For i = 0 To PassInfo.location.Length - 1
          Select Case PassInfo.location(i).type
            Case Is = LocationType.dc
              DC += IIf(PassInfo.location(i).quantity Is Nothing, 0, CDec(PassInfo.location(i).quantity))
            Case Is = LocationType.sn
              SN += IIf(PassInfo.location(i).quantity Is Nothing, 0, CDec(PassInfo.location(i).quantity))
            Case Is = LocationType.ss
              SS += IIf(PassInfo.location(i).quantity Is Nothing, 0, CDec(PassInfo.location(i).quantity))
          End Select

        Next i

        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQStoreQty).Value = SS.ToString
        ' Each of the three quantity cells keeps the whole Information object in its Tag, not only
        ' its own total.
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQStoreQty).Tag = PassInfo
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQNetworkQty).Value = SN.ToString
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQNetworkQty).Tag = PassInfo
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQDCQty).Value = DC.ToString
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQDCQty).Tag = PassInfo

      End If

      If PassInfo Is Nothing Then
        'do nothing
      ElseIf PassInfo.note Is Nothing Then
      Else
        ' Note bodies are joined with each one ending in CRLF, so notes "A" and "B" give "A",
        ' CRLF, "B", CRLF. Later this text becomes the bold note row.
        For i = 0 To PassInfo.note.Length - 1
          sNote &= PassInfo.note(i).body & vbCrLf
        Next i
        If sNote <> String.Empty Then
          oPartInvItem.Note = sNote
        End If
      End If

      If PassInfo Is Nothing Then
        'do nothing
      Else
        ' When there is price information, a missing per-car quantity is shown as 0.
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_CarQty).Value = IIf(PassInfo.perCarQuantity Is Nothing, 0, PassInfo.perCarQuantity)
      End If


      ' MyQOH is reset to 0 before the event, so it stays 0 when no handler sets it. Cost and list
      ' price are read from cells filled above and are empty if the service gave no price.
      oPartInvItem.MyQOH = 0
      oPartInvItem.Partnumber = PassId.number
      oPartInvItem.Linecode = PassId.line
      oPartInvItem.Cost = grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQCost).Value
      oPartInvItem.CQListPrice = grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_CQList).Value
      ' The inventory item's description uses the 360 description and position, not the
      ' manufacturer description in PassDesc.
      oPartInvItem.PartDescription = ItemDescription & " " & ItemPosition
      ' Handlers of GetInventoryItem fill CustPrice, ListPrice, MyQOH and SalesClass on the same
      ' object. Those fields are read back right after the event.
      RaiseEvent GetInventoryItem(oPartInvItem)

      grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_CustPrice).Value = oPartInvItem.CustPrice
      grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_List).Value = oPartInvItem.ListPrice
      grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_MyQoh).Value = oPartInvItem.MyQOH
      ' The whole part row turns green when the host reports stock on hand.
      If oPartInvItem.MyQOH > 0 Then
        grdPV.Rows(lRowId).DefaultCellStyle.ForeColor = Color.Green
      End If

      grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_InvSC).Value = oPartInvItem.SalesClass

      'PASS ITEM DESCRIPTION AND POSITION
      oPartInvItem.ItemDescription = ItemDescription
      oPartInvItem.ItemPosition = ItemPosition
      ' The row Tag holds the PartInvItem, which tells part rows apart from the "HMrg" text rows.
      ' The Finally block only clears the local variable, and the Tag keeps the object.
      grdPV.Rows(lRowId).Tag = oPartInvItem


      ' A separate description row is added only when the manufacturer text differs from the
      ' description. It copies the back color of the row above it.
      If PassMan <> PassDesc And PassDesc <> String.Empty Then
        lRowId = grdPV.Rows.Add()
        grdPV.Rows(lRowId).DefaultCellStyle.BackColor = grdPV.Rows(lRowId - 1).DefaultCellStyle.BackColor
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_Info).Value = IIf(PassDesc Is Nothing, "N/A", PassDesc)
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_Manufacturer).Value = IIf(PassDesc Is Nothing, "N/A", PassDesc)
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_Select).ReadOnly = True
        SetTextCell(grdPV, lRowId)
        grdPV.Rows(lRowId).Tag = "HMrg"
      End If

      If sNote <> String.Empty Then

        ' The note row copies the back color of the row above it, which is either the description
        ' row or the part row, and is drawn in bold.
        lRowId = grdPV.Rows.Add()
        grdPV.Rows(lRowId).DefaultCellStyle.BackColor = grdPV.Rows(lRowId - 1).DefaultCellStyle.BackColor
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_Info).Value = sNote
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_Manufacturer).Value = sNote
        grdPV.Rows(lRowId).Cells(eGrdPartViewColumns.GrdPartViewColumns_Select).ReadOnly = True
        SetTextCell(grdPV, lRowId)
        grdPV.Rows(lRowId).Tag = "HMrg"

        grdPV.Rows(lRowId).DefaultCellStyle.Font = oFontBold


      End If

    Catch ex As Exception
      ' Errors are shown and not rethrown, so any rows added before the failure stay in the grid.
      DisplayErrorMessage(ex.Message.ToString)
    Finally
      oPartInvItem = Nothing
    End Try

  End Sub

#End Region

  ''' <summary>
  ''' Searches every level of the tree for nodes whose Name equals sNodeName and returns the first
  ''' one Find returns. The result is Nothing when the tree is Nothing, when nothing matches, or
  ''' when an error is caught.
  ''' </summary>
  Public Function FindNodeByName(ByVal sNodeName As String, ByVal tvw As TreeView) As TreeNode

    Dim TreeNodeARR() As TreeNode = Nothing
    Dim oTreeNodeMain As TreeNode = Nothing

    Try

      If Not tvw Is Nothing Then
        TreeNodeARR = tvw.Nodes.Find(sNodeName, True)
        If Not TreeNodeARR Is Nothing AndAlso TreeNodeARR.Length > 0 Then
          oTreeNodeMain = TreeNodeARR(0)
        End If
      End If
      FindNodeByName = oTreeNodeMain

    Catch ex As Exception
      DisplayErrorMessage(ex.Message.ToString)
    End Try

  End Function

  ''' <summary>
  ''' Clears tvwVehQual and rebuilds it. Node keys are a prefix joined to the ACESAttribute name,
  ''' and the attribute value is passed as the node payload.
  ''' </summary>
  Public Sub SetVehicleQualifiersMaster()
    Dim i As Integer
    Dim ACESAttributeParent As ACESAttribute = Nothing
    Try
      tvwVehQual.Nodes.Clear()

      ' The value AddNode returns for a root node is used as an index into tvwVehQual.Nodes to
      ' find the parent for the child nodes that follow. Each new header reassigns i, so children
      ' must be added right after their header.
      i = AddNode(tvwVehQual, Nothing, Pref_HDRAttr & "engineConfig", "Engine Configuration", Pref_HDRAttr & "engineConfig", Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.engineBase).ToString, ACESAttribute.engineBase.ToString, ACESAttribute.engineBase, Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.aspiration).ToString, ACESAttribute.aspiration.ToString, ACESAttribute.aspiration, Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.cylinderHeadType).ToString, ACESAttribute.cylinderHeadType.ToString, ACESAttribute.cylinderHeadType, Nothing)
      ' driveType is added here under engine configuration and again at the root below. Both nodes
      ' share one key, and FindNodeByName returns only one of them.
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.driveType).ToString, ACESAttribute.driveType.ToString, ACESAttribute.driveType, Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.engineDesignation).ToString, ACESAttribute.engineDesignation.ToString, ACESAttribute.engineDesignation, Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.engineMfr).ToString, ACESAttribute.engineMfr.ToString, ACESAttribute.engineMfr, Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.engineVIN).ToString, ACESAttribute.engineVIN.ToString, ACESAttribute.engineVIN, Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.engineVersion).ToString, ACESAttribute.engineVersion.ToString, ACESAttribute.engineVersion, Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.fuelDeliverySubType).ToString, ACESAttribute.fuelDeliverySubType.ToString, ACESAttribute.fuelDeliverySubType, Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.fuelDeliveryType).ToString, ACESAttribute.fuelDeliveryType.ToString, ACESAttribute.fuelDeliveryType, Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.fuelSystemControlType).ToString, ACESAttribute.fuelSystemControlType.ToString, ACESAttribute.fuelSystemControlType, Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.fuelSystemDesign).ToString, ACESAttribute.fuelSystemDesign.ToString, ACESAttribute.fuelSystemDesign, Nothing)

      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.fuelType).ToString, ACESAttribute.fuelType.ToString, ACESAttribute.fuelType, Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.ignitionSystemType).ToString, ACESAttribute.ignitionSystemType.ToString, ACESAttribute.ignitionSystemType, Nothing)

      ' The engine and bed headers use the Pref_HDRAttr prefix, while the other group headers use
      ' Pref_Attr like the leaf nodes.
      i = AddNode(tvwVehQual, Nothing, Pref_HDRAttr & "bedConfig", "Bed Configuration", Pref_HDRAttr & "bedConfig", Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.bedLength).ToString, ACESAttribute.bedLength.ToString, ACESAttribute.bedLength, Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.bedType).ToString, ACESAttribute.bedType.ToString, ACESAttribute.bedType, Nothing)

      i = AddNode(tvwVehQual, Nothing, Pref_Attr & "bodyStyleConfig", "Body Style Configuration", Pref_Attr & "bodyStyleConfig", Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.bodyType).ToString, ACESAttribute.bodyType.ToString, ACESAttribute.bodyType, Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.bodyNumDoors).ToString, ACESAttribute.bodyNumDoors.ToString, ACESAttribute.bodyNumDoors, Nothing)

      AddNode(tvwVehQual, Nothing, Pref_Attr & (ACESAttribute.driveType).ToString, ACESAttribute.driveType.ToString, ACESAttribute.driveType, Nothing)

      AddNode(tvwVehQual, Nothing, Pref_Attr & (ACESAttribute.mfrBodyCode).ToString, ACESAttribute.mfrBodyCode.ToString, ACESAttribute.mfrBodyCode, Nothing)
      AddNode(tvwVehQual, Nothing, Pref_Attr & (ACESAttribute.wheelBase).ToString, ACESAttribute.wheelBase.ToString, ACESAttribute.wheelBase, Nothing)
      i = AddNode(tvwVehQual, Nothing, Pref_Attr & "brakeConfig", "Brake Configuration", Pref_Attr & "brakeConfig", Nothing)

      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.frontBrakeType).ToString, ACESAttribute.frontBrakeType.ToString, ACESAttribute.frontBrakeType, Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.rearBrakeType).ToString, ACESAttribute.rearBrakeType.ToString, ACESAttribute.rearBrakeType, Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.brakeABS).ToString, ACESAttribute.brakeABS.ToString, ACESAttribute.brakeABS, Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.brakeSystem).ToString, ACESAttribute.brakeSystem.ToString, ACESAttribute.brakeSystem, Nothing)

      i = AddNode(tvwVehQual, Nothing, Pref_Attr & "springTypeConfig", "Spring Type Configuration", Pref_Attr & "springTypeConfig", Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.frontSpringType).ToString, ACESAttribute.frontSpringType.ToString, ACESAttribute.frontSpringType, Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.rearSpringType).ToString, ACESAttribute.rearSpringType.ToString, ACESAttribute.rearSpringType, Nothing)


      i = AddNode(tvwVehQual, Nothing, Pref_Attr & "steeringConfig", "Steering Configuration", Pref_Attr & "steeringConfig", Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.steeringSystem).ToString, ACESAttribute.steeringSystem.ToString, ACESAttribute.steeringSystem, Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.steeringType).ToString, ACESAttribute.steeringType.ToString, ACESAttribute.steeringType, Nothing)

      ' Only the transmission header is given oFontBold. Every other node passes Nothing for the
      ' font.
      i = AddNode(tvwVehQual, Nothing, Pref_Attr & "transmission", "Transmission Configuration", Pref_Attr & "transmission", oFontBold)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.transmissionControlType).ToString, ACESAttribute.transmissionControlType.ToString, ACESAttribute.transmissionControlType, Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.transmissionElecControlled).ToString, ACESAttribute.transmissionElecControlled.ToString, ACESAttribute.transmissionElecControlled, Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.transmissionMfr).ToString, ACESAttribute.transmissionMfr.ToString, ACESAttribute.transmissionMfr, Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.transmissionMfrCode).ToString, ACESAttribute.transmissionMfrCode.ToString, ACESAttribute.transmissionMfrCode, Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.transmissionNumSpeeds).ToString, ACESAttribute.transmissionNumSpeeds.ToString, ACESAttribute.transmissionNumSpeeds, Nothing)
      AddNode(tvwVehQual, tvwVehQual.Nodes(i), Pref_Attr & (ACESAttribute.transmissionType).ToString, ACESAttribute.transmissionType.ToString, ACESAttribute.transmissionType, Nothing)

    Catch ex As Exception
      DisplayErrorMessage(ex.Message.ToString)
    End Try

  End Sub

  ''' <summary>
  ''' Rebuilds the qualifier tree on demand.
  ''' </summary>
  Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
    SetVehicleQualifiersMaster()
  End Sub

  ''' <summary>
  ''' Looks up the driveType node by key and colors it red. Nothing happens if the tree has no such
  ''' node.
  ''' </summary>
  Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
    Dim oTreeNode As TreeNode = Nothing
    oTreeNode = FindNodeByName(Pref_Attr & ACESAttribute.driveType.ToString, tvwVehQual)
    If Not oTreeNode Is Nothing Then
      oTreeNode.ForeColor = Color.Red
    End If
  End Sub

  Private Sub grdPV_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles grdPV.CellBeginEdit
    ' Edits are cancelled for every column except Select and Qty. This applies even to cells that
    ' AddPartToGrid left editable.
    If e.ColumnIndex <> eGrdPartViewColumns.GrdPartViewColumns_Select And e.ColumnIndex <> eGrdPartViewColumns.GrdPartViewColumns_Qty Then
      e.Cancel = True
    End If
  End Sub

  Public Sub DisplayImage(Optional ByVal URI As String = "", Optional ByVal sPartHtml As String = "", Optional ByVal sCaption As String = "", _
                           Optional ByVal bModal As Boolean = True)
    ' Returns without action when neither a URI nor HTML is given. Otherwise pending UI messages
    ' are processed before ShowPartDetail opens, modal by default.
    If URI = String.Empty And sPartHtml = String.Empty Then Exit Sub
    Application.DoEvents()
    ShowPartDetail(URI, sPartHtml, sCaption, bModal)
  End Sub


End Class
