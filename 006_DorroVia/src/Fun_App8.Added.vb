Partial Module Fun_App8
    ''' <summary>
    ''' The customers whose shopping credit (TBB150) still open falls due exactly int到期通知天數 days
    ''' from today, with their mail and phone: A01 customer, A02 name, A03 mail, A04 open amount,
    ''' A05 0, A06 phone, A07 due date, as fun_AD_TBB152_ListOut_One gives them for TBB152.
    ''' </summary>
    Public Function fun_AD_TBB150_ListOut_One(ByRef DB As EZTSlogic.ClassDB, ByVal int到期通知天數 As Short, ByRef bydtMail As DataTable, ByRef byErrMsg As String) As Boolean
        byErrMsg = ""
        If int到期通知天數 = 0 Then byErrMsg = fw("無須通知。") : Return False
        Try
            Dim iCloseDay As String = CDate(Cdays).AddDays(int到期通知天數).ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
            bydtMail = SqlTableP(DB, "select b.A01 as A01,b.C02 as A02,b.C14 as A03,sum(a.C05-a.C06-a.C07) as A04,0 as A05," &
                Ft_IIF("rtrim(b.C08)=''", "b.C09", "b.C08") & " as A06,? as A07 from TBB150 a inner join TBA037 b on a.C03=b.A01" &
                " where (a.C05-a.C06-a.C07)>0 and a.C04=? and (b.C14<>'' or b.C08<>'' or b.C09<>'')" &
                " group by b.A01,b.C02,b.C14,b.C08,b.C09 order by 1", iCloseDay, iCloseDay)
            If bydtMail.Rows.Count = 0 Then byErrMsg = "無任何資料。" : Return False
            Return True
        Catch ex As Exception
            byErrMsg = ex.Message
            Return False
        End Try
    End Function

    ' Expiry of the spending rebates.
    ''' <summary>Rebates (TBB150) past their validity (C04) before day: what is left of them (C05 less C06) is written off (C07).</summary>
    Public Function fun_AD_TBB150_UpZero(ByRef DB As EZTSlogic.ClassDB, ByVal day As String, Optional ByRef refmsg As String = "") As Boolean
        Try
            SqlP_Exec(DB, "update TBB150 set C07=C05-C06 where C04<? and C05-C06-C07>0", day)
            Return True
        Catch ex As Exception
            refmsg = ex.Message
            Return False
        End Try
    End Function
End Module
