Partial Module Fun_App
    ''' <summary>Log kind of a goods receipt (funLog).</summary>
    Public pufunLog_進貨單 As String = "1"
    ''' <summary>The item categories (TBA013) as value column colValue and text column colText, matching byWhere, ordered by byOrder (default C02,A01).</summary>
    Public Function get_combo_TBA013_ItemTypeTSQL(ByVal byWhere As String, ByVal colValue As String, ByVal colText As String, ByVal byOrder As String) As String
        Return "select A01 as [" & colValue & "],rtrim(A01)+' '+C01 as [" & colText & "] from TBA013" &
            If(byWhere.Trim = "", "", " where " & byWhere) & " order by " & If(byOrder.Trim = "", "C02,A01", byOrder)
    End Function

    ''' <summary>Sets setting col of this computer's own row of TBA001USER (system key, computer, serial, program; no warehouse), adding the row when missing.</summary>
    Public Function UpTBA001USER_notWH(ByVal col As String, ByVal value As Object, ByVal bolNumeric As Boolean) As Boolean
        Dim k() As Object = {PubMS_SysKEY, My.Computer.Name, PubMS_SerNumber, PubMS_ProId}
        Try
            Dim v As Object = If(bolNumeric, CObj(CDBL_X(value)), CObj(value & ""))
            If SqlExecP(AdoConn1, "update TBA001USER set " & col & "=? where A01=? and A02=? and A03=? and A04=?", v, k(0), k(1), k(2), k(3)) = 0 Then
                SqlExecP(AdoConn1, "insert into TBA001USER(A01,A02,A03,A04," & col & ") values(?,?,?,?,?)", k(0), k(1), k(2), k(3), v)
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>Opens the label printing for the items of dt: code colItem, name colName, count colQty; shelf places from warehouse whid.</summary>
    Public Sub pri_datatable_item_itemname_qty(ByVal dt As DataTable, ByVal colItem As String, ByVal colName As String, ByVal colQty As String, Optional ByVal whid As String = "")
        Dim t As New DataTable
        t.Columns.Add("A01") : t.Columns.Add("C01") : t.Columns.Add("Qty", GetType(Double))
        For Each r As DataRow In dt.Rows
            If r.RowState <> DataRowState.Deleted AndAlso Trim(r(colItem) & "") <> "" Then t.Rows.Add(Trim(r(colItem) & ""), r(colName) & "", CDBL_X(r(colQty)))
        Next
        If t.Rows.Count = 0 Then Exit Sub
        Using f As New frmLabel
            f.gHelp(t, whid)
        End Using
    End Sub
    ''' <summary>Products for the batch screens (frmItemAddBatch, frmItemAddBatch_EZ), in the grid's columns: kw in the code or name,
    ''' category cat, supplier supp (TBA006Item), barcode bc; Qty is the stock of all sites (TBB005).</summary>
    Public Function pri_ItemBatchTable(ByVal kw As String, ByVal cat As String, ByVal supp As String, ByVal bc As String, ByVal bolByName As Boolean) As DataTable
        Dim w As String = "", v As New List(Of Object)
        If kw.Trim <> "" Then w &= " and (a.A01 like ? or a.C01 like ?)" : v.Add("%" & kw.Trim & "%") : v.Add("%" & kw.Trim & "%")
        If cat.Trim <> "" Then w &= " and a.C04=?" : v.Add(cat.Trim)
        If supp.Trim <> "" Then w &= " and a.A01 in (select A02 from TBA006Item where A01=?)" : v.Add(supp.Trim)
        If bc.Trim <> "" Then w &= " and a.C30=?" : v.Add(bc.Trim)
        Dim dt As DataTable = SqlTableP(AdoConn1, "select 0 as CK,a.A01,a.C01,a.C04,a.C07,a.C58,a.C30,a.C09,a.C05,a.C06," &
            Ft_IIF_Isnull("(select sum(x.C01) from TBB005 x where x.A01=a.A01)", "0") & " as Qty,a.C34,a.C48,a.C59,a.C27,0 as num1,'' as s1,'' as s2,'' as o1,'' as o2," &
            "a.C56,a.C37,a.C36,a.C38,a.C31 from TBA011 a where 1=1" & w & " order by " & If(bolByName, "a.C01,a.A01", "a.A01"), v.ToArray)
        For Each c As DataColumn In dt.Columns : c.ReadOnly = False : Next
        Return dt
    End Function
    ''' <summary>As SubGridToExlcel2, with progress on pb: the titles go on sheet row intTitleRow (1 = first), the grid's rows from intRowStart under them.</summary>
    Public Sub SubGridToExlcel3(ByVal strFile As String, ByVal dg As DataGridView, ByVal pb As ProgressBar, ByVal bolAllCols As Boolean, ByVal intTitleRow As Integer, ByVal intRowStart As Integer)
        Try
            Dim wb As New NPOI.XSSF.UserModel.XSSFWorkbook()
            Dim sh As NPOI.SS.UserModel.ISheet = wb.CreateSheet()
            Dim cols = dg.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) bolAllCols OrElse c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
            Dim r As NPOI.SS.UserModel.IRow = sh.CreateRow(Math.Max(intTitleRow - 1, 0))
            For j As Integer = 0 To cols.Count - 1 : r.CreateCell(j).SetCellValue(cols(j).HeaderText) : Next
            pb.Minimum = 0 : pb.Maximum = Math.Max(dg.Rows.Count, 1) : pb.Value = 0
            For i As Integer = Math.Max(intRowStart, 0) To dg.Rows.Count - 1
                pb.Value = i + 1
                If dg.Rows(i).IsNewRow Then Continue For
                r = sh.CreateRow(sh.LastRowNum + 1)
                For j As Integer = 0 To cols.Count - 1
                    Dim v As Object = dg.Rows(i).Cells(cols(j).Index).Value
                    If TypeOf v Is Double OrElse TypeOf v Is Decimal OrElse TypeOf v Is Integer Then r.CreateCell(j).SetCellValue(CDbl(v)) Else r.CreateCell(j).SetCellValue(Convert.ToString(v))
                Next
            Next
            If strFile.Trim = "" OrElse IO.File.Exists(strFile) Then strFile = Apppath & String.Format("\TEMP\{0}.xlsx", Format(Now, "yyyyMMddHHmmssfff"))
            Using fs As New IO.FileStream(strFile, IO.FileMode.Create)
                wb.Write(fs)
            End Using
            Process.Start(strFile)
        Catch ex As Exception
            MsgBox_fw(ex.Message)
        End Try
    End Sub
    ''' <summary>The customer's total spending (TBA037.C35): sales (TBB009) less returns (TBB009R); tb names the document that changed it.</summary>
    Public Sub Pub_CustomerTypeEdit(ByRef DB As EZTSlogic.ClassDB, ByVal cust As String, ByVal tb As String, ByVal x As String)
        If cust.Trim = "" Then Exit Sub
        Dim sale As Double = CDBL_X(SqlValueP(DB, "select sum(C15) from TBB009 where C04=?", cust.Trim))
        SqlExecP(DB, "update TBA037 set C35=? where A01=?", sale - CDBL_X(SqlValueP(DB, "select sum(C15) from TBB009R where C04=?", cust.Trim)), cust.Trim)
    End Sub
    ''' <summary>The stored value sale no pays with (TBB151: A01 sale, C01 day, C03 customer, C04 amount), taken off the customer's
    ''' balance (TBB144.C02); an earlier record of the sale is given back first, and leDelete only gives it back.</summary>
    Public Sub fun_ADEDDD_TBB151(ByRef DB As EZTSlogic.ClassDB, ByVal no As String, ByVal day As String, ByVal cust As String, ByVal amt As String, ByVal leDelete As Boolean)
        For Each r As DataRow In SqlTableP(DB, "select C03,C04 from TBB151 where A01=?", no.Trim).Rows
            SqlExecP(DB, "update TBB144 set C02=C02+? where A01=? and A02='A'", CDBL_X(r("C04")), Trim(r("C03") & ""))
        Next
        SqlExecP(DB, "delete from TBB151 where A01=?", no.Trim)
        If leDelete OrElse cust.Trim = "" OrElse CDBL_X(amt) = 0 Then Exit Sub
        SqlExecP(DB, "insert into TBB151 (A01,C01,C03,C04) values (?,?,?,?)", no.Trim, day.Trim, cust.Trim, CDBL_X(amt))
        SqlExecP(DB, "update TBB144 set C02=C02-? where A01=? and A02='A'", CDBL_X(amt), cust.Trim)
    End Sub
End Module
