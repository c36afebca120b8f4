' The coupon check of the sale (helper G2b).
Partial Module Fun_App10
    ''' <summary>
    ''' Coupon by折價卷碼 (its first 4 characters name the scheme in TBA112) may be used on by消費日期 for by消費金額 with the
    ''' services (mydt1) and products (mydt2) sold: not void (C15), not used before (TBB111), inside its days (C08: C09~C10) and
    ''' weekdays (C06: C07, Sunday 1), the amount reaching C04, and with C14 "N" some line among its items (TBA112ITEM.A02).
    ''' </summary>
    Public Function fun_CoupTBB009Chack(ByRef DB As EZTSlogic.ClassDB, ByVal by折價卷碼 As String, ByVal by消費日期 As String, ByVal by消費金額 As String,
                                        ByVal mydt1 As DataTable, ByVal mydt2 As DataTable, ByRef ErrMessage As String) As Boolean
        Dim code As String = by折價卷碼.Trim
        Dim dt As DataTable = SqlP_Table(DB, "select C04,C06,C07,C08,C09,C10,C14,C15 from TBA112 where A01=?", Left(code, 4))
        If dt.Rows.Count = 0 Then ErrMessage = fw("無此折價券相關資料，") : Return False
        Dim r As DataRow = dt.Rows(0), used As String = SqlP_Get(DB, "select A02 from TBB111 where A01=?", code)
        Dim rowCodes = Function(t As DataTable) If(t Is Nothing, New List(Of String), t.AsEnumerable.SelectMany(
            Function(x) {Trim(x("C01") & ""), If(t.Columns.Contains("kindid"), Trim(x("kindid") & ""), "")}).ToList)
        If Trim(r("C15") & "") = "Y" Then
            ErrMessage = fw("折價券已失效，")
        ElseIf used <> "" Then
            ErrMessage = fw("折價券已使用，銷售單號:") & used
        ElseIf Trim(r("C08") & "") = "Y" AndAlso (by消費日期 < Trim(r("C09") & "") OrElse (Trim(r("C10") & "") <> "" AndAlso by消費日期 > Trim(r("C10") & ""))) Then
            ErrMessage = fw("折價券不在使用期間，") & Trim(r("C09") & "") & "~" & Trim(r("C10") & "")
        ElseIf Trim(r("C06") & "") = "Y" AndAlso Not Split(Trim(r("C07") & ""), ",").Contains(CStr(Weekday(CDate(by消費日期)))) Then
            ErrMessage = fw("折價券今日不可使用，")
        ElseIf CDBL_X(by消費金額) < CDBL_X(r("C04")) Then
            ErrMessage = fw("消費金額須滿") & FormatRound(r("C04"), False, False) & fw("元，")
        ElseIf Trim(r("C14") & "") = "N" AndAlso Not SqlP_Table(DB, "select A02 from TBA112ITEM where A01=?", Left(code, 4)).AsEnumerable.Any(
                Function(x) rowCodes(mydt1).Concat(rowCodes(mydt2)).Contains(Trim(x("A02") & ""))) Then
            ErrMessage = fw("無折價券限制的項目，")
        Else
            Return True
        End If
        Return False
    End Function
End Module
