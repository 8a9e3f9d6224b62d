''' <summary>
''' Reads and writes the plain text INI file that holds the settings: "[Section]" lines, each followed by its
''' "Key=Value" lines. Section and key names are matched without regard to case.
''' </summary>
Module ini

    ''' <summary>
    ''' Gives the value of key in section, or "" when the file, the section or the key is missing.
    ''' </summary>
    Public Function INIRead(ByVal path As String, ByVal section As String, ByVal key As String) As String
        If Not IO.File.Exists(path) Then Return ""
        Dim insection As Boolean = False
        For Each line As String In IO.File.ReadAllLines(path)
            If sectionof(line) IsNot Nothing Then
                insection = String.Equals(sectionof(line), section, StringComparison.OrdinalIgnoreCase)
            ElseIf insection AndAlso String.Equals(keyof(line), key, StringComparison.OrdinalIgnoreCase) Then
                Return line.Substring(line.IndexOf("=") + 1).Trim
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Replaces the key's line in place, or adds the key at the end of its section (and the section at the end
    ''' of the file); every other line is kept.
    ''' </summary>
    Public Sub INIWrite(ByVal path As String, ByVal section As String, ByVal key As String, ByVal value As String)
        Dim lines As New List(Of String)
        If IO.File.Exists(path) Then lines.AddRange(IO.File.ReadAllLines(path))
        Dim insection As Boolean = False
        Dim sectionend As Integer = -1
        For i As Integer = 0 To lines.Count - 1
            If sectionof(lines(i)) IsNot Nothing Then
                If insection Then Exit For
                insection = String.Equals(sectionof(lines(i)), section, StringComparison.OrdinalIgnoreCase)
                If insection Then sectionend = i + 1
            ElseIf insection AndAlso String.Equals(keyof(lines(i)), key, StringComparison.OrdinalIgnoreCase) Then
                lines(i) = key & "=" & value
                IO.File.WriteAllLines(path, lines)
                Return
            ElseIf insection AndAlso lines(i).Trim <> "" Then
                sectionend = i + 1
            End If
        Next
        If sectionend = -1 Then
            lines.Add("[" & section & "]")
            sectionend = lines.Count
        End If
        lines.Insert(sectionend, key & "=" & value)
        IO.File.WriteAllLines(path, lines)
    End Sub

    ' The name inside "[...]", or Nothing when the line is no section header.
    Private Function sectionof(ByVal line As String) As String
        line = line.Trim
        If line.StartsWith("[") AndAlso line.EndsWith("]") Then Return line.Substring(1, line.Length - 2).Trim
        Return Nothing
    End Function

    ' The name before "=", or Nothing when the line holds no "=".
    Private Function keyof(ByVal line As String) As String
        If line.IndexOf("=") < 0 Then Return Nothing
        Return line.Substring(0, line.IndexOf("=")).Trim
    End Function

End Module
