Imports System.Security.AccessControl
Imports System.Security.Principal
Imports Microsoft.Win32

Namespace Global.lanverixRegistry
    Public Class RegistryOwnership
        Public Enum BaseKeySelector
            ClassesRoot
            HKEY_LOCAL_MACHINE
        End Enum

        ''' <summary>
        ''' True when the key opens for writing. Where access is denied, the current user takes
        ''' ownership of the key and gets full control; a failure there leaves its text in message.
        ''' A missing key gives False with message left empty.
        ''' </summary>
        Public Shared Function SetKeyRights(ByVal baseKey As BaseKeySelector, ByVal subKeyPath As String, ByRef message As String) As Boolean
            Dim root As RegistryKey = If(baseKey = BaseKeySelector.ClassesRoot, Registry.ClassesRoot, Registry.LocalMachine)
            Try
                Using key As RegistryKey = root.OpenSubKey(subKeyPath, True)
                    Return key IsNot Nothing
                End Using
            Catch ex As System.Security.SecurityException
            Catch ex As UnauthorizedAccessException
            End Try
            Try
                Dim user As SecurityIdentifier = WindowsIdentity.GetCurrent().User
                Using key As RegistryKey = root.OpenSubKey(subKeyPath, RegistryKeyPermissionCheck.ReadWriteSubTree, RegistryRights.TakeOwnership)
                    Dim security As New RegistrySecurity()
                    security.SetOwner(user)
                    key.SetAccessControl(security)
                End Using
                Using key As RegistryKey = root.OpenSubKey(subKeyPath, RegistryKeyPermissionCheck.ReadWriteSubTree, RegistryRights.ChangePermissions)
                    Dim security As RegistrySecurity = key.GetAccessControl()
                    security.AddAccessRule(New RegistryAccessRule(user, RegistryRights.FullControl, InheritanceFlags.ContainerInherit, PropagationFlags.None, AccessControlType.Allow))
                    key.SetAccessControl(security)
                End Using
                Return True
            Catch ex As Exception
                message = ex.Message
                Return False
            End Try
        End Function
    End Class
End Namespace
