''' <summary>
''' Holds the values of one labor line in a class exposed to COM. The ComClass attribute registers
''' it under class, interface and events GUIDs, which the constants below repeat. Every property is
''' a plain get and set over a private field with no checks, so values pass through unchanged. All
''' properties except Qty are strings, and nothing parses them.
''' </summary>
<Microsoft.VisualBasic.ComClass("d92c95df-5268-43eb-8010-13c18c520313", "50c58a59-3b34-424e-9b17-29b98d6b5799", "bbcc562d-f292-419e-b313-213ec49241b3")> _
Public Class LabItem

    ''' <summary>
    ''' Must stay equal to the first GUID in the ComClass attribute. InterfaceId and EventsId
    ''' likewise match the second and third, so a GUID changed in one place must be changed in the
    ''' other as well.
    ''' </summary>
    Public Const ClassId As String = "d92c95df-5268-43eb-8010-13c18c520313"

    Public Const InterfaceId As String = "50c58a59-3b34-424e-9b17-29b98d6b5799"

    Public Const EventsId As String = "bbcc562d-f292-419e-b313-213ec49241b3"


    Private _Id As String
    Private _Extend As String
    Private _Operation As String
    Private _Skill As String
    Private _EstTime As String
    Private _Qty As Integer

    Private _SalesClass As String

    ''' <summary>
    ''' COM can only create instances of a ComClass through a public constructor with no parameters.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Property SalesClass() As String


        Get
            Return Me._SalesClass
        End Get
        Set(ByVal Value As String)
            Me._SalesClass = Value
        End Set


    End Property

    ''' <summary>
    ''' This is the only numeric property. It starts at 0 and accepts any Integer, including
    ''' negative values.
    ''' </summary>
    Public Property Qty() As Integer
        Get
            Return _Qty
        End Get
        Set(ByVal Value As Integer)
            _Qty = Value
        End Set


    End Property

    Public Property Id() As String
        Get
            Return _Id
        End Get
        Set(ByVal Value As String)
            _Id = Value
        End Set


    End Property

    Public Property Extend() As String


        Get
            Return _Extend
        End Get
        Set(ByVal Value As String)
            _Extend = Value
        End Set


    End Property

    Public Property Operation() As String
        Get
            Return _Operation
        End Get
        Set(ByVal Value As String)
            _Operation = Value
        End Set


    End Property

    Public Property Skill() As String
        Get
            Return _Skill
        End Get
        Set(ByVal Value As String)
            _Skill = Value
        End Set


    End Property

    Public Property EstTime() As String
        Get
            Return _EstTime
        End Get
        Set(ByVal Value As String)
            _EstTime = Value
        End Set
    End Property
End Class
