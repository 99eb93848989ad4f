''' <summary>
''' The part lines of an order, with the order's memo, store and confirmation, handed to the host.
''' The three GUIDs give the COM class, interface and events identities and must equal the
''' constants below.
''' </summary>
<Microsoft.VisualBasic.ComClass("65eb89cc-9240-42fb-8307-559fb8b39cbd", "25ed67db-e7fc-44a8-8c15-1d6399e0fead", "c6897249-33ed-41b8-84dc-705247502be7")> _
Public Class PartsItemsSet

    Public Const ClassId As String = "65eb89cc-9240-42fb-8307-559fb8b39cbd"

    Public Const InterfaceId As String = "25ed67db-e7fc-44a8-8c15-1d6399e0fead"

    Public Const EventsId As String = "c6897249-33ed-41b8-84dc-705247502be7"

    Private _PartItemsCol As New Collection
    Private _OrderCustMemo As String
    Private _OrderStoreId As String
    Private _OrderConfirmation As String
    Private _OrderConfType As String
    Private _OrderConfMemo As String
    Private _OrderConfPO As String
    Private _OrderConfTotal As String

    ''' <summary>
    ''' COM clients can only create this class through a public constructor that takes no arguments.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Property OrderCustMemo() As String
        Get
            Return _OrderCustMemo
        End Get
        Set(ByVal Value As String)
            _OrderCustMemo = Value
        End Set
    End Property

    Public Property OrderStoreId() As String
        Get
            Return _OrderStoreId
        End Get
        Set(ByVal Value As String)
            _OrderStoreId = Value
        End Set
    End Property

    Public Property OrderConfirmation() As String
        Get
            Return _OrderConfirmation
        End Get
        Set(ByVal Value As String)
            _OrderConfirmation = Value
        End Set
    End Property

    Public Property OrderConfType() As String
        Get
            Return _OrderConfType
        End Get
        Set(ByVal Value As String)
            _OrderConfType = Value
        End Set
    End Property

    Public Property OrderConfMemo() As String
        Get
            Return _OrderConfMemo
        End Get
        Set(ByVal Value As String)
            _OrderConfMemo = Value
        End Set
    End Property

    Public Property OrderConfPO() As String
        Get
            Return _OrderConfPO
        End Get
        Set(ByVal Value As String)
            _OrderConfPO = Value
        End Set
    End Property

    Public Property OrderConfTotal() As String
        Get
            Return _OrderConfTotal
        End Get
        Set(ByVal Value As String)
            _OrderConfTotal = Value
        End Set
    End Property

    Public Sub AddToSet(ByVal oPartItem As PartInvItem)
        _PartItemsCol.Add(oPartItem)
    End Sub

    ''' <summary>
    ''' The collection is 1-based, like the index FindPartItemByPartNumAndLineCode returns.
    ''' </summary>
    Public ReadOnly Property GetPartItemsCol() As Collection
        Get
            Return _PartItemsCol
        End Get
    End Property

    Public ReadOnly Property Item(ByVal Index As Integer) As PartInvItem
        Get
            Return _PartItemsCol(Index)
        End Get
    End Property

    ''' <summary>
    ''' Returns the index of the first item with this line code and part number, or -1 when none
    ''' matches. Both must match exactly.
    ''' </summary>
    Public Function FindPartItemByPartNumAndLineCode(ByVal sLinecode As String, ByVal sPartnumber As String) As Integer
        For i As Integer = 1 To _PartItemsCol.Count
            If Item(i).Linecode = sLinecode And Item(i).Partnumber = sPartnumber Then
                Return i
            End If
        Next
        Return -1
    End Function
End Class
