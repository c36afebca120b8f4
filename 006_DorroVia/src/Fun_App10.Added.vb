Partial Module Fun_App10
    ''' <summary>value rounded half away from zero to n decimals (to a whole number when bolInt).</summary>
    Public Function FRd_9Q(ByVal value As Object, ByVal n As Integer, Optional ByVal bolInt As Boolean = False) As Double
        Return Math.Round(CDBL_X(value), If(bolInt, 0, Math.Max(0, n)), MidpointRounding.AwayFromZero)
    End Function
    ''' <summary>Now as yyyy/MM/dd HH:mm:ss.</summary>
    Public Function dayHms() As String
        Return Fun_Days.getDay_yyyy_MM_dd_HH_mm_ss()
    End Function
End Module
