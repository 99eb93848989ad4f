' Stand-in for Web Services Enhancements (WSE) 3.0 (Microsoft.Web.Services3.dll), which no package
' registry serves. It holds only the members the control's proxies and their callers use. Messages
' go out as plain SOAP over HTTP through SoapHttpClientProtocol: the token and the policy are kept
' on the proxy, but no message security (signing, encryption, username token header) is applied.

''' <summary>
''' Base class of the generated service proxies.
''' </summary>
Public Class WebServicesClientProtocol
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    Private _token As Security.Tokens.SecurityToken

    Private _policy As Design.Policy

    Public Sub SetClientCredential(Of TSecurityToken As Security.Tokens.SecurityToken)(ByVal token As TSecurityToken)
        _token = token
    End Sub

    Public Sub SetPolicy(ByVal policy As Design.Policy)
        _policy = policy
    End Sub
End Class

Namespace Design

    Public Class Policy
        Public ReadOnly Property Assertions As New System.Collections.ObjectModel.Collection(Of PolicyAssertion)
    End Class

    Public MustInherit Class PolicyAssertion
    End Class

    Public Class UsernameOverTransportAssertion
        Inherits PolicyAssertion
    End Class

    Public Class RequireActionHeaderAssertion
        Inherits PolicyAssertion
    End Class

End Namespace

Namespace Security.Tokens

    Public MustInherit Class SecurityToken
    End Class

    Public Enum PasswordOption
        SendHashed
    End Enum

    Public Class UsernameToken
        Inherits SecurityToken

        Private ReadOnly _username As String

        Private ReadOnly _password As String

        Private ReadOnly _passwordOption As PasswordOption

        Public Sub New(ByVal username As String, ByVal password As String, ByVal passwordOption As PasswordOption)
            _username = username
            _password = password
            _passwordOption = passwordOption
        End Sub
    End Class

End Namespace
