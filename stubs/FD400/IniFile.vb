' Stand-in for the maker's FD400 COM component: the INI text files (.prm settings, recordings)
' it reads and writes, in the form kernel32's private profile functions use.

Friend Module IniFile

    ''' <summary>
    ''' Every section of the file: section, then key, then value; names compare without case.
    ''' </summary>
    Function ReadIni(ByVal path As String) As Dictionary(Of String, Dictionary(Of String, String))
        Dim ini As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
        Dim section As Dictionary(Of String, String) = Nothing
        For Each line As String In File.ReadAllLines(path)
            line = line.Trim()
            If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                Dim name As String = line.Substring(1, line.Length - 2).Trim()
                If Not ini.TryGetValue(name, section) Then
                    section = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    ini(name) = section
                End If
            ElseIf section IsNot Nothing AndAlso line.Contains("=") Then
                section(line.Substring(0, line.IndexOf("="c)).Trim()) = line.Substring(line.IndexOf("="c) + 1).Trim()
            End If
        Next
        Return ini
    End Function

    ''' <summary>
    ''' Sets these keys of one section, adding the section or a key where it is missing; the other
    ''' sections and keys of the file stay as they are.
    ''' </summary>
    Sub WriteIni(ByVal path As String, ByVal section As String, ByVal values As IEnumerable(Of KeyValuePair(Of String, String)))
        Dim lines As New List(Of String)
        If File.Exists(path) Then lines.AddRange(File.ReadAllLines(path))
        Dim start As Integer = lines.FindIndex(Function(l) l.Trim().Equals("[" & section & "]", StringComparison.OrdinalIgnoreCase))
        If start < 0 Then
            lines.Add("[" & section & "]")
            start = lines.Count - 1
        End If
        For Each pair As KeyValuePair(Of String, String) In values
            Dim last As Integer = start + 1
            While last < lines.Count AndAlso Not lines(last).TrimStart().StartsWith("[")
                last += 1
            End While
            Dim key As String = pair.Key
            Dim at As Integer = lines.FindIndex(start + 1, last - start - 1, Function(l) l.Contains("=") AndAlso l.Substring(0, l.IndexOf("="c)).Trim().Equals(key, StringComparison.OrdinalIgnoreCase))
            If at >= 0 Then
                lines(at) = pair.Key & "=" & pair.Value
            Else
                lines.Insert(last, pair.Key & "=" & pair.Value)
            End If
        Next
        File.WriteAllLines(path, lines)
    End Sub

End Module
