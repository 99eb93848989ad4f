''' <summary>
''' The labour lines handed to the host. The three GUIDs give the COM class, interface and events
''' identities and must equal the constants below.
''' </summary>
<Microsoft.VisualBasic.ComClass("b5a763ff-3cb2-4b3f-8011-41583ce599f6", "462ff511-3a18-4799-8b88-ddaf55ad1583", "2430a06c-628e-4695-a623-a844e6301fae")> _
Public Class LabItemsSet

    Public Const ClassId As String = "b5a763ff-3cb2-4b3f-8011-41583ce599f6"

    Public Const InterfaceId As String = "462ff511-3a18-4799-8b88-ddaf55ad1583"

    Public Const EventsId As String = "2430a06c-628e-4695-a623-a844e6301fae"

    Private _LabourItemsCol As New Collection

    ''' <summary>
    ''' COM clients can only create this class through a public constructor that takes no arguments.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub AddToSet(ByVal oLabItem As LabItem)
        _LabourItemsCol.Add(oLabItem)
    End Sub

    Public ReadOnly Property GetLabourItemsCol() As Collection
        Get
            Return _LabourItemsCol
        End Get
    End Property
End Class
