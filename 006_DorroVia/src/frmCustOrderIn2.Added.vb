' The order list's loaders, its order prints and the courier waybill call of frmCustOrderIn2.
Partial Public Class frmCustOrderIn2

    ''' <summary>
    ''' The orders (mydt) in the column order of the grid (GCK .. GC_orderItemMode, built in Load as
    ''' sbGrid1Hand), filtered by date, status, site, keyword and mergeable customers, in the allotment
    ''' order that ComboBoxSN and lkSort choose (datatable_sn re-sorts for display only when they differ).
    ''' </summary>
    Private Sub ShowGrid1()
        Dim w As New Text.StringBuilder(" where a.A02='A'")
        Dim p As New List(Of Object)
        If ckDate.Checked Then
            w.Append(" and " & If(ckDateL.Tag = "B", If(CC45X = "1", "a.C70", "a.C68"), "a.C01") & " between ? and ?")
            p.Add(TxtC01L.Text.Trim) : p.Add(TxtC01R.Text.Trim)
        End If
        If CC45X = "1" Then w.Append(" and a.C45<>'3'")
        If CC45X = "3" Then w.Append(" and a.C45='3'")
        If ComboC63.SelectedValue & "" <> "" Then w.Append(" and a.C63=?") : p.Add(ComboC63.SelectedValue & "")
        If txtKW.Text.Trim <> "" Then
            Dim cols() As String = {"a.A01", "a.C49", "a.C37", "a.C40", "a.C50", "a.C41", "a.C60", "a.C03"}
            w.Append(" and (" & String.Join(" or ", cols.Select(Function(c) c & " like ?")) & ")")
            For Each c In cols : p.Add("%" & txtKW.Text.Trim & "%") : Next
        End If
        '可併單: the customer has another order waiting
        If ComboBoxBin.SelectedValue & "" = "1" Then w.Append(" and a.C04 in (select C04 from TBB009L where A02='A' and C45<>'3' group by C04 having count(*)>1)")
        mydt = SqlP_Table(AdoConn1, sbGrid1Hand.ToString & sbGrid1Hand_addCol.ToString & sbGrid1Hand_Table.ToString & w.ToString, p.ToArray)
        Dim key As String
        Select Case SN1 & ""
            Case "1" : key = "C01"
            Case "2" : key = If(CC45X = "", "C01", If(CC45X = "1", "C70", "C68"))
            Case "3" : key = "C02"
            Case "4" : key = "C03"
            Case "5" : key = "C59" & mylkSortTag & ",C62"
            Case Else : key = "C12"
        End Select
        mydt.DefaultView.Sort = key & mylkSortTag & ",A01"
        mydt = mydt.DefaultView.ToTable
    End Sub

    ''' <summary>
    ''' The services (TBB010L) of the listed orders (strOrderA01) with reload_db; the grid shows those of
    ''' byDailySaleNo, in the column order of the ColC constants.
    ''' </summary>
    Private Sub ShowGrid3(ByVal byDailySaleNo As String, ByVal byStore As String, Optional ByVal reload_db As Boolean = True)
        If reload_db Then
            Dim nos() As Object = Split(strOrderA01, "','").Where(Function(s) s <> "").Cast(Of Object).ToArray
            If nos.Length = 0 Then nos = {""}
            mydt3 = New DataTable
            For i As Integer = 0 To nos.Length - 1 Step 500   'in parts, under the servers' parameter limit
                Dim part() As Object = nos.Skip(i).Take(500).ToArray
                mydt3.Merge(SqlP_Table(AdoConn1, "select 'DL' as G3D,rtrim(a.C01) as C01,b.C01 as C01Name,a.C02,a.C03,a.C07,a.C09,a.C10,a.C15," &
                    Ft_IIF_Isnull("c.C01", "''") & " as C15Name,a.C17,a.C04," & Ft_IIF("d.C27=''", "d.C02", "d.C27") & " as C04Name,a.A01,a.C14" &
                    " from (((TBB010L a left join TBA015 b on a.C01=b.A01) left join TBA151 c on a.C15=c.A01) left join TBA007 d on a.C04=d.A01)" &
                    " where a.A01 in (" & String.Join(",", part.Select(Function(s) "?")) & ") and a.A02=? and a.C24='' order by a.A01,a.C20",
                    part.Concat({CObj(If(byStore = "", "A", byStore))}).ToArray))
            Next
        End If
        mydt3.DefaultView.RowFilter = "A01='" & Replace(byDailySaleNo, "'", "''") & "'"
        DataGridView3.DataSource = mydt3.DefaultView
        Dim shown() As Integer = {ColC01, ColC01Name, ColC02, ColC03, ColC07, ColC04Name, ColC14}
        With DataGridView3
            If .Tag = "" Then
                .Tag = "1"
                Dim head() As String = {"服務", "名稱", "單價", "金額", "折%", "服務員", "摘要"}
                For i As Integer = 0 To shown.Length - 1
                    .Columns(shown(i)).HeaderText = fw(head(i))
                Next
            End If
            .RowHeadersWidth = 25
            For i As Integer = 0 To .ColumnCount - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(i).Visible = shown.Contains(i)
                If i = ColC02 OrElse i = ColC03 Then .Columns(i).DefaultCellStyle.Format = PubNumericGrid
            Next
        End With
    End Sub

    ''' <summary>The orders coloured by the state the allotment gave them, as ShowGrid2 colours their lines.</summary>
    Private Sub subItemAllotP3Grid()
        For Each r As DataGridViewRow In DataGridView1.Rows
            Dim c As Color = Color.White
            Select Case r.Cells(GC19).Value & ""
                Case "2" : c = Fun_Days.Alertcolor
                Case "3" : c = Color.Pink
                Case "4" : c = Color.LightCoral
            End Select
            r.DefaultCellStyle.BackColor = c
            r.DefaultCellStyle.SelectionBackColor = c
        Next
        myTime變色 = CInt(Now.Subtract(mytimeBegin).TotalSeconds) - myTime配貨 - myTime排序
    End Sub

#Region "訂單列印"
    ''' <summary>The order on A4 (PuC13 "A"): its text pages through PrintDocument1.</summary>
    Private Sub Sub_PrnA4(ByVal strA01 As String, ByVal strA02 As String)
        Dim str1 As String = ""
        sub_PrnA58_78_SQL(tbx, tby, tbz, strA01, strA02, Me)
        PrnXA431(Me, tbx, tby, tbz, str1, prPrintStr)
        prPrintStr = str1
        PrintDocument_print(PrintDocument1)
        PrnClear()
    End Sub
    ''' <summary>The whole order on A4 (D/E/F), to Excel when PuC13 is "F".</summary>
    Private Sub Sub_PrnA4All(ByVal strA01 As String, ByVal strA02 As String, ByVal bolAll As Boolean)
        Dim str1 As String = ""
        Sub_PrnA4All_SQL(tbx, tby, tbz, strA01, strA02, Me)
        If PuC13 = "F" Then
            PrnExcelA4(tbx, tby, tbz, Me)
        Else
            PrnXA4ALL(bolAll, Me, tbx, tby, tbz, str1, prPrintStr)
            prPrintStr = str1
            PrintDocument_print(PrintDocument1)
        End If
        PrnClear()
    End Sub
    ''' <summary>The 58 mm slip (PuC13 "C") through PrintDocument2.</summary>
    Private Sub Sub_PrnA58(ByVal strA01 As String, ByVal strA02 As String)
        sub_PrnA58_78_SQL(tbx, tby, tbz, strA01, strA02, Me)
        PrintDocument_print(PrintDocument2)
        PrnClear()
    End Sub
    ''' <summary>The 78 mm slip (PuC13 "B") through PrintDocument3.</summary>
    Private Sub Sub_PrnA78(ByVal strA01 As String, ByVal strA02 As String)
        sub_PrnA58_78_SQL(tbx, tby, tbz, strA01, strA02, Me)
        PrintDocument_print(PrintDocument3)
        PrnClear()
    End Sub
    Private Sub PrnClear()
        tbx.Rows.Clear() : tby.Rows.Clear() : tbz.Rows.Clear()
    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Fun_Print.PrintDocument1_Sub(sender, e, prPrintStr, tbx, Me)
    End Sub
    Private Sub PrintDocument2_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
        Fun_Print.PrintDocument2_Sub(sender, e, tbx, tby, tbz, Me)
    End Sub
    Private Sub PrintDocument3_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument3.PrintPage
        Fun_Print.PrintDocument3_Sub(sender, e, tbx, tby, tbz, Me)
    End Sub
#End Region

    ''' <summary>
    ''' Fetches the files named in fileList (a quoted, comma-separated list) from the update store
    ''' (HAIRUpdateDB) when they are missing here or differ in size, as frmMain's file check does.
    ''' </summary>
    Private Sub file_download_One_App(ByVal fileList As String)
        Dim conn As ClassMSDB = Nothing, msg As String = ""
        Try
            If Not OpenDB(conn, msg) Then Exit Sub
            Dim names() As String = fileList.Split(","c).Select(Function(s) s.Trim.Trim("'"c)).ToArray
            conn.objCmd.CommandText = "select A01,DATALENGTH(C01) as size from CHAIR.dbo.HAIRUpdateDB where A01 in (" &
                String.Join(",", names.Select(Function(s, i) "@p" & i)) & ")"
            For i As Integer = 0 To names.Length - 1
                conn.objCmd.Parameters.AddWithValue("@p" & i, names(i))
            Next
            Dim dt As New DataTable
            conn.objAdapt.SelectCommand = conn.objCmd
            conn.objAdapt.Fill(dt)
            For Each r As DataRow In dt.Rows
                Dim name As String = Trim(r("A01") & ""), file As String = Application.StartupPath & "\" & name
                If Not IO.File.Exists(file) OrElse New IO.FileInfo(file).Length <> DEC_X(r("size") & "") Then
                    Fun_App10.file_download(Apppath, name, "下載中... ", msg, False, file, "", file, "", False, DEC_X(r("size") & ""))
                End If
            Next
        Catch ex As Exception
        Finally
            If conn IsNot Nothing Then conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The marketplace keys of the ticked Shopee orders (C86 "(shopee_API)"/"(shopee_)": its order id in
    ''' field 0 and the shop in field 1 of the "€" fields) put in the shopee_ columns the label printing reads.
    ''' </summary>
    Private Sub pri_sppoe_dt同步(ByRef dt As DataTable, ByRef rMsg As String)
        For Each r As DataRow In dt.Rows
            Dim flag As String = Trim(r("C86") & "")
            If CDBL_X(r("CK")) <> 1 OrElse (flag.IndexOf("(shopee_API)") < 0 AndAlso flag.IndexOf("(shopee_)") < 0) Then Continue For
            Dim f() As String = flag.Split("€"c)
            r("shopee_order_id") = Trim(f(0))
            r("shopee_store_id") = If(f.Length > 1, Trim(f(1)), "")
            r("shopee_order_state") = "" : r("shopee_package_number") = ""
        Next
    End Sub

    ''' <summary>
    ''' Kerry (嘉里大榮) waybill of order byA01: the next number of the year's open block (TBA181, C04 the
    ''' last used) of the Kerry set-up (TBA180) that the order's logistics way names, sent with the order
    ''' to the carrier's shipment service (fun_post_嘉里大榮).
    ''' rNo gets the number, rMsgX the service's answer; on failure rMsg says why and the caller rolls back.
    ''' </summary>
    Private Function fun_get_嘉里大榮(ByVal byA01 As String, ByVal byOpt As String, ByRef rNo2 As String, ByRef rNo As String, ByRef rMsgX As String, ByRef rMsg As String) As Boolean
        rNo = "" : rNo2 = "" : rMsgX = "" : rMsg = ""
        Try
            Dim o As DataTable = SqlP_Table(AdoConn1, "select a.C37,a.C49,a.C38,a.C39,a.C40,a.C50,a.C41,a.C03,a.C63,h.A01 as H01,h.C11 as H11," &
                Ft_IIF_Isnull("e.C01", "''") & " as WhName from ((TBB009L a inner join TBA180 h on a.C62=h.C02) left join TBA106 e on a.C63=e.A01)" &
                " where a.A01=? and a.A02='A' and h.C01='KERRY_API'", byA01)
            If o.Rows.Count = 0 Then rMsg = fw("物流方式未設定大榮貨運API") : Return False
            Dim b As DataTable = SqlP_Table(AdoConn1, "select A02,C02,C03,C04,C05,C08 from TBA181 where A01=? and C01=? and C06='' and C07='KERRY_API' and C05>0 order by A02",
                o.Rows(0)("H01") & "", Today.Year.ToString)
            If b.Rows.Count = 0 Then rMsg = fw("大榮貨運託運單號已用完，請至【大榮貨運API設置】新增") : Return False
            Dim k As DataRow = b.Rows(0), r As DataRow = o.Rows(0)
            Dim no As Decimal = If(Trim(k("C04") & "") = "", CDec(CDBL_X(k("C02"))), CDec(CDBL_X(k("C04"))) + 1)
            If no > CDec(CDBL_X(k("C03"))) Then rMsg = fw("大榮貨運託運單號已用完") : Return False
            rNo = no.ToString.PadLeft(Trim(k("C02") & "").Length, "0"c)
            SqlP_Exec(AdoConn1, "update TBA181 set C04=?,C05=C05-1 where A01=? and A02=?", rNo, r("H01") & "", k("A02"))
            rMsgX = fun_post_嘉里大榮(r, k, rNo)
            Return True
        Catch ex As Exception
            rNo = "" : rMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Posts order r (the columns fun_get_嘉里大榮 reads) under waybill rNo of Kerry set-up k (C08 the customer
    ''' number) to the carrier's shipment service, the address in the ini key KERRY_API/Url (this machine unless
    ''' set). The shipper is the order's warehouse at the store's post code, address and phone (PuStoreZip,
    ''' PuStoreAddess, PuStorePhone). Returns the service's answer; a refusal (an HTTP error) throws.
    ''' </summary>
    Private Function fun_post_嘉里大榮(ByVal r As DataRow, ByVal k As DataRow, ByVal rNo As String) As String
        Dim req As New SYRALIA.Request.跨境與平台型客戶出貨(Today, Trim(k("C08") & ""), Trim(If(Trim(r("C37") & "") = "", r("C49"), r("C37")) & ""),
            Trim(r("C38") & ""), Trim(r("C39") & ""), Trim(If(Trim(r("C40") & "") = "", r("C50"), r("C40")) & ""), rNo, Trim(r("WhName") & ""),
            Trim(PuStoreZip), Trim(PuStoreAddess), Trim(PuStorePhone),
            If(Trim(r("H11") & "") = "B", SYRALIA.Request.RequestBase.EnumTemperature.低溫冷藏, SYRALIA.Request.RequestBase.EnumTemperature.常溫), Remark:=Trim(r("C03") & ""))
        Dim url As Object = "http://localhost/KerryApi/Shipment"
        ini_rw("KERRY_API", "Url", url)
        Using wc As New Net.WebClient
            wc.Encoding = System.Text.Encoding.UTF8
            wc.Headers(Net.HttpRequestHeader.ContentType) = "application/json"
            Return wc.UploadString(CStr(url), Newtonsoft.Json.JsonConvert.SerializeObject(req))
        End Using
    End Function
End Class
