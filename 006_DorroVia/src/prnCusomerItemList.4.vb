' Builds a detail table of sales lines for the date range and optional location typed into the
' form, and stores it with a SELECT INTO. Pressing Enter in the customer code box looks up the
' customer and fills in the code and name. RadioButton2 decides whether CkMemo is shown.
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util

Partial Public Class prnCusomerItemList
    Inherits System.Windows.Forms.Form

    Private Sub compstring_service()

        Dim StrSq As String = " select " & Ft_IIF_Isnull("b.C04", "''") & " as 員工代碼," & Ft_IIF_Isnull("e.C02", "''") & " as 員工名稱,"
        StrSq = StrSq & Ft_IIF_Isnull("a.C04", "''") & " as 顧客代碼," & Ft_IIF_Isnull("d.C02", "''") & " as 顧客名稱,a.A01 as 銷售單號,"
        StrSq = StrSq & Ft_IIF_Isnull("d.C42", "''") & " as 顧客類別," & Ft_IIF_Isnull("h.C01", "''") & " as 顧客類別名稱,"
        ' The 12-space literal gives 銷退單號 a 12-character column in the created table. Each row's
        ' month is the first seven characters of the date text.
        StrSq = StrSq & " '            ' AS 銷退單號,a.C01 as 交易日期,b.C01 as 商品代碼,c.C01 as 商品名稱,b.C22 as 數量,b.C02 as 單價,b.C03 as 小計,b.C07 as 折扣,'' as 單位,b.C18+' '+a.C03 as 備註,b.C24 as 配組,left(a.C01,7) as 交易月份,c.C04 as 商品分類,"
        StrSq = StrSq & Ft_IIF_Isnull("g.C01", "''") & " as 分類名稱," & Ft_IIF_Isnull("e.C31", "''") & " as 部門代碼,a.C43 as 據點代碼,"

        ' The cost, profit and margin columns are constant zeros, because this query computes none
        ' of them.
        StrSq = StrSq & "0 as 平均成本,"
        StrSq = StrSq & "0 as 毛利,"
        StrSq = StrSq & "0 as 毛利率,"
        StrSq = StrSq & "'S' as 單據類別," & Ft_IIF_Isnull("b.C14", "''") & " as 摘要"
        StrSq = StrSq & " into " & Ft_TableTemp("t2")
        ' Inner joins drop header rows that have no detail lines or no matching product. Left
        ' joins keep rows that lack a customer, employee, category or customer type.
        StrSq = StrSq & " from ((((((TBB009 a inner join TBB010 b on a.A01=b.A01 and a.A02=b.A02)"
        StrSq = StrSq & " inner join TBA015 c on b.C01=c.A01) left  join TBA037 d on a.C04=d.A01)"
        StrSq = StrSq & " left join TBA007 e on b.C04 = e.A01) left join TBA014 g on c.C04 = g.A01)"
        StrSq = StrSq & " left join TBA011PrTy h on d.C42=h.A01)"
        ' Dates are compared as text, and quotes are doubled so they cannot end the literal.
        StrSq = StrSq & " where a.C01 between '" & TxtDay1.Text.Replace("'", "''") & "' and '" & TxtDay2.Text.Replace("'", "''") & "'"

        ' An empty selected value means no location filter.
        If ComboWarehouse.SelectedValue.ToString().Trim() <> "" Then
            StrSq &= " and a.C43=" & SqlInsert(ComboWarehouse.SelectedValue, False)
        End If

        AdoConn1.objCmd.CommandText = StrSq
        AdoConn1.objCmd.ExecuteNonQuery()


    End Sub
    Private Sub txtC04_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtC04.KeyPress
        ' Chr(13) is the Enter key.
        If e.KeyChar = Chr(13) Then
            Dim Orgcode As String = ""
            Dim OrgName As String = ""
            ' The typed text is replaced only when the lookup returns True with a non-empty code.
            If sub_Get_Cusid(txtC04.Text, Orgcode, OrgName) = True Then
                If Orgcode <> "" Then
                    txtC04.Text = Orgcode
                    LabC04.Text = OrgName
                End If
            End If
        End If
    End Sub
    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked = True Then
            CkMemo.Visible = True
        Else
            CkMemo.Visible = False
        End If
    End Sub
End Class
