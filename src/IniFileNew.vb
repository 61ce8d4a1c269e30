''' <summary>
''' An IniFile that gives a default for a missing or empty key.
''' </summary>
Public Class IniFileNew
    Inherits IniFile

    Public Function GetKeyValueWithDefault(ByVal sSection As String, ByVal sKey As String, ByVal sDefault As String) As String
        Dim sValue As String = GetKeyValue(sSection, sKey)
        If sValue = "" Then Return sDefault
        Return sValue
    End Function

End Class
