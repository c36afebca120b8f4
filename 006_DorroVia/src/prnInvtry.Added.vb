Partial Public Class prnInvtry
    Inherits System.Windows.Forms.Form

    ''' <summary>The stock report's working table prnInvtry: per item (A00, name A01, kind A02) and warehouse (倉庫) the stock A03
    ''' with its unit, for the item kinds types and items items (quoted SQL lists, blank for all), the keyword txtKW on the code
    ''' or name, and one warehouse wh or all.</summary>
    Private Sub CreateTemp_WHAll(ByRef DB As EZTSlogic.ClassDB, ByVal types As String, ByVal items As String, Optional ByVal wh As String = "")
        Exec_Sql(DB, "drop table " & Ft_Tb("prnInvtry"), 0, False, "")
        Dim sql As String = "select a.A01 as A00,b.C01 as A01,b.C04 as A02,a.A03 as 倉庫,a.C01 as A03," & Ft_IIF_Isnull("x.C01", "''") & " as 單位 into " & Ft_Tb("prnInvtry") &
            " from (TBB005 a inner join TBA011 b on a.A01=b.A01) left join TBA105 x on b.C07=x.A01 where a.C01<>0"
        If types.Trim <> "" Then sql &= " and b.C04 in (" & types & ")"
        If items.Trim <> "" Then sql &= " and a.A01 in (" & items & ")"
        If wh.Trim <> "" Then sql &= " and a.A03=" & SqlInsert(wh)
        If txtKW.Text.Trim <> "" Then sql &= " and " & Ft_Like_OR2("a.A01", "b.C01", txtKW.Text.Trim)
        Exec_Sql(DB, sql, 0, False, "")
    End Sub

    ''' <summary>Sort choices of the report: A by item kind, B by item code, C as entered.</summary>
    Private Sub sub_排序下拉()
        ComboListsNotDB(ComboSort, {"A", "B", "C"}, {fw("依類別"), fw("依商品代碼"), fw("不排序")})
        ComboSort.SelectedValue = "B"
    End Sub

    ''' <summary>The stock of the warehouse chosen (ComboWarehouse) put into Excel.</summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            sub_FormLoadMose(True)
            Dim types As String = "", typeName As String = "", items As String = "", itemName As String = ""
            gItemTypeAll_PrnfromGetvalue(ComboType, TxtType, types, typeName)
            gItemeAll_PrnfromGetvalue(TxtItem, TxtItem2, items, itemName)
            CreateTemp_WHAll(AdoConn1, types, items, ComboWarehouse.SelectedValue & "")
            Dim order As String = Choose(Math.Max(ComboSort.SelectedIndex, 0) + 1, " order by A02" & lkSort.Tag, " order by A00" & lkSort.Tag, "")
            pub_DtToExcel(SqlP_Table(AdoConn1, "select A00 as 商品代碼,A01 as 商品名稱,A02 as 類別,A03 as 庫存數,單位 from " & Ft_Tb("prnInvtry") & order),
                          fw("《 現 有 庫 存 量 表 》") & " " & ComboWarehouse.Text)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            sub_FormLoadMose(False)
        End Try
    End Sub
End Class
