' Stand-in for the framework's security layer, a sign-in service that is not rebuilt here: no user
' signs in, so every permission a field asks for is granted unless a CheckFieldSecurity handler
' changes it.
Namespace Security

    Public Enum PermissionAction
        Grant
        [ReadOnly]
        Deny
    End Enum

    Public Class PermissionInfo
        Public Sub New(ByVal PermissionKey As String)
            Me.PermissionKey = PermissionKey
        End Sub
        Public ReadOnly Property PermissionKey() As String
        Public Property Action() As PermissionAction = PermissionAction.Grant
    End Class

End Namespace
