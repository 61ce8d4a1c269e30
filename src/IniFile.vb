''' <summary>
''' A plain INI file: "[Section]" lines, then "key=value" lines. Blank lines and lines starting
''' with ";" are skipped. A missing section or key reads as "".
''' </summary>
Public Class IniFile

    Public Class IniSection
        Public ReadOnly Keys As New Dictionary(Of String, IniKey)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>
        ''' Returns the key of that name, adding it first when the section lacks it.
        ''' </summary>
        Public Function AddKey(ByVal sKey As String) As IniKey
            If Not Keys.ContainsKey(sKey) Then Keys.Add(sKey, New IniKey)
            Return Keys(sKey)
        End Function
    End Class

    Public Class IniKey
        Public Value As String = ""
    End Class

    Private ReadOnly Sections As New Dictionary(Of String, IniSection)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>
    ''' Reads the file, throwing when it is missing. Without bMerge the earlier contents go first.
    ''' </summary>
    Public Sub Load(ByVal sFileName As String, ByVal bMerge As Boolean)
        Dim lines() As String = System.IO.File.ReadAllLines(sFileName)
        If Not bMerge Then Sections.Clear()

        Dim section As IniSection = Nothing
        For Each sLine As String In lines
            sLine = sLine.Trim
            If sLine = "" OrElse sLine.StartsWith(";") Then Continue For
            If sLine.StartsWith("[") AndAlso sLine.EndsWith("]") Then
                section = AddSection(sLine.Substring(1, sLine.Length - 2).Trim)
            ElseIf section IsNot Nothing AndAlso sLine.Contains("=") Then
                Dim iEquals As Integer = sLine.IndexOf("=")
                section.AddKey(sLine.Substring(0, iEquals).Trim).Value = sLine.Substring(iEquals + 1).Trim
            End If
        Next
    End Sub

    Public Sub Save(ByVal sFileName As String)
        Dim text As New System.Text.StringBuilder
        For Each section As KeyValuePair(Of String, IniSection) In Sections
            text.AppendLine("[" & section.Key & "]")
            For Each key As KeyValuePair(Of String, IniKey) In section.Value.Keys
                text.AppendLine(key.Key & "=" & key.Value.Value)
            Next
            text.AppendLine()
        Next
        System.IO.File.WriteAllText(sFileName, text.ToString)
    End Sub

    ''' <summary>
    ''' Returns the section of that name, adding it first when the file lacks it.
    ''' </summary>
    Public Function AddSection(ByVal sSection As String) As IniSection
        If Not Sections.ContainsKey(sSection) Then Sections.Add(sSection, New IniSection)
        Return Sections(sSection)
    End Function

    Public Function GetKeyValue(ByVal sSection As String, ByVal sKey As String) As String
        If Not Sections.ContainsKey(sSection) OrElse Not Sections(sSection).Keys.ContainsKey(sKey) Then Return ""
        Return Sections(sSection).Keys(sKey).Value
    End Function

End Class
