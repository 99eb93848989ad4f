' Declares, inside the InteropUserControl partial class, the enumerations its other parts use to
' name display views, part and labor kinds and statuses, operation and menu modes, category ids,
' export settings, grid columns, node check-box state and regions. Each member has an explicit
' Integer value, so converting a member to or from Integer always gives the same number, whatever
' order the members are written in. The public enums can be used by code outside the control; the
' private ones only inside the class.
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports System.Drawing.SystemIcons
Imports System.Drawing

Imports CQInformationServerCtrl.WLVEH
Imports CQInformationServerCtrl.WLVCH
Imports CQInformationServerCtrl.WLOS
Imports CQInformationServerCtrl.WLMDSE
Partial Public Class InteropUserControl
    Inherits UserControl

#Region "Enums"
    ''' <summary>
    ''' Two views, 0 and 1; the default Integer value 0 matches the grid view.
    ''' </summary>
    Public Enum ePartsDisplayView As Integer
        ePartsDisplayView_GridView = 0
        ePartsDisplayView_TreeView = 1
    End Enum

    Public Enum ePartType As Integer
        ePartType_REGULAR = 0
        ePartType_SUPERSESSION = 1
        ePartType_ALTERNATE = 2
    End Enum

    ''' <summary>
    ''' These values are distinct codes, not bit flags. CONFIRMED (2) Or PUT_ON_RO (1) gives 3,
    ''' which is NEW_ORDER, so a combined state must use member 4 or 5 directly.
    ''' </summary>
    Public Enum ePartStatus As Integer
        ePartStatus_NONE = 0
        ePartStatus_PUT_ON_RO = 1
        ePartStatus_CONFIRMED = 2
        ePartStatus_NEW_ORDER = 3
        ePartStatus_CONFIRMED_PUT_ON_RO = 4
        ePartStatus_CONFIRMED_NEW_ORDER = 5
    End Enum

    Public Enum eOperationMode As Integer
        opMod_Full = 0
        opMod_Detail = 1
        opMod_Order = 2
    End Enum

    ''' <summary>
    ''' Fourteen modes, numbered 0 through 13 with no gaps.
    ''' </summary>
    Public Enum eMainMenuMode As Integer
        eMainMenuMode_FPROD = 0
        eMainMenuMode_CAT = 1
        eMainMenuMode_ACC = 2
        eMainMenuMode_INTER = 3
        eMainMenuMode_SRCH = 4
        eMainMenuMode_LAB = 5
        eMainMenuMode_MAINT = 6
        eMainMenuMode_REP = 7
        eMainMenuMode_REC = 8
        eMainMenuMode_FLUID = 9
        eMainMenuMode_TIRE = 10
        eMainMenuMode_SRCH_PART = 11
        eMainMenuMode_ORDER = 12
        eMainMenuMode_SETT = 13
    End Enum

    Public Enum eCatAction As Integer
        eCatAction_FindProducts = 0
        eCatAction_Catalog = 1
        eCatAction_Accessories = 2
        eCatAction_Interchange = 3
        eCatAction_Search_CAT = 4
        eCatAction_Search_Parts = 5
        eCatAction_Search_Lab = 6
    End Enum

    ''' <summary>
    ''' All ids are negative and no member has -5, so converting -5 to this type gives a value that
    ''' matches none of the names.
    ''' </summary>
    Private Enum eCategoryId As Integer
        eCategoryId_Application = -1
        eCategoryId_NON_Application = -2
        eCategoryId_JobPackages = -3
        eCategoryId_Labor = -4
        eCategoryId_Recall = -6
        eCategoryId_Publication = -7
        eCategoryId_Specification = -8
        eCategoryId_Tires = -9
    End Enum

    Private Enum eCustomExportInfoSettings As Integer
        eCustomExportInfoSettings_ItemTypeDesc = 0
        eCustomExportInfoSettings_ItemTypePosition = 1
        eCustomExportInfoSettings_Manufacturer = 2
        eCustomExportInfoSettings_Notes = 3
    End Enum

    ''' <summary>
    ''' Seven members, 0 through 6, each with its value set explicitly like the part view columns.
    ''' </summary>
    Private Enum eGrdLaborViewColumns As Integer
        eGrdLaborViewColumns_Select = 0
        eGrdLaborViewColumns_Qty = 1
        eGrdLaborViewColumns_LabOp = 2
        eGrdLaborViewColumns_Skill = 3
        eGrdLaborViewColumns_EstTime = 4
        eGrdLaborViewColumns_SalesClass = 5
        eGrdLaborViewColumns_Extend = 6
    End Enum

    ''' <summary>
    ''' Eighteen members, numbered 0 through 17 with no gaps. Each value is set explicitly, so a
    ''' member added in the middle does not renumber the others; it needs its own unused number.
    ''' </summary>
    Private Enum eGrdPartViewColumns As Integer
        GrdPartViewColumns_Select = 0
        GrdPartViewColumns_Info = 1
        GrdPartViewColumns_Qty = 2
        GrdPartViewColumns_LineCode = 3
        GrdPartViewColumns_PartNumber = 4
        GrdPartViewColumns_PartDesc = 5
        GrdPartViewColumns_Manufacturer = 6
        GrdPartViewColumns_CQList = 7
        GrdPartViewColumns_CQCost = 8
        GrdPartViewColumns_CQCore = 9
        GrdPartViewColumns_CustPrice = 10
        GrdPartViewColumns_List = 11
        GrdPartViewColumns_MyQoh = 12
        GrdPartViewColumns_CQStoreQty = 13
        GrdPartViewColumns_CQNetworkQty = 14
        GrdPartViewColumns_CQDCQty = 15
        GrdPartViewColumns_CarQty = 16
        GrdPartViewColumns_InvSC = 17
    End Enum

    Private Enum eGrdSpecsColumns As Integer
        eGrdSpecsColumns_Select = 0
        eGrdSpecsColumns_Specs = 1
        eGrdSpecsColumns_Measurement = 2
        eGrdSpecsColumns_Note = 3
    End Enum

    Private Enum eGrdVehInfo As Integer
        eGrdVehInfo_Desc = 0
        eGrdVehInfo_Note = 1
    End Enum

    Public Enum eItemType As Integer
        eItemType_REGULAR = 0
        eItemType_ADDITIONAL = 1
        eItemType_COMBINATION = 2
    End Enum

    ''' <summary>
    ''' Uses the same numbers as ePartStatus's NONE (0) and PUT_ON_RO (1), but it is a separate
    ''' type, so comparing the two needs a conversion.
    ''' </summary>
    Public Enum eLabourStatus As Integer
        eLabourStatus_NONE = 0
        eLabourStatus_PUT_ON_RO = 1
    End Enum

    ''' <summary>
    ''' State of a node's check box, kept in the node's StateImageIndex. 0 is the state image that
    ''' shows no check box.
    ''' </summary>
    Private Enum eNodeState As Integer
        eNoCheckBox = 0
    End Enum

    ''' <summary>
    ''' Starts at 1, so a field of this type left at its default of 0 matches neither region.
    ''' </summary>
    Public Enum eRegion As Integer
        eRegion_USA = 1
        eRegion_CAN = 2
    End Enum


#End Region

End Class
