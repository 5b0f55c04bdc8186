Namespace Global.INI
    ''' <summary>
    ''' Reads and writes plain INI text files of [section] lines and key=value lines. Section and key
    ''' names match exactly as written. A missing file reads as an empty one.
    ''' </summary>
    Public Module INI
        Private Function ReadLines(ByVal file As String) As List(Of String)
            If Not IO.File.Exists(file) Then Return New List(Of String)
            Return New List(Of String)(IO.File.ReadAllLines(file))
        End Function

        ' The name inside a "[section]" line, or Nothing for any other line.
        Private Function SectionName(ByVal line As String) As String
            line = line.Trim
            If line.StartsWith("[") And line.EndsWith("]") Then Return line.Substring(1, line.Length - 2).Trim
            Return Nothing
        End Function

        ' The index of the section's "[section]" line, or -1.
        Private Function FindSection(ByVal lines As List(Of String), ByVal section As String) As Integer
            For i As Integer = 0 To lines.Count - 1
                If String.Equals(SectionName(lines(i)), section) Then Return i
            Next
            Return -1
        End Function

        ' The index just past the last line of the section that starts at the given index.
        Private Function SectionEnd(ByVal lines As List(Of String), ByVal start As Integer) As Integer
            Dim i As Integer = start + 1
            Do While i < lines.Count AndAlso SectionName(lines(i)) Is Nothing
                i += 1
            Loop
            Return i
        End Function

        ' The key of a "key=value" line, or Nothing for any other line.
        Private Function KeyName(ByVal line As String) As String
            If line.IndexOf("=") < 0 Then Return Nothing
            Return line.Substring(0, line.IndexOf("=")).Trim
        End Function

        Public Function GetINISectionNames(ByVal file As String) As Specialized.StringCollection
            Dim names As New Specialized.StringCollection
            For Each line As String In ReadLines(file)
                If SectionName(line) IsNot Nothing Then names.Add(SectionName(line))
            Next
            Return names
        End Function

        Public Function GetINIValue(ByVal file As String, ByVal section As String, ByVal key As String) As String
            Dim lines As List(Of String) = ReadLines(file)
            Dim start As Integer = FindSection(lines, section)
            If start < 0 Then Return ""
            For i As Integer = start + 1 To SectionEnd(lines, start) - 1
                If String.Equals(KeyName(lines(i)), key) Then Return lines(i).Substring(lines(i).IndexOf("=") + 1).Trim
            Next
            Return ""
        End Function

        Public Sub WriteINIValue(ByVal file As String, ByVal section As String, ByVal key As String, ByVal value As String)
            Dim lines As List(Of String) = ReadLines(file)
            Dim start As Integer = FindSection(lines, section)
            If start < 0 Then
                lines.Add("[" & section & "]")
                lines.Add(key & "=" & value)
            Else
                ' A new key goes after the section's last non-blank line.
                Dim last As Integer = start
                For i As Integer = start + 1 To SectionEnd(lines, start) - 1
                    If String.Equals(KeyName(lines(i)), key) Then
                        lines(i) = key & "=" & value
                        IO.File.WriteAllLines(file, lines.ToArray)
                        Exit Sub
                    End If
                    If lines(i).Trim <> "" Then last = i
                Next
                lines.Insert(last + 1, key & "=" & value)
            End If
            IO.File.WriteAllLines(file, lines.ToArray)
        End Sub

        Public Sub DeleteINISection(ByVal file As String, ByVal section As String)
            If section Is Nothing Then Exit Sub
            Dim lines As List(Of String) = ReadLines(file)
            Dim start As Integer = FindSection(lines, section)
            If start < 0 Then Exit Sub
            lines.RemoveRange(start, SectionEnd(lines, start) - start)
            IO.File.WriteAllLines(file, lines.ToArray)
        End Sub
    End Module
End Namespace
