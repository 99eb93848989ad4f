''' <summary>
''' A part line handed to the host. The three GUIDs give the COM class, interface and events
''' identities and must equal the constants below.
''' </summary>
<Microsoft.VisualBasic.ComClass("4a90e30d-d192-4342-8eb9-abc47b7144f8", "cb2533a3-e77b-49d7-abdc-a11bcce9588b", "fa838747-e2e1-4cd2-83c4-4016a08d92f3")> _
Public Class PartInvItem

    ''' <summary>
    ''' Changing this value gives the class a new COM identity, so clients that created it by the
    ''' old identifier would no longer find it after the control is registered again.
    ''' </summary>
    Public Const ClassId As String = "4a90e30d-d192-4342-8eb9-abc47b7144f8"

    ''' <summary>
    ''' ComClass publishes this class's public members as an interface under this identifier, so
    ''' adding or removing public properties changes what that interface offers clients.
    ''' </summary>
    Public Const InterfaceId As String = "cb2533a3-e77b-49d7-abdc-a11bcce9588b"

    ''' <summary>
    ''' The class declares no events, so the events interface published under this identifier has no
    ''' members.
    ''' </summary>
    Public Const EventsId As String = "fa838747-e2e1-4cd2-83c4-4016a08d92f3"

    ''' <summary>
    ''' Same members and values as InteropUserControl.ePartStatus, which is also assigned to Status.
    ''' </summary>
    Public Enum ePartStatus As Integer
        ''' <summary>
        ''' This is the state of a new item, because the _Status field starts at 0.
        ''' </summary>
        ePartStatus_NONE = 0
        ePartStatus_PUT_ON_RO = 1
        ePartStatus_CONFIRMED = 2
        ePartStatus_NEW_ORDER = 3
        ''' <summary>
        ''' These values are plain states, not bit flags. CONFIRMED (2) Or PUT_ON_RO (1) gives 3,
        ''' which is NEW_ORDER, so a combined state has to be set directly to this member (4) or the
        ''' one below it (5).
        ''' </summary>
        ePartStatus_CONFIRMED_PUT_ON_RO = 4
        ePartStatus_CONFIRMED_NEW_ORDER = 5
    End Enum

    ''' <summary>
    ''' This starts as ePartStatus_NONE because an unset enum field is 0. The setter does no check,
    ''' so a cast integer outside the enum is stored as given.
    ''' </summary>
    Private _Status As ePartStatus
    Private _Info As String
    ''' <summary>
    ''' This is the only quantity held as a number, and it starts at 0. The prices and other
    ''' quantities below are strings stored exactly as given, with no parsing or arithmetic here.
    ''' </summary>
    Private _QTY As Decimal
    Private _Linecode As String
    Private _Partnumber As String
    Private _PartDescription As String
    Private _Manufacturer As String
    Private _CQListPrice As String
    Private _ListPrice As String
    Private _Cost As String
    Private _Core As String
    Private _CustPrice As String
    Private _Margins As String
    Private _MyQOH As String
    Private _StoreQty As String
    Private _NetworkQty As String
    Private _DCQty As String
    Private _PerCarQty As String
    Private _SalesClass As String
    Private _OrderedQTY As String
    ''' <summary>
    ''' This is typed Object so it can hold any value, and across COM it travels as a Variant.
    ''' </summary>
    Private _ImageInfo As Object
    Private _Note As String
    Private _ItemDescription As String
    Private _ItemPosition As String
    Private _CustomExportInfo As String
    Private _TAG2 As String
    ''' <summary>
    ''' The set is created with the item, before the constructor body runs. It is never replaced,
    ''' because the property that exposes it has no setter.
    ''' </summary>
    Private _AlternativePartsSet As New PartsItemsSet

    ''' <summary>
    ''' COM clients can only create this class through a public constructor that takes no arguments.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' A copy of this item, so an order line keeps its own quantity apart from the node it came from.
    ''' </summary>
    Friend Function Clone() As PartInvItem
        ' MemberwiseClone copies fields shallowly. The copy gets its own QTY and Status, but it
        ' shares the same AlternativePartsSet and ImageInfo object, so alternates added through
        ' one item show on the other.
        Return CType(MemberwiseClone(), PartInvItem)
    End Function

    Public Property Status() As ePartStatus
        Get
            Return _Status
        End Get
        Set(ByVal Value As ePartStatus)
            _Status = Value
        End Set
    End Property

    ''' <summary>
    ''' Each setter in this class stores its value as is, with no check, so Nothing or empty strings
    ''' pass through to the host unchanged.
    ''' </summary>
    Public Property Info() As String
        Get
            Return _Info
        End Get
        Set(ByVal Value As String)
            _Info = Value
        End Set
    End Property

    ''' <summary>
    ''' Changing QTY on a clone leaves the source item's QTY untouched, because Decimal is a value
    ''' type and MemberwiseClone copies it.
    ''' </summary>
    Public Property QTY() As Decimal
        Get
            Return _QTY
        End Get
        Set(ByVal Value As Decimal)
            _QTY = Value
        End Set
    End Property

    Public Property Linecode() As String
        Get
            Return _Linecode
        End Get
        Set(ByVal Value As String)
            _Linecode = Value
        End Set
    End Property

    Public Property Partnumber() As String
        Get
            Return _Partnumber
        End Get
        Set(ByVal Value As String)
            _Partnumber = Value
        End Set
    End Property

    Public Property PartDescription() As String
        Get
            Return _PartDescription
        End Get
        Set(ByVal Value As String)
            _PartDescription = Value
        End Set
    End Property

    Public Property Manufacturer() As String
        Get
            Return _Manufacturer
        End Get
        Set(ByVal Value As String)
            _Manufacturer = Value
        End Set
    End Property

    Public Property CQListPrice() As String
        Get
            Return _CQListPrice
        End Get
        Set(ByVal Value As String)
            _CQListPrice = Value
        End Set
    End Property

    Public Property ListPrice() As String
        Get
            Return _ListPrice
        End Get
        Set(ByVal Value As String)
            _ListPrice = Value
        End Set
    End Property

    Public Property Cost() As String
        Get
            Return _Cost
        End Get
        Set(ByVal Value As String)
            _Cost = Value
        End Set
    End Property

    Public Property Core() As String
        Get
            Return _Core
        End Get
        Set(ByVal Value As String)
            _Core = Value
        End Set
    End Property

    Public Property CustPrice() As String
        Get
            Return _CustPrice
        End Get
        Set(ByVal Value As String)
            _CustPrice = Value
        End Set
    End Property

    Public Property Margins() As String
        Get
            Return _Margins
        End Get
        Set(ByVal Value As String)
            _Margins = Value
        End Set
    End Property

    Public Property MyQOH() As String
        Get
            Return _MyQOH
        End Get
        Set(ByVal Value As String)
            _MyQOH = Value
        End Set
    End Property

    Public Property StoreQty() As String
        Get
            Return _StoreQty
        End Get
        Set(ByVal Value As String)
            _StoreQty = Value
        End Set
    End Property

    Public Property NetworkQty() As String
        Get
            Return _NetworkQty
        End Get
        Set(ByVal Value As String)
            _NetworkQty = Value
        End Set
    End Property

    Public Property DCQty() As String
        Get
            Return _DCQty
        End Get
        Set(ByVal Value As String)
            _DCQty = Value
        End Set
    End Property

    Public Property PerCarQty() As String
        Get
            Return _PerCarQty
        End Get
        Set(ByVal Value As String)
            _PerCarQty = Value
        End Set
    End Property

    Public Property SalesClass() As String
        Get
            Return _SalesClass
        End Get
        Set(ByVal Value As String)
            _SalesClass = Value
        End Set
    End Property

    ''' <summary>
    ''' This is kept as a string, separate from QTY, and nothing here keeps the two values in step.
    ''' </summary>
    Public Property OrderedQTY() As String
        Get
            Return _OrderedQTY
        End Get
        Set(ByVal Value As String)
            _OrderedQTY = Value
        End Set
    End Property

    Public Property ImageInfo() As Object
        Get
            Return _ImageInfo
        End Get
        Set(ByVal Value As Object)
            _ImageInfo = Value
        End Set
    End Property

    Public Property Note() As String
        Get
            Return _Note
        End Get
        Set(ByVal Value As String)
            _Note = Value
        End Set
    End Property

    Public Property ItemDescription() As String
        Get
            Return _ItemDescription
        End Get
        Set(ByVal Value As String)
            _ItemDescription = Value
        End Set
    End Property

    Public Property ItemPosition() As String
        Get
            Return _ItemPosition
        End Get
        Set(ByVal Value As String)
            _ItemPosition = Value
        End Set
    End Property

    Public Property CustomExportInfo() As String
        Get
            Return _CustomExportInfo
        End Get
        Set(ByVal Value As String)
            _CustomExportInfo = Value
        End Set
    End Property

    Public Property TAG2() As String
        Get
            Return _TAG2
        End Get
        Set(ByVal Value As String)
            _TAG2 = Value
        End Set
    End Property

    ''' <summary>
    ''' The alternates of this part. The item creates its own set, so the set is never Nothing.
    ''' </summary>
    Public ReadOnly Property AlternativePartsSet() As PartsItemsSet
        Get
            ' PartsItemsSet holds PartInvItem objects, so each alternate has its own
            ' AlternativePartsSet and alternates can nest to any depth. Callers add alternates
            ' through the returned set's AddToSet.
            Return _AlternativePartsSet
        End Get
    End Property
End Class
