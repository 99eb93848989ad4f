''' <summary>
''' A combo-box item: the combo shows the name, and the id goes with it.
''' </summary>
Public Class MyList

    Private _name As String
    Private _id As String

    Public Sub New(ByVal name As String, ByVal id As String)
        MyBase.New()
        _name = name
        _id = id
    End Sub

    Public Property name() As String
        Get
            Return _name
        End Get
        Set(ByVal Value As String)
            _name = Value
        End Set
    End Property

    Public Property id() As String
        Get
            Return _id
        End Get
        Set(ByVal Value As String)
            _id = Value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Return _name
    End Function
End Class
