' Stand-in for the Org.Mentalis.Files INI reader: reads and writes INI files with plain file access.
' A missing file, section or key reads as "".
Namespace Org.Mentalis.Files
    Public Class IniReader
        Private ReadOnly file As String

        Public Property Section As String

        Public Sub New(ByVal file As String)
            Me.file = file
        End Sub

        Public Function ReadString(ByVal key As String) As String
            Return ReadString(Section, key)
        End Function

        Public Function ReadString(ByVal section As String, ByVal key As String) As String
            Dim lines As List(Of String) = ReadLines()
            Dim i As Integer = FindKey(lines, section, key)
            If i < 0 Then Return ""
            ' The value after the first equals sign is kept with any surrounding quotes in this
            ' stub, unlike the Windows GetPrivateProfileString call behind the library's reader,
            ' which drops a pair of single or double quotes around it.
            Return lines(i).Substring(lines(i).IndexOf("="c) + 1).Trim()
        End Function

        ''' <summary>Creates the file, section or key where missing, else replaces the value.</summary>
        Public Sub Write(ByVal section As String, ByVal key As String, ByVal value As String)
            Dim lines As List(Of String) = ReadLines()
            Dim i As Integer = FindKey(lines, section, key)
            If i < 0 Then
                Dim start As Integer = FindSection(lines, section)
                If start < 0 Then
                    lines.Add("[" & section & "]")
                    start = lines.Count - 1
                End If
                i = start + 1
                Do While i < lines.Count AndAlso Not lines(i).TrimStart().StartsWith("[")
                    i += 1
                Loop
                Do While i > start + 1 AndAlso lines(i - 1).Trim() = ""
                    i -= 1
                Loop
                lines.Insert(i, "")
            End If
            lines(i) = key & "=" & value
            IO.File.WriteAllLines(file, lines)
        End Sub

        Private Function ReadLines() As List(Of String)
            If Not IO.File.Exists(file) Then Return New List(Of String)
            Return New List(Of String)(IO.File.ReadAllLines(file))
        End Function

        Private Shared Function FindSection(ByVal lines As List(Of String), ByVal section As String) As Integer
            For i As Integer = 0 To lines.Count - 1
                If String.Equals(lines(i).Trim(), "[" & section & "]", StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        Private Shared Function FindKey(ByVal lines As List(Of String), ByVal section As String, ByVal key As String) As Integer
            Dim i As Integer = FindSection(lines, section)
            If i < 0 Then Return -1
            For i = i + 1 To lines.Count - 1
                Dim line As String = lines(i).Trim()
                If line.StartsWith("[") Then Exit For
                Dim eq As Integer = line.IndexOf("="c)
                If eq > 0 AndAlso String.Equals(line.Substring(0, eq).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function
    End Class
End Namespace
