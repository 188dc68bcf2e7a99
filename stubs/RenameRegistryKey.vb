' Stand-in for the RenameRegistryKey library: renames a registry key by copying it, with every value
' (of its own kind, not expanded) and every subkey, under the new name and deleting the old tree.
Imports Microsoft.Win32

Namespace Global.RenameRegistryKey
    Public Class RegistryUtilities
        Public Function RenameSubKey(ByVal parentKey As RegistryKey, ByVal subKeyName As String, ByVal newSubKeyName As String) As Boolean
            Using source As RegistryKey = parentKey.OpenSubKey(subKeyName), target As RegistryKey = parentKey.CreateSubKey(newSubKeyName)
                CopyKey(source, target)
            End Using
            parentKey.DeleteSubKeyTree(subKeyName)
            Return True
        End Function

        Private Sub CopyKey(ByVal source As RegistryKey, ByVal target As RegistryKey)
            For Each name As String In source.GetValueNames()
                target.SetValue(name, source.GetValue(name, Nothing, RegistryValueOptions.DoNotExpandEnvironmentNames), source.GetValueKind(name))
            Next
            For Each name As String In source.GetSubKeyNames()
                Using sourceSub As RegistryKey = source.OpenSubKey(name), targetSub As RegistryKey = target.CreateSubKey(name)
                    CopyKey(sourceSub, targetSub)
                End Using
            Next
        End Sub
    End Class
End Namespace
