Partial Public Class prnSaleYearGroup
    Inherits System.Windows.Forms.Form

    ''' <summary>The year ComboYears and the year before, month by month (prnSaleYearGroup).</summary>
    Private Sub CreateTemp(ByRef DB As EZTSlogic.ClassDB)
        Dim y As Integer = CINT_X(ComboYears.SelectedValue)
        pri_YearGroup(DB, (y - 1) & "/01/01", y & "/12/31")
    End Sub
    ''' <summary>The days Mask1..Mask2 (MM/dd) of the year ComboYear1 and of the year before.</summary>
    Private Sub CreateTempP2(ByRef DB As EZTSlogic.ClassDB)
        Dim y As Integer = CINT_X(ComboYear1.SelectedValue)
        pri_YearGroup(DB, (y - 1) & "/" & Mask1.Text, y & "/" & Mask2.Text)
    End Sub
    ''' <summary>Per month (YM) and warehouse (WhID) from day1 to day2: services (Item, TBB009 C11) and goods (Sale, C10) sold, returns
    ''' (RItem, TBB009R C15), sales made (Popn), other income and expenses (TBB012/TBB013, C02 "1" and "0").</summary>
    Private Sub pri_YearGroup(ByRef DB As EZTSlogic.ClassDB, ByVal day1 As String, ByVal day2 As String)
        Dim d As String = " where a.C01 between " & SqlInsert(day1) & " and " & SqlInsert(day2)
        If ComboWarehouse.SelectedValue & "" <> "" Then d &= " and a.#=" & SqlInsert(ComboWarehouse.SelectedValue & "")
        Exec_Sql(DB, "select YM,WhID,sum(Item) as Item,sum(Sale) as Sale,sum(RItem) as RItem,sum(Popn) as Popn,sum(Income) as Income,sum(Disbursement) as Disbursement into " &
            Ft_TableTemp("prnSaleYearGroup") & " from (" &
            "select left(a.C01,7) as YM,a.C43 as WhID,a.C11 as Item,a.C10 as Sale,0 as RItem,1 as Popn,0 as Income,0 as Disbursement from TBB009 a" & d.Replace("#", "C43") &
            " union all select left(a.C01,7),a.C43,0,0,a.C15,0,0,0 from TBB009R a" & d.Replace("#", "C43") &
            " union all select left(a.C01,7),a.C19,0,0,0,0," & Ft_IIF("a.C02='1'", "b.C03", "0") & "," & Ft_IIF("a.C02='0'", "b.C03", "0") &
            " from TBB012 a inner join TBB013 b on a.A01=b.A01 and a.A02=b.A02" & d.Replace("#", "C19") & ") x group by YM,WhID", 0, False, "")
    End Sub

    ''' <summary>This year's figure as a percentage of last year's ("" when last year had none).</summary>
    Private Function pri_getpr100(ByVal now As Object, ByVal last As Object) As String
        If CDBL_X(last) = 0 Then Return ""
        Return Format(CDBL_X(now) / CDBL_X(last) * 100, "0.00") & "%"
    End Function
End Class
