''' <summary>
''' The deposits paid (TBB022 C29; C25 is the deposit asked, as the receipt's deposit link reads them) on purchase orders that no receipt has taken yet (C24 0) and that the table does not hold;
''' those picked are added to the receipt's deposits (TBB014Dep: C01 the order, C02 the deposit), which frmDepData shows.
''' </summary>
Public Class frmPurchaseToDep
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>True when deposits were picked; they are added to mydt.</summary>
    Public Function gHelp(ByRef mydt As DataTable) As Boolean
        lReturn = False
        Dim dt As DataTable = SqlTableP(AdoConn1, "select a.A01 as 採購單號,a.C01 as 採購日期,a.C02 as 廠商," & Ft_IIF_Isnull("s.C02", "''") & " as 廠商名稱,a.C29 as 訂金" &
            " from TBB022 a left join TBA006 s on a.C02=s.A01 where a.C29>0 and " & Ft_IIF_Isnull("a.C24", "0") & "=0 order by a.A01")
        If mydt.Columns.Contains("C01") Then
            For Each r As DataRow In dt.Select()
                If mydt.Select("C01=" & SqlInsert(Trim(r("採購單號") & ""), False)).Length > 0 Then dt.Rows.Remove(r)
            Next
        End If
        ShowRows(dt)
        ShowDialog()
        If lReturn Then pri_Take(mydt)
        Return lReturn
    End Function

    ''' <summary>The deposits picked as rows of mydt (A02 A, C01 the order, C02 the deposit; only the columns it has).</summary>
    Private Sub pri_Take(ByVal mydt As DataTable)
        If Not mydt.Columns.Contains("C01") Then mydt.Columns.Add("C01")
        If Not mydt.Columns.Contains("C02") Then mydt.Columns.Add("C02", GetType(Double))
        For Each r As DataRow In Picked()
            Dim n As DataRow = mydt.NewRow
            If mydt.Columns.Contains("A02") Then n("A02") = "A"
            n("C01") = Trim(r("採購單號") & "") : n("C02") = CDBL_X(r("訂金"))
            mydt.Rows.Add(n)
        Next
    End Sub
End Class
