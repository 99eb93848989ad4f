Imports Microsoft.Win32
Imports System.Runtime.InteropServices

''' <summary>
''' Called from the control's ComRegisterFunction and ComUnregisterFunction. Registration has
''' already written HKEY_CLASSES_ROOT\CLSID\{guid}; these add and remove the keys that make the class
''' an ActiveX control.
''' </summary>
Module ComRegistration

    ' OLEMISC_RECOMPOSEONRESIZE 1 + CANTLINKINSIDE 16 + INSIDEOUT 128 + ACTIVATEWHENVISIBLE 256 +
    ' SETCLIENTSITEFIRST 131072
    Private Const MiscStatusValue As Integer = 131473

    Friend Sub RegisterControl(ByVal t As Type)
        Using key As RegistryKey = Registry.ClassesRoot.CreateSubKey("CLSID\" & t.GUID.ToString("B"))
            key.CreateSubKey("Control").Close()
            Using misc As RegistryKey = key.CreateSubKey("MiscStatus")
                misc.SetValue("", MiscStatusValue.ToString)
            End Using
            Using tlb As RegistryKey = key.CreateSubKey("TypeLib")
                tlb.SetValue("", Marshal.GetTypeLibGuidForAssembly(t.Assembly).ToString("B"))
            End Using
            Using ver As RegistryKey = key.CreateSubKey("Version")
                Dim v As Version = t.Assembly.GetName.Version
                ver.SetValue("", v.Major & "." & v.Minor)
            End Using
            ' The assembly is found through its path, so it need not be in the GAC.
            Using inproc As RegistryKey = key.CreateSubKey("InprocServer32")
                inproc.SetValue("CodeBase", t.Assembly.CodeBase)
            End Using
        End Using
    End Sub

    Friend Sub UnregisterControl(ByVal t As Type)
        Using key As RegistryKey = Registry.ClassesRoot.OpenSubKey("CLSID\" & t.GUID.ToString("B"), True)
            If key Is Nothing Then Return
            For Each name As String In New String() {"Control", "MiscStatus", "TypeLib", "Version"}
                key.DeleteSubKeyTree(name, False)
            Next
            Using inproc As RegistryKey = key.OpenSubKey("InprocServer32", True)
                If inproc IsNot Nothing Then inproc.DeleteValue("CodeBase", False)
            End Using
        End Using
    End Sub
End Module
