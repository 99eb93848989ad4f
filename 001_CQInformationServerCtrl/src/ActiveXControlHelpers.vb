''' <summary>
''' Helpers the control uses in an ActiveX host: COM hosts pass colours as OLE colour integers, and
''' the host moves focus outside Windows Forms, so the control is told when focus leaves it.
''' </summary>
Module ActiveXControlHelpers

    Friend Function GetOleColorFromColor(ByVal oColor As Color) As Integer
        Return ColorTranslator.ToOle(oColor)
    End Function

    Friend Function GetColorFromOleColor(ByVal iOleColor As Integer) As Color
        Return ColorTranslator.FromOle(iOleColor)
    End Function

    ''' <summary>
    ''' Windows Forms does not see focus go to the host, so the active child is validated here once
    ''' focus has left the whole control.
    ''' </summary>
    Friend Sub HandleFocus(ByVal oCtl As UserControl)
        If Not oCtl.ContainsFocus Then oCtl.Validate()
    End Sub

    ''' <summary>
    ''' Attaches the handler to the LostFocus of the control and of all its children, at any depth.
    ''' </summary>
    Friend Sub WireUpHandlers(ByVal oCtl As Control, ByVal oHandler As EventHandler)
        AddHandler oCtl.LostFocus, oHandler
        For Each oChild As Control In oCtl.Controls
            WireUpHandlers(oChild, oHandler)
        Next
    End Sub
End Module
