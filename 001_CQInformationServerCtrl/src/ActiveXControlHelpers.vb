''' <summary>
''' Helpers the control uses in an ActiveX host: COM hosts pass colours as OLE colour integers, and
''' the host moves focus outside Windows Forms, so the control is told when focus leaves it.
''' </summary>
Module ActiveXControlHelpers

    Friend Function GetOleColorFromColor(ByVal inColor As Color) As Integer
        Return ColorTranslator.ToOle(inColor)
    End Function

    Friend Function GetColorFromOleColor(ByVal oleColor As Integer) As Color
        Return ColorTranslator.FromOle(oleColor)
    End Function

    ''' <summary>
    ''' Windows Forms does not see focus go to the host, so the active child is validated here once
    ''' focus has left the whole control.
    ''' </summary>
    Friend Sub HandleFocus(ByVal f As UserControl)
        If Not f.ContainsFocus Then f.Validate()
    End Sub

    ''' <summary>
    ''' Attaches the handler to the LostFocus of the control and of all its children, at any depth.
    ''' </summary>
    Friend Sub WireUpHandlers(ByVal ctl As Control, ByVal handler As EventHandler)
        AddHandler ctl.LostFocus, handler
        For Each child As Control In ctl.Controls
            WireUpHandlers(child, handler)
        Next
    End Sub
End Module
