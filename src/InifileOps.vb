Imports System.IO

''' <summary>
''' Edits one ini file in place: WriteValue sets a key in a [section] and keeps every other line.
''' </summary>
Public Class InifileOps

    Private ReadOnly path As String

    Public Sub New(ByVal path As String)
        Me.path = path
    End Sub

    ''' <summary>
    ''' Replaces the key's line in the section, or adds the key at the end of the section, or adds
    ''' the section at the end of the file. Section and key names match without regard to case.
    ''' </summary>
    Public Sub WriteValue(ByVal section As String, ByVal key As String, ByVal value As String)
        Dim lines As New List(Of String)
        If File.Exists(path) Then lines.AddRange(File.ReadAllLines(path))

        Dim sectionStart As Integer = -1
        Dim insertAt As Integer = -1
        For i As Integer = 0 To lines.Count - 1
            Dim line As String = lines(i).Trim()
            If line.StartsWith("[") Then
                If sectionStart >= 0 Then Exit For
                If String.Equals(line, "[" & section & "]", StringComparison.OrdinalIgnoreCase) Then sectionStart = i : insertAt = i + 1
            ElseIf sectionStart >= 0 Then
                If line.Contains("=") AndAlso String.Equals(line.Substring(0, line.IndexOf("=")).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                    lines(i) = key & "=" & value
                    File.WriteAllLines(path, lines)
                    Return
                End If
                If line <> "" Then insertAt = i + 1
            End If
        Next

        If sectionStart < 0 Then
            If lines.Count > 0 AndAlso lines(lines.Count - 1).Trim() <> "" Then lines.Add("")
            lines.Add("[" & section & "]")
            insertAt = lines.Count
        End If
        lines.Insert(insertAt, key & "=" & value)
        File.WriteAllLines(path, lines)
    End Sub

End Class
