' Members of Fun_App10 that its pieces and the forms call and the first commit does not hold (helper G2).
Partial Module Fun_App10
    ''' <summary>The part of a date difference that Ft_datediff counts (3 = days, as Fun_App10.4 passes it to MLogin.Ft_datediff).</summary>
    Public Enum Mssql_Filed_datediff
        DateDiff_Year = 1
        DateDiff_Month = 2
        DateDiff_Day = 3
    End Enum
    ''' <summary>dFirst becomes n months before day (with bolWhole the first of that month), dEnd the day itself.</summary>
    Public Sub month_between(ByVal day As Object, ByVal n As Integer, ByRef dFirst As String, ByRef dEnd As String, Optional ByVal bolWhole As Boolean = False)
        Dim d As Date = DateAdd(DateInterval.Month, -n, CDate(day))
        dFirst = If(bolWhole, New Date(d.Year, d.Month, 1), d).ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
        dEnd = CDate(day).ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
    End Sub

    ' A form's query "select ... from ... where ... order by ..." taken apart, so that a form can
    ' widen its where part and put the order back after it.
    Private Function SqlPart(ByVal sql As String, ByVal part As Integer) As String
        Dim u As String = sql.ToLower
        Dim f As Integer = u.IndexOf(" from ")
        Dim o As Integer = u.LastIndexOf(" order by ")
        If o < 0 Then o = sql.Length
        Dim w As Integer = u.LastIndexOf(" where ", o)
        If f < 0 Then f = 0
        If w < f Then w = o
        Select Case part
            Case 0 : Return sql.Substring(f, w - f)
            Case 1 : Return sql.Substring(w, o - w)
            Case Else : Return sql.Substring(o)
        End Select
    End Function
    Public Function Pub_SetWhereStr_from(ByVal sql As String) As String
        Return SqlPart(sql, 0)
    End Function
    Public Function Pub_SetWhereStr_where(ByVal sql As String) As String
        Return SqlPart(sql, 1)
    End Function
    Public Function Pub_SetWhereStr_order(ByVal sql As String) As String
        Return SqlPart(sql, 2)
    End Function
End Module
