' Stand-in for the THBIniFile COM library: an INI file read and written as [Section] / Key=Value lines.
Namespace THBIniFileLib
    Public Class THBIniFile
        Private ReadOnly m_Sections As New List(Of KeyValuePair(Of String, List(Of String())))

        Public Property Filename As String
        ''' <summary>Kept as given; it has no effect.</summary>
        Public Property RegistrationKey As String

        Public Sub Load()
            Dim path As String = LocalPath.Map(Filename)
            If Not IO.File.Exists(path) Then Exit Sub
            Dim section As String = ""
            For Each raw As String In IO.File.ReadAllLines(path)
                Dim line As String = raw.Trim()
                If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                    section = line.Substring(1, line.Length - 2)
                ElseIf line.Contains("=") AndAlso Not line.StartsWith(";") Then
                    Dim at As Integer = line.IndexOf("="c)
                    EntryCreateOrReplace(section, line.Substring(0, at).Trim(), line.Substring(at + 1))
                End If
            Next
        End Sub

        Public Sub Save()
            Dim text As New System.Text.StringBuilder()
            For Each section In m_Sections
                text.Append("[" & section.Key & "]" & vbCrLf)
                For Each entry As String() In section.Value
                    text.Append(entry(0) & "=" & entry(1) & vbCrLf)
                Next
            Next
            IO.File.WriteAllText(LocalPath.Map(Filename), text.ToString())
        End Sub

        ''' <summary>The value as a String, or Nothing when the key is absent.</summary>
        Public Function EntryGet(ByVal section As String, ByVal key As String) As Object
            Dim entries As List(Of String()) = FindSection(section, False)
            If entries Is Nothing Then Return Nothing
            For Each entry As String() In entries
                If String.Equals(entry(0), key, StringComparison.OrdinalIgnoreCase) Then Return entry(1)
            Next
            Return Nothing
        End Function

        Public Sub EntryCreateOrReplace(ByVal section As String, ByVal key As String, ByVal value As Object)
            Dim entries As List(Of String()) = FindSection(section, True)
            Dim text As String = If(value Is Nothing, "", value.ToString())
            For Each entry As String() In entries
                If String.Equals(entry(0), key, StringComparison.OrdinalIgnoreCase) Then
                    entry(1) = text
                    Exit Sub
                End If
            Next
            entries.Add(New String() {key, text})
        End Sub

        Private Function FindSection(ByVal section As String, ByVal create As Boolean) As List(Of String())
            For Each s In m_Sections
                If String.Equals(s.Key, section, StringComparison.OrdinalIgnoreCase) Then Return s.Value
            Next
            If Not create Then Return Nothing
            Dim entries As New List(Of String())
            m_Sections.Add(New KeyValuePair(Of String, List(Of String()))(section, entries))
            Return entries
        End Function
    End Class
End Namespace
