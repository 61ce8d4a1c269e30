Module GlobalFuncs

    ''' <summary>
    ''' Returns 23 characters, with the milliseconds after a colon rather than a dot.
    ''' </summary>
    Function GetUTC() As String

        Dim currentZone As System.TimeZone = System.TimeZone.CurrentTimeZone
        Dim currentUniDT As Date = currentZone.ToUniversalTime(DateTime.Now)
        Return currentUniDT.ToString("yyyy-MM-dd HH':'mm':'ss':'fff") ' +3 characters to indicate milliseconds, this makes timestamps easier for humans

    End Function

End Module
