''' <summary>
''' Program-wide fields any code may read or set, including the band plan's version, date and
''' source.
''' </summary>
Module Globals

    Public DirSeparator As String
    Public OSName As String
    Public BandPlanStatus As BandPlanStatusStruct

    Public Structure BandPlanStatusStruct
        Dim PlanVer As String
        Dim PlanDate As String
        Dim PlanSource As String
    End Structure

End Module
