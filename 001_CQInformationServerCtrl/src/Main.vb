''' <summary>
''' Gives the rest of the program shared access to two user settings and one flag.
''' UseSideBarResultTreeView reads and writes My.Settings.USETVW, and UseExtendedDebugMsg only reads
''' DEBUGERRMSG. A change is held in memory until ChangeAndPersistSettings saves it. InitGrid is a
''' module-wide Boolean that starts False.
''' </summary>
Module Main
    Public Enum eCQSB_TVW_RESULTS
        eCQSB_TVW_RESULTS_EXP = 1
        eCQSB_TVW_RESULTS_COND = 0
    End Enum
    Public Enum eCQSB_USE_DEBUG_MSG
        eCQSB_USE_DEBUG_MSG_USE = 1
        eCQSB_USE_DEBUG_MSG_NO = 0
    End Enum

    Private _InitGrid As Boolean

    Public Property UseSideBarResultTreeView() As eCQSB_TVW_RESULTS
        Get
            Return CType(My.Settings.USETVW, eCQSB_TVW_RESULTS)
        End Get
        Set(ByVal value As eCQSB_TVW_RESULTS)
            My.Settings.USETVW = value
        End Set
    End Property

    Public ReadOnly Property UseExtendedDebugMsg() As eCQSB_USE_DEBUG_MSG
        Get
            Return CType(My.Settings.DEBUGERRMSG, eCQSB_USE_DEBUG_MSG)
        End Get
    End Property

    ''' <summary>
    ''' Returns False instead of throwing when the save fails, so a caller must check the result to
    ''' know whether the settings were written.
    ''' </summary>
    Public Function ChangeAndPersistSettings() As Boolean
        Try
            My.Settings.Save()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Property InitGrid() As Boolean
        Get
            Return _InitGrid
        End Get
        Set(ByVal Value As Boolean)
            _InitGrid = Value
        End Set
    End Property
End Module
