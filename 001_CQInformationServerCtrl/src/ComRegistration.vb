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

    Friend Sub RegisterControl(ByVal oType As Type)
        Using oKey As RegistryKey = Registry.ClassesRoot.CreateSubKey("CLSID\" & oType.GUID.ToString("B"))
            oKey.CreateSubKey("Control").Close()
            Using oMisc As RegistryKey = oKey.CreateSubKey("MiscStatus")
                oMisc.SetValue("", MiscStatusValue.ToString)
            End Using
            Using oTlb As RegistryKey = oKey.CreateSubKey("TypeLib")
                oTlb.SetValue("", Marshal.GetTypeLibGuidForAssembly(oType.Assembly).ToString("B"))
            End Using
            Using oVer As RegistryKey = oKey.CreateSubKey("Version")
                Dim oVersion As Version = oType.Assembly.GetName.Version
                oVer.SetValue("", oVersion.Major & "." & oVersion.Minor)
            End Using
            ' The assembly is found through its path, so it need not be in the GAC.
            Using oInproc As RegistryKey = oKey.CreateSubKey("InprocServer32")
                oInproc.SetValue("CodeBase", oType.Assembly.CodeBase)
            End Using
        End Using
    End Sub

    Friend Sub UnregisterControl(ByVal oType As Type)
        Using oKey As RegistryKey = Registry.ClassesRoot.OpenSubKey("CLSID\" & oType.GUID.ToString("B"), True)
            If oKey Is Nothing Then Return
            For Each sName As String In New String() {"Control", "MiscStatus", "TypeLib", "Version"}
                oKey.DeleteSubKeyTree(sName, False)
            Next
            Using oInproc As RegistryKey = oKey.OpenSubKey("InprocServer32", True)
                If oInproc IsNot Nothing Then oInproc.DeleteValue("CodeBase", False)
            End Using
        End Using
    End Sub
End Module
