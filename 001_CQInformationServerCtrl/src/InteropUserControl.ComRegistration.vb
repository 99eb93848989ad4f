' Hooks COM registration of this user control, so registering or unregistering the assembly hands
' the control's type to ComRegistration.
Partial Class InteropUserControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The runtime calls this shared method during COM registration, and the EditorBrowsable
    ''' attribute hides it from editor member lists.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    <System.Runtime.InteropServices.ComRegisterFunction()> _
    Private Shared Sub Register(ByVal t As Type)
        ComRegistration.RegisterControl(t)
    End Sub

    <System.Runtime.InteropServices.ComUnregisterFunction()> _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Shared Sub Unregister(ByVal t As Type)
        ComRegistration.UnregisterControl(t)
    End Sub

End Class
