''' <summary>
''' A plain INI file of [Section] headers and Key=Value lines, such as MIREREX.ini. Keys and
''' sections match without regard to case; a missing file or key reads as the default.
''' </summary>
Public Class IniFile
    Private ReadOnly path As String

    Public Sub New(ByVal path As String)
        Me.path = path
    End Sub

    Public Function GetString(ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
        If Not IO.File.Exists(path) Then Return defaultValue
        Dim current As String = ""
        For Each line As String In IO.File.ReadAllLines(path)
            Dim text As String = line.Trim()
            If text.StartsWith("[") AndAlso text.EndsWith("]") Then
                current = text.Substring(1, text.Length - 2)
            ElseIf SameName(current, section) AndAlso SameName(KeyOf(text), key) Then
                Return text.Substring(text.IndexOf("="c) + 1).Trim()
            End If
        Next
        Return defaultValue
    End Function

    ''' <summary>Replaces the key's value, or adds the key at the end of its section, or adds the section.</summary>
    Public Sub WriteString(ByVal section As String, ByVal key As String, ByVal value As String)
        Dim lines As New List(Of String)
        If IO.File.Exists(path) Then lines.AddRange(IO.File.ReadAllLines(path))
        Dim current As String = ""
        Dim sectionEnd As Integer = -1
        For i As Integer = 0 To lines.Count - 1
            Dim text As String = lines(i).Trim()
            If text.StartsWith("[") AndAlso text.EndsWith("]") Then
                current = text.Substring(1, text.Length - 2)
                If SameName(current, section) Then sectionEnd = i + 1
            ElseIf SameName(current, section) Then
                If SameName(KeyOf(text), key) Then
                    lines(i) = key & "=" & value
                    IO.File.WriteAllLines(path, lines)
                    Exit Sub
                End If
                If text <> "" Then sectionEnd = i + 1
            End If
        Next
        If sectionEnd < 0 Then
            lines.Add("[" & section & "]")
            sectionEnd = lines.Count
        End If
        lines.Insert(sectionEnd, key & "=" & value)
        IO.File.WriteAllLines(path, lines)
    End Sub

    ' The key of a Key=Value line; Nothing for any other line.
    Private Shared Function KeyOf(ByVal text As String) As String
        If Not text.Contains("=") Then Return Nothing
        Return text.Substring(0, text.IndexOf("="c)).Trim()
    End Function

    Private Shared Function SameName(ByVal a As String, ByVal b As String) As Boolean
        Return String.Equals(a, b, StringComparison.OrdinalIgnoreCase)
    End Function
End Class
