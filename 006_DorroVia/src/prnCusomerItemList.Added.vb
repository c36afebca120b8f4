Partial Public Class prnCusomerItemList
    Inherits System.Windows.Forms.Form

    ''' <summary>The item (TxtItemType) or customer (TxtCusType) kinds picked: the quoted code list kept in the box's Tag, else the code
    ''' typed, with their names.</summary>
    Private Sub gItemTypeAll_PrnfromGetvalue_prnCusome(ByVal kind As ComboBox, ByVal box As TextBox, ByRef codes As String, ByRef names As String)
        If Trim(box.Tag & "") <> "" Then
            codes = Trim(box.Tag & "") : names = box.Text
        ElseIf box.Text.Trim <> "" Then
            codes = SqlInsert(box.Text.Trim) : names = box.Text
        End If
    End Sub

    ''' <summary>The sale lines of the period (compstring_item, or compstring_service for services) with store and department names,
    ''' their supplier and the stock, on hand, on order and being bought (TBB005, in the line's store when one is chosen), filtered
    ''' by salesperson, customer, supplier, item kinds, customer kinds and items, into TINV. True when it failed, with rMsg.</summary>
    Private Function TSQL_data(ByVal itemTypes As String, ByVal cusTypes As String, ByVal items As String, ByRef TINV As DataTable, ByRef rMsg As String) As Boolean
        Try
            For Each t As String In {Ft_Tb("t1"), Ft_TableTemp("t2")}
                Exec_Sql(AdoConn1, "Drop table " & t, 0, False, "")
            Next
            Dim bolItem As Boolean = Labeltype.Text = "1"
            If bolItem Then compstring_item() Else compstring_service()
            Dim st As Func(Of String, String) = Function(c) "(select " & Ft_IIF_Isnull("sum(w." & c & ")", "0") & " from TBB005 w where w.A01=a.商品代碼" &
                                                               If(ComboWarehouse.SelectedValue & "" = "", "", " and w.A03=a.據點代碼") & ")"
            Dim sql As String = "select * from (select a.*," & Ft_IIF_Isnull("b.C01", "''") & " as 據點名稱," & Ft_IIF_Isnull("c.C01", "''") & " as 部門名稱," &
                "(select " & Ft_IIF_ISnull_MAX("x.A01", "''") & " from TBA006Item x where x.A02=a.商品代碼) as 廠商代碼," & st("C01") & " as 庫存量," & st("C03") & " as 訂單未出," & st("C04") & " as 採購未到" &
                " from (" & If(bolItem, Ft_Tb("t1"), Ft_TableTemp("t2")) & " a left join TBA106 b on a.據點代碼=b.A01) left join TBA007DEP c on a.部門代碼=c.A01) z where 1=1"
            If TxtC05.Text.Trim <> "" Then sql &= " and z.員工代碼=" & SqlInsert(TxtC05.Text.Trim)
            If txtC04.Text.Trim <> "" Then sql &= Ft_Like("and", "z.顧客代碼", txtC04.Text)
            If TxtC02.Text.Trim <> "" Then sql &= " and z.廠商代碼=" & SqlInsert(TxtC02.Text.Trim)
            If itemTypes.Trim <> "" Then sql &= " and z.商品分類 in (" & itemTypes & ")"
            If bolItem AndAlso cusTypes.Trim <> "" Then sql &= " and z.顧客類別 in (" & cusTypes & ")"
            If items.Trim <> "" Then sql &= " and z.商品代碼 in (" & items & ")"
            TINV = SqlP_Table(AdoConn1, sql & " order by z.銷售單號,z.配組,z.商品代碼")
            Return False
        Catch ex As Exception
            rMsg = ex.Message
            Return True
        End Try
    End Function
End Class
