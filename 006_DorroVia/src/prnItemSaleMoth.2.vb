' Builds the work table prnItemSaleMoth for a per-store, per-item quantity report. It first
' creates an empty copy of the column layout. Then each ticked box among CheckBox1 to CheckBox10
' runs one or two INSERT ... SELECT statements, and each of these sums one kind of source document
' into a single quantity column, with every other column left at zero. Most inserts share the same
' optional filters taken from the form: date range, warehouse, store, item type list, and a
' keyword matched against c.C01 or c.A01. When ckLR is ticked, opening quantities come from a
' table filled by EZTSlogic.Bislogic.fun_stockDayStop. The rows are then summed per store, item
' and name through prnISM_619002, the work table is rebuilt from that sum, and 期末數量 is computed.
' Statements run on the caller's DB.objCmd, and the helper tables are dropped through AdoConn1.
Imports System.Web
Imports System.Data.SqlClient

Partial Public Class prnItemSaleMoth
    Inherits System.Windows.Forms.Form

#Region "Creat Temp"
    ''' <summary>
    ''' Expects DB.objCmd to be ready to execute, and the form controls (dates, combos, checkboxes,
    ''' txtKW) to hold the user's choices. It raises an error, and stops partway, when
    ''' fun_stockDayStop reports failure. The statements run in sequence with no rollback here, so a
    ''' failure leaves whatever tables and rows were already created.
    ''' </summary>
    Private Sub CreateTemp(ByRef DB As EZTSlogic.ClassDB)
        Dim Sql As String
        Dim strItemType As String = ""
        Dim strItemType2 As String = ""
        ' Fills strItemType from ComboType and TxtType. Later the value is pasted verbatim into
        ' "c.C04 in (...)", so it has to be a ready-made comma-separated SQL value list. A blank
        ' value skips the item type filter in every insert.
        Fun_App10.gItemTypeAll_PrnfromGetvalue(ComboType, TxtType, strItemType, strItemType2)
        '銷售資料
        Sql = " select a.A02 as store,"
        ' This SELECT is only a template. Its aliases and expression types define the columns of
        ' the work table, and every later INSERT names those same 18 columns in the same order.
        Sql &= "b.C01 as Item,c.C01 as ItemName,"
        Sql &= " " & MLogin.Ft_IIF_ISnull_Sum("b.C02") & " as SaleQty,"
        Sql &= MLogin.Ft_Cdbl("0") & " as RSaleQty,"
        Sql &= MLogin.Ft_Cdbl("0") & " as InvtryC,"
        Sql &= MLogin.Ft_Cdbl("0") & " as InvtryS,"
        Sql &= MLogin.Ft_Cdbl("0") & " as EmpInvtry,"
        Sql &= MLogin.Ft_Cdbl("0") & " as UnInvtryC,"
        Sql &= MLogin.Ft_Cdbl("0") & " as UnInvtryS,"
        Sql &= MLogin.Ft_Cdbl("0") & " as UnEmpInvtry,"
        Sql &= MLogin.Ft_Cdbl("0") & " as CsaleQty,"
        Sql &= MLogin.Ft_Cdbl("0") & " as FsaleQty,"
        Sql &= MLogin.Ft_Cdbl("0") & " as 調出數量,"
        Sql &= MLogin.Ft_Cdbl("0") & " as 調入數量,"
        Sql &= MLogin.Ft_Cdbl("0") & " as 進貨數量,"
        Sql &= MLogin.Ft_Cdbl("0") & " as 盤點數量,"
        Sql &= MLogin.Ft_Cdbl("0") & " as 期初數量,"
        Sql &= MLogin.Ft_Cdbl("0") & " as 期末數量"
        ' SELECT ... INTO creates the table from the query's shape. It is created under
        ' Ft_Tb("prnItemSaleMoth"), while the inserts below address
        ' Ft_TableTemp("prnItemSaleMoth") with the same base name.
        Sql &= " into " & MLogin.Ft_Tb("prnItemSaleMoth")
        Sql &= " from ((TBB009 a "
        Sql &= " inner join TBB011 b on a.a01=b.a01 and a.a02=b.a02)"
        Sql &= " left join TBA011 c on b.c01=c.a01)"
        ' The always-false condition makes SELECT INTO copy only the column definitions. The new
        ' table therefore starts with no rows, whatever TBB009 holds.
        Sql &= " where 1=0"
        ' Grouping is needed because SaleQty is an aggregate. It has no effect on the data, since
        ' no rows pass the WHERE clause.
        Sql &= " Group by a.a02,b.C01,c.C01,a.C03"
        DB.objCmd.CommandText = Sql
        DB.objCmd.ExecuteNonQuery()
        '銷售資料Start
        If CheckBox9.Checked = True Then '實體-銷售
            ' When CheckBox9 is ticked, this statement and the next one add up their source lines
            ' into 進貨數量. The first adds positive totals and the second adds negated totals, so the
            ' two cancel out when the rows are summed later.
            Sql = " insert into " + MLogin.Ft_TableTemp("prnItemSaleMoth") + " (store,Item,ItemName,SaleQty,RSaleQty,"
            Sql &= " InvtryC,InvtryS, EmpInvtry,"
            Sql &= " UnInvtryC,UnInvtryS,UnEmpInvtry,"
            Sql &= " CsaleQty, FsaleQty,調出數量,調入數量,進貨數量,盤點數量,期初數量,期末數量)"
            Sql &= " select a.A02 as store,"
            Sql &= "b.C01 as Item,c.C01 as ItemName,"
            Sql &= MLogin.Ft_Cdbl("0") & " as SaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as RSaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as InvtryC,"
            Sql &= MLogin.Ft_Cdbl("0") & " as InvtryS,"
            Sql &= MLogin.Ft_Cdbl("0") & " as EmpInvtry,"
            Sql &= MLogin.Ft_Cdbl("0") & " as UnInvtryC,"
            Sql &= MLogin.Ft_Cdbl("0") & " as UnInvtryS,"
            Sql &= MLogin.Ft_Cdbl("0") & " as UnEmpInvtry,"
            Sql &= MLogin.Ft_Cdbl("0") & " as CsaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as FsaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調出數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調入數量,"
            ' This is the only non-zero column for this source: the total of b.C04 per store and
            ' item, taken from TBB015 lines.
            Sql &= " " & MLogin.Ft_IIF_ISnull_Sum("b.C04") & " as 進貨數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 盤點數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期初數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期末數量"
            ' The header a and the lines b are matched on both a01 and a02. TBA011 is left-joined,
            ' so an item with no TBA011 row still appears, with a null ItemName.
            Sql &= " from ((TBB014 a "
            Sql &= " inner join TBB015 b on a.a01=b.a01 and a.a02=b.a02)"
            Sql &= " left join TBA011 c on b.C01=c.a01)"
            ' BETWEEN includes both ends, so documents dated exactly TxtDay1 or TxtDay2 are
            ' counted. Both dates are trimmed and passed through Fun_Days.SqlInsert before being
            ' joined into the text.
            Sql &= " where  a.C01 between " & Fun_Days.SqlInsert(TxtDay1.Text.Trim, False)
            Sql &= " and " & Fun_Days.SqlInsert(TxtDay2.Text.Trim, False) & ""
            ' An empty warehouse selection leaves out the filter. Each source table keeps its
            ' warehouse in a different header column (C18 here; C13, C43, C11, C10, C02 or C03
            ' elsewhere), so each query names its own.
            If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then
                Sql &= " and a.C18=" & Fun_Days.SqlInsert(ComboWarehouse.SelectedValue, False)
            End If
            ' The store filter compares the document header's A02, the same column that is written
            ' out as store.
            If Fun_App10.Trim(ComboStore.SelectedValue) <> "" Then
                Sql &= " and a.A02=" & Fun_Days.SqlInsert(ComboStore.SelectedValue, False)
            End If
            ' c comes from a left join. When this filter is active, an item with no TBA011 row has
            ' a null c.C04 and drops out.
            If Fun_App10.Trim(strItemType) <> "" Then
                Sql &= String.Format(" and c.C04 in ({0})", strItemType)
            End If
            ' Ft_Like is called once with "and(" and once with "or", and a ")" is appended. This
            ' makes the keyword match either c.C01 or c.A01 as one bracketed condition, so the OR
            ' cannot weaken the date and warehouse conditions before it.
            If txtKW.Text.Trim <> "" Then
                Sql &= MLogin.Ft_Like("and(", "c.C01", txtKW.Text)
                Sql &= MLogin.Ft_Like("or", "c.A01", txtKW.Text) & ")"
            End If
            ' ItemName is in the grouping because it is selected without an aggregate. The result
            ' is one row per store and item for this source.
            Sql &= " Group by a.A02,b.C01,c.C01"
            DB.objCmd.CommandText = Sql
            DB.objCmd.ExecuteNonQuery()
            '銷售退貨資料
            Sql = " insert into " + MLogin.Ft_TableTemp("prnItemSaleMoth") + " (store,Item,ItemName,SaleQty,RSaleQty,"
            Sql &= " InvtryC,InvtryS, EmpInvtry,"
            Sql &= " UnInvtryC,UnInvtryS,UnEmpInvtry,"
            Sql &= " CsaleQty, FsaleQty,調出數量,調入數量,進貨數量,盤點數量,期初數量,期末數量)"
            Sql &= " select a.A02 as store,"
            Sql &= "b.C01 as Item,c.C01 as ItemName,"
            Sql &= MLogin.Ft_Cdbl("0") & " as SaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as RSaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as InvtryC,"
            Sql &= MLogin.Ft_Cdbl("0") & " as InvtryS,"
            Sql &= MLogin.Ft_Cdbl("0") & " as EmpInvtry,"
            Sql &= MLogin.Ft_Cdbl("0") & " as UnInvtryC,"
            Sql &= MLogin.Ft_Cdbl("0") & " as UnInvtryS,"
            Sql &= MLogin.Ft_Cdbl("0") & " as UnEmpInvtry,"
            Sql &= MLogin.Ft_Cdbl("0") & " as CsaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as FsaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調出數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調入數量,"
            ' The leading minus stores the total of b.C03 as a negative 進貨數量. For example, 50
            ' received in TBB015 and 8 in TBB017 become rows of 50 and -8, which the later summary
            ' turns into 42.
            Sql &= " -" & MLogin.Ft_IIF_ISnull_Sum("b.C03") & " as 進貨數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 盤點數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期初數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期末數量"
            ' TBB016 and TBB017 use the same a01/a02 header-line join as the section above. Only
            ' the warehouse column differs: C13 instead of C18.
            Sql &= " from ((TBB016 a "
            Sql &= " inner join TBB017 b on a.a01=b.a01 and a.a02=b.a02)"
            Sql &= " left join TBA011 c on b.C01=c.a01)"
            Sql &= " where  a.C01 between " & Fun_Days.SqlInsert(TxtDay1.Text.Trim, False)
            Sql &= " and " & Fun_Days.SqlInsert(TxtDay2.Text.Trim, False) & ""
            If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then
                Sql &= " and a.C13=" & Fun_Days.SqlInsert(ComboWarehouse.SelectedValue, False)
            End If
            If Fun_App10.Trim(ComboStore.SelectedValue) <> "" Then
                Sql &= " and a.A02=" & Fun_Days.SqlInsert(ComboStore.SelectedValue, False)
            End If
            If Fun_App10.Trim(strItemType) <> "" Then
                Sql &= String.Format(" and c.C04 in ({0})", strItemType)
            End If
            If txtKW.Text.Trim <> "" Then
                Sql &= MLogin.Ft_Like("and(", "c.C01", txtKW.Text)
                Sql &= MLogin.Ft_Like("or", "c.A01", txtKW.Text) & ")"
            End If
            Sql &= " Group by a.A02,b.C01,c.C01"
            DB.objCmd.CommandText = Sql
            DB.objCmd.ExecuteNonQuery()
        End If
        ' When CheckBox10 is ticked, the sum of b.C02 from TBB007 lines goes into 盤點數量. This
        ' column is added to 期末數量 in the final update.
        If CheckBox10.Checked = True Then '實體-點數
            Sql = " insert into " + MLogin.Ft_TableTemp("prnItemSaleMoth") + " (store,Item,ItemName,SaleQty,RSaleQty,"
            Sql &= " InvtryC,InvtryS, EmpInvtry,"
            Sql &= " UnInvtryC,UnInvtryS,UnEmpInvtry,"
            Sql &= " CsaleQty, FsaleQty,調出數量,調入數量,進貨數量,盤點數量,期初數量,期末數量)"
            Sql &= " select a.A02 as store,"
            Sql &= "b.C01 as Item,c.C01 as ItemName,"
            Sql &= MLogin.Ft_Cdbl("0") & " as SaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as RSaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as InvtryC,"
            Sql &= MLogin.Ft_Cdbl("0") & " as InvtryS,"
            Sql &= MLogin.Ft_Cdbl("0") & " as EmpInvtry,"
            Sql &= MLogin.Ft_Cdbl("0") & " as UnInvtryC,"
            Sql &= MLogin.Ft_Cdbl("0") & " as UnInvtryS,"
            Sql &= MLogin.Ft_Cdbl("0") & " as UnEmpInvtry,"
            Sql &= MLogin.Ft_Cdbl("0") & " as CsaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as FsaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調出數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調入數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 進貨數量,"
            ' The sum is not negated, so any sign in b.C02 passes through unchanged to 盤點數量.
            Sql &= " " & MLogin.Ft_IIF_ISnull_Sum("b.C02") & " as 盤點數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期初數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期末數量"
            Sql &= " from ((TBB006 a "
            Sql &= " inner join TBB007 b on a.a01=b.a01 and a.a02=b.a02)"
            Sql &= " left join TBA011 c on b.C01=c.a01)"
            Sql &= " where  a.C01 between " & Fun_Days.SqlInsert(TxtDay1.Text.Trim, False)
            Sql &= " and " & Fun_Days.SqlInsert(TxtDay2.Text.Trim, False) & ""
            ' TBB006 also keeps its warehouse in header column C13.
            If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then
                Sql &= " and a.C13=" & Fun_Days.SqlInsert(ComboWarehouse.SelectedValue, False)
            End If
            If Fun_App10.Trim(ComboStore.SelectedValue) <> "" Then
                Sql &= " and a.A02=" & Fun_Days.SqlInsert(ComboStore.SelectedValue, False)
            End If
            If Fun_App10.Trim(strItemType) <> "" Then
                Sql &= String.Format(" and c.C04 in ({0})", strItemType)
            End If
            If txtKW.Text.Trim <> "" Then
                Sql &= MLogin.Ft_Like("and(", "c.C01", txtKW.Text)
                Sql &= MLogin.Ft_Like("or", "c.A01", txtKW.Text) & ")"
            End If
            Sql &= " Group by a.A02,b.C01,c.C01"
            DB.objCmd.CommandText = Sql
            DB.objCmd.ExecuteNonQuery()
        End If
        ' When CheckBox7 is ticked, two inserts run. One puts the sum of b.C02 from TBB011 into
        ' SaleQty, and the other puts the sum from TBB011R into RSaleQty.
        If CheckBox7.Checked = True Then '實體-活動
            Sql = " insert into " + MLogin.Ft_TableTemp("prnItemSaleMoth") + " (store,Item,ItemName,SaleQty,RSaleQty,"
            Sql &= " InvtryC,InvtryS, EmpInvtry,"
            Sql &= " UnInvtryC,UnInvtryS,UnEmpInvtry,"
            Sql &= " CsaleQty, FsaleQty,調出數量,調入數量,進貨數量,盤點數量,期初數量,期末數量)"
            Sql &= " select a.A02 as store,"
            Sql &= "b.C01 as Item,c.C01 as ItemName,"
            ' SaleQty is later subtracted in the 期末數量 formula.
            Sql &= " " & MLogin.Ft_IIF_ISnull_Sum("b.C02") & " as SaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as RSaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as InvtryC,"
            Sql &= MLogin.Ft_Cdbl("0") & " as InvtryS,"
            Sql &= MLogin.Ft_Cdbl("0") & " as EmpInvtry,"
            Sql &= MLogin.Ft_Cdbl("0") & " as UnInvtryC,"
            Sql &= MLogin.Ft_Cdbl("0") & " as UnInvtryS,"
            Sql &= MLogin.Ft_Cdbl("0") & " as UnEmpInvtry,"
            Sql &= MLogin.Ft_Cdbl("0") & " as CsaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as FsaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調出數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調入數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 進貨數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 盤點數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期初數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期末數量"
            Sql &= " from ((TBB009 a "
            Sql &= " inner join TBB011 b on a.a01=b.a01 and a.a02=b.a02)"
            Sql &= " left join TBA011 c on b.c01=c.a01)"
            Sql &= " where  a.C01 between " & Fun_Days.SqlInsert(TxtDay1.Text.Trim, False)
            Sql &= " and " & Fun_Days.SqlInsert(TxtDay2.Text.Trim, False) & ""
            If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then
                ' For TBB009, the warehouse filter uses header column C43.
                Sql &= " and a.C43=" & Fun_Days.SqlInsert(ComboWarehouse.SelectedValue, False)
            End If
            ' Lines whose b.C02 is zero are excluded. An item whose lines are all zero therefore
            ' produces no row for this source at all, rather than a row of zeros.
            Sql &= " and b.C02<>0 "
            If Fun_App10.Trim(ComboStore.SelectedValue) <> "" Then
                Sql &= " and a.A02=" & Fun_Days.SqlInsert(ComboStore.SelectedValue, False)
            End If
            If Fun_App10.Trim(strItemType) <> "" Then
                Sql &= String.Format(" and c.C04 in ({0})", strItemType)
            End If
            If txtKW.Text.Trim <> "" Then
                Sql &= MLogin.Ft_Like("and(", "c.C01", txtKW.Text)
                Sql &= MLogin.Ft_Like("or", "c.A01", txtKW.Text) & ")"
            End If
            Sql &= " Group by a.a02,b.C01,c.C01"
            DB.objCmd.CommandText = Sql
            DB.objCmd.ExecuteNonQuery()
            '銷售退貨資料
            Sql = " insert into " + MLogin.Ft_TableTemp("prnItemSaleMoth") + " (store,Item,ItemName,SaleQty,RSaleQty,"
            Sql &= " InvtryC,InvtryS, EmpInvtry,"
            Sql &= " UnInvtryC,UnInvtryS,UnEmpInvtry,"
            Sql &= " CsaleQty, FsaleQty,調出數量,調入數量,進貨數量,盤點數量,期初數量,期末數量)"
            Sql &= " select a.a02 as store,b.C01 as Item,c.C01 as ItemName,"
            ' Plain 0 literals are used here instead of Ft_Cdbl("0"). The values still go into the
            ' columns whose types were fixed when the table was created.
            Sql &= " 0 as SaleQty,"
            ' RSaleQty is stored as a positive total, and the 期末數量 formula adds it back. For
            ' example, 30 sold and 5 returned give -30+5 = -25 for the item.
            Sql &= " " & MLogin.Ft_IIF_ISnull_Sum("b.C02") & " as RSaleQty,"
            Sql &= " 0 as InvtryC,"
            Sql &= " 0 as InvtryS,"
            Sql &= " 0 as EmpInvtry,"
            Sql &= " 0 as UnInvtryC,"
            Sql &= " 0 as UnInvtryS,"
            Sql &= " 0 as UnEmpInvtry,"
            Sql &= " 0 as CsaleQty,"
            Sql &= " 0 as FsaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調出數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調入數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 進貨數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 盤點數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期初數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期末數量"
            ' The R tables are joined exactly like TBB009 and TBB011, and use the same C43
            ' warehouse column and non-zero filter.
            Sql &= " from ((TBB009R a "
            Sql &= " inner join TBB011R b on a.a01=b.a01 and a.a02=b.a02)"
            Sql &= " left join TBA011 c on b.c01=c.a01)"
            Sql &= " where  a.C01 between " & Fun_Days.SqlInsert(TxtDay1.Text.Trim, False)
            Sql &= " and " & Fun_Days.SqlInsert(TxtDay2.Text.Trim, False) & ""
            If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then
                Sql &= " and a.C43=" & Fun_Days.SqlInsert(ComboWarehouse.SelectedValue, False)
            End If
            Sql &= " and b.C02<>0 "
            If Fun_App10.Trim(ComboStore.SelectedValue) <> "" Then
                Sql &= " and a.A02=" & Fun_Days.SqlInsert(ComboStore.SelectedValue, False)
            End If
            If Fun_App10.Trim(strItemType) <> "" Then
                Sql &= String.Format(" and c.C04 in ({0})", strItemType)
            End If
            If txtKW.Text.Trim <> "" Then
                Sql &= MLogin.Ft_Like("and(", "c.C01", txtKW.Text)
                Sql &= MLogin.Ft_Like("or", "c.A01", txtKW.Text) & ")"
            End If
            Sql &= " Group by a.a02,b.C01,c.C01"
            DB.objCmd.CommandText = Sql
            DB.objCmd.ExecuteNonQuery()
        End If
        '期初數量
        If CheckBox1.Checked = True Then '實體-期初
            ' From here to CheckBox6, the SELECT lists are matched to the insert columns by
            ' position only. Each value's place in the list decides which column it fills.
            Sql = " insert into " + MLogin.Ft_TableTemp("prnItemSaleMoth") + " (store,Item,ItemName,SaleQty,RSaleQty,"
            Sql &= " InvtryC,InvtryS, EmpInvtry,"
            Sql &= " UnInvtryC,UnInvtryS,UnEmpInvtry,"
            Sql &= " CsaleQty, FsaleQty,調出數量,調入數量,進貨數量,盤點數量,期初數量,期末數量)"
            ' Unlike the sections above, the item code comes from b.C02, and that is also the
            ' column joined to TBA011.A01.
            Sql &= " select a.a02,b.C02,c.C01,"
            Sql &= MLogin.Ft_Cdbl("0") & " as SaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as RSaleQty,"
            ' The 6th position is InvtryC, so this statement fills InvtryC with the sum of b.C04.
            ' The two zeros after it are InvtryS and EmpInvtry, and the next line's three zeros
            ' are the Un* columns.
            Sql &= "" & MLogin.Ft_IIF_ISnull_Sum("b.C04") & ",0,0,"
            Sql &= "0,0,0,"
            Sql &= " 0 as CsaleQty,"
            Sql &= " 0 as FsaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調出數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調入數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 進貨數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 盤點數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期初數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期末數量"
            Sql &= " from ((TBB018 a inner join TBB019 b on a.a01=b.a01 and a.a02=b.a02)"
            Sql &= " left join TBA011 c on b.c02=c.a01)"
            ' Only TBB018 headers with C08 = '1' are counted here. CheckBox2 reads the same tables
            ' with C08 = '2', and CheckBox3 reads them with C08 in ('3','A','B','C'). Each header
            ' therefore lands in at most one of these three columns.
            Sql &= " where a.C08='1' and a.C01 between " & Fun_Days.SqlInsert(TxtDay1.Text.Trim, False)
            Sql &= " and " & Fun_Days.SqlInsert(TxtDay2.Text.Trim, False) & ""
            If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then
                Sql &= " and a.C11=" & Fun_Days.SqlInsert(ComboWarehouse.SelectedValue, False)
            End If
            If Fun_App10.Trim(ComboStore.SelectedValue) <> "" Then
                Sql &= " and a.A02=" & Fun_Days.SqlInsert(ComboStore.SelectedValue, False)
            End If
            If Fun_App10.Trim(strItemType) <> "" Then
                Sql &= String.Format(" and c.C04 in ({0})", strItemType)
            End If
            If txtKW.Text.Trim <> "" Then
                Sql &= MLogin.Ft_Like("and(", "c.C01", txtKW.Text)
                Sql &= MLogin.Ft_Like("or", "c.A01", txtKW.Text) & ")"
            End If
            Sql &= " Group by a.a02,b.C02,c.C01"
            DB.objCmd.CommandText = Sql
            DB.objCmd.ExecuteNonQuery()
        End If
        ' When CheckBox4 is ticked, rows are read from TBB020/TBB021 with C08 = '1'.
        If CheckBox4.Checked = True Then '實體-盤點
            Sql = " insert into " + MLogin.Ft_TableTemp("prnItemSaleMoth") + " (store,Item,ItemName,SaleQty,RSaleQty,"
            Sql &= " InvtryC,InvtryS, EmpInvtry,"
            Sql &= " UnInvtryC,UnInvtryS,UnEmpInvtry,"
            Sql &= " CsaleQty, FsaleQty,調出數量,調入數量,進貨數量,盤點數量,期初數量,期末數量)"
            Sql &= " select a.a02,b.C02,c.C01,0,0,"
            ' Counting from store, the sum sits in the 9th position, UnInvtryC. The Un* columns
            ' are added in the 期末數量 formula, while the Invtry* columns are subtracted.
            Sql &= "0,0,0," & MLogin.Ft_IIF_ISnull_Sum("b.C04") & ",0,0,"
            Sql &= " 0,0,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調出數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調入數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 進貨數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 盤點數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期初數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期末數量"
            ' TBB020 keeps its warehouse in header column C10, as the filter below shows.
            Sql &= " from ((TBB020 a inner join TBB021 b on a.a01=b.a01 and a.a02=b.a02)"
            Sql &= " left join TBA011 c on b.c02=c.a01)"
            Sql &= " where a.C08='1' and a.C01 between " & Fun_Days.SqlInsert(TxtDay1.Text.Trim, False)
            Sql &= " and " & Fun_Days.SqlInsert(TxtDay2.Text.Trim, False) & ""
            If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then
                Sql &= " and a.C10=" & Fun_Days.SqlInsert(ComboWarehouse.SelectedValue, False)
            End If
            If Fun_App10.Trim(ComboStore.SelectedValue) <> "" Then
                Sql &= " and a.A02=" & Fun_Days.SqlInsert(ComboStore.SelectedValue, False)
            End If
            If Fun_App10.Trim(strItemType) <> "" Then
                Sql &= String.Format(" and c.C04 in ({0})", strItemType)
            End If
            If txtKW.Text.Trim <> "" Then
                Sql &= MLogin.Ft_Like("and(", "c.C01", txtKW.Text)
                Sql &= MLogin.Ft_Like("or", "c.A01", txtKW.Text) & ")"
            End If
            Sql &= " Group by a.a02,b.C02,c.C01"
            DB.objCmd.CommandText = Sql
            DB.objCmd.ExecuteNonQuery()
        End If
        ' When CheckBox2 is ticked, rows come from TBB018 with C08 = '2'.
        If CheckBox2.Checked = True Then '實體-期末
            Sql = " insert into " + MLogin.Ft_TableTemp("prnItemSaleMoth") + " (store,Item,ItemName,SaleQty,RSaleQty,"
            Sql &= " InvtryC,InvtryS, EmpInvtry,"
            Sql &= " UnInvtryC,UnInvtryS,UnEmpInvtry,"
            Sql &= " CsaleQty, FsaleQty,調出數量,調入數量,進貨數量,盤點數量,期初數量,期末數量)"
            Sql &= " select a.a02,b.C02,c.C01,0,0,"
            ' The sum is the 7th value, which is InvtryS. The four zeros after it are EmpInvtry,
            ' UnInvtryC, UnInvtryS and UnEmpInvtry.
            Sql &= " 0," & MLogin.Ft_IIF_ISnull_Sum("b.C04") & ",0,0,0,0,"
            Sql &= " 0,0,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調出數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調入數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 進貨數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 盤點數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期初數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期末數量"
            Sql &= " from ((TBB018 a inner join TBB019 b on a.a01=b.a01 and a.a02=b.a02) "
            Sql &= " left join TBA011 c on b.c02=c.a01)"
            ' Same header table and warehouse column (C11) as CheckBox1, but a different C08 code.
            Sql &= " where a.C08='2' and a.C01 between " & Fun_Days.SqlInsert(TxtDay1.Text.Trim, False)
            Sql &= " and " & Fun_Days.SqlInsert(TxtDay2.Text.Trim, False) & ""
            If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then
                Sql &= " and a.C11=" & Fun_Days.SqlInsert(ComboWarehouse.SelectedValue, False)
            End If
            If Fun_App10.Trim(ComboStore.SelectedValue) <> "" Then
                Sql &= " and a.A02=" & Fun_Days.SqlInsert(ComboStore.SelectedValue, False)
            End If
            If Fun_App10.Trim(strItemType) <> "" Then
                Sql &= String.Format(" and c.C04 in ({0})", strItemType)
            End If
            If txtKW.Text.Trim <> "" Then
                Sql &= MLogin.Ft_Like("and(", "c.C01", txtKW.Text)
                Sql &= MLogin.Ft_Like("or", "c.A01", txtKW.Text) & ")"
            End If
            Sql &= " Group by a.a02,b.C02,c.C01"
            DB.objCmd.CommandText = Sql
            DB.objCmd.ExecuteNonQuery()
        End If
        ' When CheckBox5 is ticked, rows come from TBB020 with C08 = '2'.
        If CheckBox5.Checked = True Then '實體-經銷
            Sql = " insert into " + MLogin.Ft_TableTemp("prnItemSaleMoth") + " (store,Item,ItemName,SaleQty,RSaleQty,"
            Sql &= " InvtryC,InvtryS, EmpInvtry,"
            Sql &= " UnInvtryC,UnInvtryS,UnEmpInvtry,"
            Sql &= " CsaleQty, FsaleQty,調出數量,調入數量,進貨數量,盤點數量,期初數量,期末數量)"
            Sql &= " select a.a02,b.C02,c.C01,0,0,"
            ' Four zeros come before the sum, so it fills the 10th position, UnInvtryS. The zero
            ' after it is UnEmpInvtry.
            Sql &= " 0,0,0,0," & MLogin.Ft_IIF_ISnull_Sum("b.C04") & ",0,"
            Sql &= " 0,0,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調出數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調入數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 進貨數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 盤點數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期初數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期末數量"
            Sql &= " from ((TBB020 a inner join TBB021 b on a.a01=b.a01 and a.a02=b.a02)"
            Sql &= " left join TBA011 c on b.c02=c.a01)"
            ' This is the same C08 code as CheckBox2 uses, but it reads TBB020 instead of TBB018.
            ' The column it fills is added to 期末數量 rather than subtracted.
            Sql &= " where a.C08='2' and  a.C01 between " & Fun_Days.SqlInsert(TxtDay1.Text.Trim, False)
            Sql &= " and " & Fun_Days.SqlInsert(TxtDay2.Text.Trim, False) & ""
            If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then
                Sql &= " and a.C10=" & Fun_Days.SqlInsert(ComboWarehouse.SelectedValue, False)
            End If
            If Fun_App10.Trim(ComboStore.SelectedValue) <> "" Then
                Sql &= " and a.A02=" & Fun_Days.SqlInsert(ComboStore.SelectedValue, False)
            End If
            If Fun_App10.Trim(strItemType) <> "" Then
                Sql &= String.Format(" and c.C04 in ({0})", strItemType)
            End If
            If txtKW.Text.Trim <> "" Then
                Sql &= MLogin.Ft_Like("and(", "c.C01", txtKW.Text)
                Sql &= MLogin.Ft_Like("or", "c.A01", txtKW.Text) & ")"
            End If
            Sql &= " Group by a.a02,b.C02,c.C01"
            DB.objCmd.CommandText = Sql
            DB.objCmd.ExecuteNonQuery()
        End If
        ' When CheckBox3 is ticked, several header codes are grouped into one column.
        If CheckBox3.Checked = True Then '實體-損耗
            Sql = " insert into " + MLogin.Ft_TableTemp("prnItemSaleMoth") + " (store,Item,ItemName,SaleQty,RSaleQty,"
            Sql &= " InvtryC,InvtryS, EmpInvtry,"
            Sql &= " UnInvtryC,UnInvtryS,UnEmpInvtry,"
            Sql &= " CsaleQty, FsaleQty,調出數量,調入數量,進貨數量,盤點數量,期初數量,期末數量)"
            Sql &= " select a.a02,b.C02,c.C01,"
            Sql &= MLogin.Ft_Cdbl("0") & " as SaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as RSaleQty,"
            ' The sum of b.C04 is the 8th value, which is EmpInvtry. It is later subtracted in
            ' 期末數量.
            Sql &= "0,0,sum(b.C04),"
            Sql &= "0,0,0,"
            Sql &= " 0 as CsaleQty,"
            Sql &= " 0 as FsaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調出數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調入數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 進貨數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 盤點數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期初數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期末數量"
            Sql &= " from ((TBB018 a inner join TBB019 b on a.a01=b.a01 and a.a02=b.a02)"
            Sql &= " left join TBA011 c on b.c02=c.a01)"
            ' All four codes add into the same EmpInvtry total for each store and item.
            Sql &= " where a.C08 in('3','A','B','C')"
            Sql &= " and a.C01 between " & Fun_Days.SqlInsert(TxtDay1.Text.Trim, False)
            Sql &= " and " & Fun_Days.SqlInsert(TxtDay2.Text.Trim, False) & ""
            If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then
                Sql &= " and a.C11=" & Fun_Days.SqlInsert(ComboWarehouse.SelectedValue, False)
            End If
            If Fun_App10.Trim(ComboStore.SelectedValue) <> "" Then
                Sql &= " and a.A02=" & Fun_Days.SqlInsert(ComboStore.SelectedValue, False)
            End If
            If Fun_App10.Trim(strItemType) <> "" Then
                Sql &= String.Format(" and c.C04 in ({0})", strItemType)
            End If
            If txtKW.Text.Trim <> "" Then
                Sql &= MLogin.Ft_Like("and(", "c.C01", txtKW.Text)
                Sql &= MLogin.Ft_Like("or", "c.A01", txtKW.Text) & ")"
            End If
            Sql &= " Group by a.a02,b.C02,c.C01"
            DB.objCmd.CommandText = Sql
            DB.objCmd.ExecuteNonQuery()
        End If
        ' When CheckBox6 is ticked, rows come from TBB020 with C08 in ('3','C').
        If CheckBox6.Checked = True Then '實體-耗材
            Sql = " insert into " + MLogin.Ft_TableTemp("prnItemSaleMoth") + " (store,Item,ItemName,SaleQty,RSaleQty,"
            Sql &= " InvtryC,InvtryS, EmpInvtry,"
            Sql &= " UnInvtryC,UnInvtryS,UnEmpInvtry,"
            Sql &= " CsaleQty, FsaleQty,調出數量,調入數量,進貨數量,盤點數量,期初數量,期末數量)"
            Sql &= " select a.a02,b.C02,c.C01,0,0,"
            ' Five zeros come before the sum, so it fills the 11th position, UnEmpInvtry, which is
            ' added in 期末數量.
            Sql &= " 0,0,0,0,0,sum(b.C04),"
            Sql &= " 0,0,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調出數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調入數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 進貨數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 盤點數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期初數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期末數量"
            Sql &= " from ((TBB020 a inner join TBB021 b on a.a01=b.a01 and a.a02=b.a02)"
            Sql &= " left join TBA011 c on b.c02=c.a01)"
            ' Of CheckBox3's four codes, only '3' and 'C' are used here, and they are read from
            ' TBB020.
            Sql &= " where a.C08 in('3','C') "
            Sql &= " and  a.C01 between " & Fun_Days.SqlInsert(TxtDay1.Text.Trim, False)
            Sql &= " and " & Fun_Days.SqlInsert(TxtDay2.Text.Trim, False) & ""
            If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then
                Sql &= " and a.C10=" & Fun_Days.SqlInsert(ComboWarehouse.SelectedValue, False)
            End If
            If Fun_App10.Trim(ComboStore.SelectedValue) <> "" Then
                Sql &= " and a.A02=" & Fun_Days.SqlInsert(ComboStore.SelectedValue, False)
            End If
            If Fun_App10.Trim(strItemType) <> "" Then
                Sql &= String.Format(" and c.C04 in ({0})", strItemType)
            End If
            If txtKW.Text.Trim <> "" Then
                Sql &= MLogin.Ft_Like("and(", "c.C01", txtKW.Text)
                Sql &= MLogin.Ft_Like("or", "c.A01", txtKW.Text) & ")"
            End If
            Sql &= " Group by a.a02,b.C02,c.C01"
            DB.objCmd.CommandText = Sql
            DB.objCmd.ExecuteNonQuery()
        End If
        '期初數量End
        If CheckBox8.Checked = True Then '實體-調出
            ' When CheckBox8 is ticked, two inserts read the same TBB107/TBB108 rows. One puts the
            ' line totals into 調出數量 and the other into 調入數量.
            Sql = " insert into " + MLogin.Ft_TableTemp("prnItemSaleMoth") + " (store,Item,ItemName,SaleQty,RSaleQty,"
            Sql &= " InvtryC,InvtryS, EmpInvtry,"
            Sql &= " UnInvtryC,UnInvtryS,UnEmpInvtry,"
            Sql &= " CsaleQty, FsaleQty,調出數量,調入數量,進貨數量,盤點數量,期初數量,期末數量)"
            ' store is the literal 'A', and the store combo is never applied to these two inserts.
            ' All transfers for an item are collected under store 'A', separate from rows that
            ' carry a real A02 store code.
            Sql &= " select 'A' as store,"
            Sql &= "b.C01 as Item,c.C01 as ItemName,"
            Sql &= MLogin.Ft_Cdbl("0") & " as SaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as RSaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as InvtryC,"
            Sql &= MLogin.Ft_Cdbl("0") & " as InvtryS,"
            Sql &= MLogin.Ft_Cdbl("0") & " as EmpInvtry,"
            Sql &= MLogin.Ft_Cdbl("0") & " as UnInvtryC,"
            Sql &= MLogin.Ft_Cdbl("0") & " as UnInvtryS,"
            Sql &= MLogin.Ft_Cdbl("0") & " as UnEmpInvtry,"
            Sql &= MLogin.Ft_Cdbl("0") & " as CsaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as FsaleQty,"
            Sql &= " " & MLogin.Ft_IIF_ISnull_Sum("b.C02") & " as 調出數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調入數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 進貨數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 盤點數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期初數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期末數量"
            Sql &= " from ((TBB107 a "
            ' Header and lines are matched on a01 only, unlike the other sources, which also match
            ' on a02.
            Sql &= " inner join TBB108 b on a.a01=b.a01 )"
            Sql &= " left join TBA011 c on b.c01=c.a01)"
            Sql &= " where  a.C01 between " & Fun_Days.SqlInsert(TxtDay1.Text.Trim, False)
            Sql &= " and " & Fun_Days.SqlInsert(TxtDay2.Text.Trim, False) & ""
            If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then
                ' With a warehouse selected, this query keeps transfers whose header C02 matches
                ' it, and the next query keeps those whose C03 matches it.
                Sql &= " and a.C02=" & Fun_Days.SqlInsert(ComboWarehouse.SelectedValue, False)
            End If
            Sql &= " and b.C02<>0 "
            If Fun_App10.Trim(strItemType) <> "" Then
                Sql &= String.Format(" and c.C04 in ({0})", strItemType)
            End If
            If txtKW.Text.Trim <> "" Then
                Sql &= MLogin.Ft_Like("and(", "c.C01", txtKW.Text)
                Sql &= MLogin.Ft_Like("or", "c.A01", txtKW.Text) & ")"
            End If
            ' The store is a constant, so grouping by item and name alone gives one row per item.
            Sql &= " Group by b.C01,c.C01"
            DB.objCmd.CommandText = Sql
            DB.objCmd.ExecuteNonQuery()
            '調入資料
            Sql = " insert into " + MLogin.Ft_TableTemp("prnItemSaleMoth") + " (store,Item,ItemName,SaleQty,RSaleQty,"
            Sql &= " InvtryC,InvtryS, EmpInvtry,"
            Sql &= " UnInvtryC,UnInvtryS,UnEmpInvtry,"
            Sql &= " CsaleQty, FsaleQty,調出數量,調入數量,進貨數量,盤點數量,期初數量,期末數量)"
            Sql &= " select 'A' as store,"
            Sql &= "b.C01 as Item,c.C01 as ItemName,"
            Sql &= MLogin.Ft_Cdbl("0") & " as SaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as RSaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as InvtryC,"
            Sql &= MLogin.Ft_Cdbl("0") & " as InvtryS,"
            Sql &= MLogin.Ft_Cdbl("0") & " as EmpInvtry,"
            Sql &= MLogin.Ft_Cdbl("0") & " as UnInvtryC,"
            Sql &= MLogin.Ft_Cdbl("0") & " as UnInvtryS,"
            Sql &= MLogin.Ft_Cdbl("0") & " as UnEmpInvtry,"
            Sql &= MLogin.Ft_Cdbl("0") & " as CsaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as FsaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調出數量,"
            ' This is the same sum of b.C02 as above, but stored in 調入數量.
            Sql &= " " & MLogin.Ft_IIF_ISnull_Sum("b.C02") & " as 調入數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 進貨數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 盤點數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期初數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期末數量"
            Sql &= " from ((TBB107 a "
            Sql &= " inner join TBB108 b on a.a01=b.a01 )"
            Sql &= " left join TBA011 c on b.c01=c.a01)"
            Sql &= " where  a.C01 between " & Fun_Days.SqlInsert(TxtDay1.Text.Trim, False)
            Sql &= " and " & Fun_Days.SqlInsert(TxtDay2.Text.Trim, False) & ""
            If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then
                ' With no warehouse selected, neither query filters on C02 or C03, so both read
                ' the same rows. For example, a total of 6 becomes 調出數量 6 and 調入數量 6, which cancel
                ' to 0 in 期末數量.
                Sql &= " and a.C03=" & Fun_Days.SqlInsert(ComboWarehouse.SelectedValue, False)
            End If
            Sql &= " and b.C02<>0 "
            If Fun_App10.Trim(strItemType) <> "" Then
                Sql &= String.Format(" and c.C04 in ({0})", strItemType)
            End If
            If txtKW.Text.Trim <> "" Then
                Sql &= MLogin.Ft_Like("and(", "c.C01", txtKW.Text)
                Sql &= MLogin.Ft_Like("or", "c.A01", txtKW.Text) & ")"
            End If
            Sql &= " Group by b.C01,c.C01"
            DB.objCmd.CommandText = Sql
            DB.objCmd.ExecuteNonQuery()
        End If

        ' ckLR controls the opening-stock insert and the whole consolidation below. If it is not
        ' ticked, the work table keeps one unsummed row per source and group, and 期末數量 stays 0.
        If ckLR.Checked = True Then '手動盤點&活動報表-盤點
            '====================================================================================手動盤點-XP版 -Start
            Call Fun_Days.Exec_Sql(AdoConn1, "Drop table " + MLogin.Ft_Tb("ItemInvTb_200912"), 0, False, "")
            ' Both helper tables are dropped before use so that SELECT INTO and fun_stockDayStop
            ' can create them again. The drops go through AdoConn1, not through DB.objCmd.
            Call Fun_Days.Exec_Sql(AdoConn1, "Drop table " + MLogin.Ft_Tb("prnISM_619002"), 0, False, "")
            Dim CClass As New EZTSlogic.Bislogic
            Dim Table As String = ""
            ' fun_stockDayStop receives DB, the start date TxtDay1 and the trimmed warehouse
            ' value, and uses the name "ItemInvTb_200912" for the table the next insert reads. The
            ' end date and store play no part in this call.
            If CClass.fun_stockDayStop(DB, TxtDay1.Text, Fun_App10.Trim(ComboWarehouse.SelectedValue & ""), "ItemInvTb_200912", Table) = False Then
                ' On failure, Table's content becomes Err.Description before error 1 is raised.
                ' This ends the method before any opening rows are inserted.
                Err.Description = Table
                Err.Raise(1)
            End If
            '手動盤點資料
            Sql = " insert into " + MLogin.Ft_TableTemp("prnItemSaleMoth") + " (store,Item,ItemName,SaleQty,RSaleQty,"
            Sql &= " InvtryC,InvtryS, EmpInvtry,"
            Sql &= " UnInvtryC,UnInvtryS,UnEmpInvtry,"
            Sql &= " CsaleQty, FsaleQty,調出數量,調入數量,進貨數量,盤點數量,期初數量,期末數量)"
            Sql &= " select 'A' as store,"
            ' Opening rows also use the constant store 'A', and a.ItemID becomes the item code.
            Sql &= "a.ItemID as Item,c.C01 as ItemName,"
            Sql &= MLogin.Ft_Cdbl("0") & " as SaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as RSaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as InvtryC,"
            Sql &= MLogin.Ft_Cdbl("0") & " as InvtryS,"
            Sql &= MLogin.Ft_Cdbl("0") & " as EmpInvtry,"
            Sql &= MLogin.Ft_Cdbl("0") & " as UnInvtryC,"
            Sql &= MLogin.Ft_Cdbl("0") & " as UnInvtryS,"
            Sql &= MLogin.Ft_Cdbl("0") & " as UnEmpInvtry,"
            Sql &= MLogin.Ft_Cdbl("0") & " as CsaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as FsaleQty,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調出數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 調入數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 進貨數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 盤點數量,"
            ' This is the only statement in the method that fills 期初數量. It does so with the sum of
            ' a.Qty per item.
            Sql &= " " & MLogin.Ft_IIF_ISnull_Sum("a.Qty") & " as 期初數量,"
            Sql &= MLogin.Ft_Cdbl("0") & " as 期末數量"
            Sql &= String.Format(" from ({0} a ", MLogin.Ft_Tb("ItemInvTb_200912"))
            Sql &= " left join TBA011 c on a.ItemID=c.A01)"
            ' Items whose Qty is zero are skipped. No date, warehouse or store condition is added
            ' here, because the table handed to fun_stockDayStop is already tied to the date and
            ' warehouse.
            Sql &= " where a.Qty<>0 "
            If Fun_App10.Trim(strItemType) <> "" Then
                Sql &= String.Format(" and c.C04 in ({0})", strItemType)
            End If
            If txtKW.Text.Trim <> "" Then
                Sql &= MLogin.Ft_Like("and(", "c.C01", txtKW.Text)
                Sql &= MLogin.Ft_Like("or", "c.A01", txtKW.Text) & ")"
            End If
            ' Grouping by ItemID and name gives one opening row per item.
            Sql &= " Group by a.ItemID,c.C01"
            DB.objCmd.CommandText = Sql
            DB.objCmd.ExecuteNonQuery()
            '====================================================================================手動盤點-XP版 -End

            '====================================================================================移到新表作sum -Start
            Sql = " select a.store"
            ' Each quantity column is summed per store, Item and ItemName. The single-column rows
            ' from all sources then merge into one row per group. For example, separate rows with
            ' 期初數量 100 and SaleQty 30 become one row holding both.
            Sql &= ",a.Item,a.ItemName"
            Sql &= "," & MLogin.Ft_IIF_ISnull_Sum("a.SaleQty") & " as SaleQty"
            Sql &= "," & MLogin.Ft_IIF_ISnull_Sum("a.RSaleQty") & " as RSaleQty"
            Sql &= "," & MLogin.Ft_IIF_ISnull_Sum("a.InvtryC") & " as InvtryC"
            Sql &= "," & MLogin.Ft_IIF_ISnull_Sum("a.InvtryS") & " as InvtryS"
            Sql &= "," & MLogin.Ft_IIF_ISnull_Sum("a.EmpInvtry") & " as EmpInvtry"
            Sql &= "," & MLogin.Ft_IIF_ISnull_Sum("a.UnInvtryC") & " as UnInvtryC"
            Sql &= "," & MLogin.Ft_IIF_ISnull_Sum("a.UnInvtryS") & " as UnInvtryS"
            Sql &= "," & MLogin.Ft_IIF_ISnull_Sum("a.UnEmpInvtry") & " as UnEmpInvtry"
            Sql &= "," & MLogin.Ft_IIF_ISnull_Sum("a.CsaleQty") & " as CsaleQty"
            Sql &= "," & MLogin.Ft_IIF_ISnull_Sum("a.FsaleQty") & " as FsaleQty"
            Sql &= "," & MLogin.Ft_IIF_ISnull_Sum("a.調出數量") & " as 調出數量"
            Sql &= "," & MLogin.Ft_IIF_ISnull_Sum("a.調入數量") & " as 調入數量"
            Sql &= "," & MLogin.Ft_IIF_ISnull_Sum("a.進貨數量") & " as 進貨數量"
            Sql &= "," & MLogin.Ft_IIF_ISnull_Sum("a.盤點數量") & " as 盤點數量"
            Sql &= "," & MLogin.Ft_IIF_ISnull_Sum("a.期初數量") & " as 期初數量"
            ' 期末數量 is set to zero here and only computed by the UPDATE further down.
            Sql &= "," & MLogin.Ft_Cdbl("0") & " as 期末數量"
            ' SELECT INTO creates prnISM_619002, which is why it has to be dropped beforehand at
            ' the start of this block.
            Sql &= " into " & MLogin.Ft_Tb("prnISM_619002")
            Sql &= " from " + MLogin.Ft_Tb("prnItemSaleMoth") + " a"
            Sql &= " group by a.store,a.Item,a.ItemName"
            DB.objCmd.CommandText = Sql
            DB.objCmd.ExecuteNonQuery()
            ' The original work table is dropped and then created again under the same name from
            ' the summed copy. After this, anything reading prnItemSaleMoth sees only the
            ' consolidated rows.
            Sql = "drop table " & MLogin.Ft_Tb("prnItemSaleMoth")
            DB.objCmd.CommandText = Sql
            DB.objCmd.ExecuteNonQuery()
            Sql = "select * into " & MLogin.Ft_Tb("prnItemSaleMoth") & " from " & MLogin.Ft_Tb("prnISM_619002")
            DB.objCmd.CommandText = Sql
            DB.objCmd.ExecuteNonQuery()
            Sql = " Update " & MLogin.Ft_Tb("prnItemSaleMoth")
            ' The formula runs on the summed rows. Example: 期初 100, SaleQty 30, RSaleQty 5,
            ' EmpInvtry 2, UnEmpInvtry 1, 調出數量 10, 調入數量 4, 進貨數量 42, 盤點數量 3 gives
            ' 100-30+5-2+1-10+4+42+3 = 113. CsaleQty and FsaleQty take no part in it.
            Sql &= " set 期末數量=期初數量-SaleQty+RSaleQty"
            Sql &= "-InvtryC-InvtryS-EmpInvtry+UnInvtryC+UnInvtryS+UnEmpInvtry"
            Sql &= "-調出數量+調入數量+進貨數量+盤點數量"
            DB.objCmd.CommandText = Sql
            DB.objCmd.ExecuteNonQuery()
            '====================================================================================移到新表作sum -End
            '刪除暫存資料
            Call Fun_Days.Exec_Sql(AdoConn1, "Drop table " + MLogin.Ft_Tb("ItemInvTb_200912"), 0, False, "")
            ' This drops the two helper tables again through AdoConn1, leaving only the rebuilt
            ' prnItemSaleMoth.
            Call Fun_Days.Exec_Sql(AdoConn1, "Drop table " + MLogin.Ft_Tb("prnISM_619002"), 0, False, "")
        End If
    End Sub

#End Region

End Class
