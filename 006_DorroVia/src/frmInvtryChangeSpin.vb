' Reads live stock for one selected shop through the ShopeeSdkV2 client and passes the matched
' products to frmInvtryChange for stock adjustment. Button1_Click queries the shop's linked
' products from TBA171 joined to TBA011. fun_spinv fetches base info for each distinct item_id,
' plus the model list for items that have models, into a second table. The click handler copies
' stock and status back onto the query rows by item_id and variation_id, then filters them by the
' status chosen in ComboItemType. The kept rows fill my_dt_chang, my_arr_chang and my_whid_chang
' before frmInvtryChange opens as a dialog owned by this form. Form load must run first, because
' it creates my_dt_chang's columns.
Imports System.Management
Imports System.Web.Mail
Imports System.Data.SqlClient
Imports System.Data.DataTable
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data
Imports System.Drawing.Imaging


Public Class frmInvtryChangeSpin

    ''' <summary>
    ''' Column meanings once filled: Y is a running row index, A the EzItemID, B and C blank, D the
    ''' online available stock, and E and F "0". Each Button1 run appends rows to this table.
    ''' </summary>
    Public my_dt_chang As New DataTable
    ''' <summary>
    ''' Holds the EzItemIDs of the rows added in the latest run, in the same order as those rows.
    ''' </summary>
    Public my_arr_chang As String() = Nothing
    ''' <summary>
    ''' Holds TBA142.C01 for the shop selected in the latest run.
    ''' </summary>
    Public my_whid_chang As String = ""

    Private Sub frmInvtryChangeSpin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Me.Icon = AppFromIcon()

            ' When titletype is True, the form name is prefixed in brackets to the caption.
            Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & Me.Text

            SetFontSize(Me)

            ' The shop list comes from TBA142 rows keyed 'shopee_API'. Each value is A02, which
            ' fun_spinv turns into the numeric shop id with CLng, so A02 must hold digits.
            Fun_Days.ComboLists(ComboAPID, ("Select A02 as cNo,rtrim(C02) +' '+rtrim(A02) as cText from TBA142 where A01='shopee_API' order by A02"), "請選擇")
            If ComboAPID.Items.Count >= 1 Then
                ComboAPID.SelectedIndex = 1
            Else
                ComboAPID.SelectedValue = ""
            End If


            Dim arrValue(1) As String
            Dim arrText(1) As String

            arrValue(0) = "A"
            arrText(0) = fw("上架商品")
            arrValue(1) = "D"
            arrText(1) = fw("下架商品")

            ' Only "A" (listed) and "D" (unlisted) are offered here. Each maps to one status
            ' filter in Button1_Click.
            Fun_Days.ComboListsNotDB(ComboItemType, arrValue, arrText)
            ComboItemType.SelectedValue = "A"


            ComboItemType.BackColor = UnLockColor

            ' This schema is built once per form load. Button1_Click fills rows by these exact
            ' column names.
            my_dt_chang.Columns.Add("Y", GetType(String))
            my_dt_chang.Columns.Add("A", GetType(String))
            my_dt_chang.Columns.Add("B", GetType(String))
            my_dt_chang.Columns.Add("C", GetType(String))
            my_dt_chang.Columns.Add("D", GetType(String))
            my_dt_chang.Columns.Add("E", GetType(String))
            my_dt_chang.Columns.Add("F", GetType(String))
            TxtC22L.BackColor = SelectColor
            TxtC22R.BackColor = SelectColor

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim str_fe_syscode As String = ""
        Dim SQL_list As String = ""

        Dim dt_sp_inv, dt_sp_inv_Five, dt_prod_chk As DataTable
        ' Shop choice and both buttons stay disabled while the run lasts. Finally re-enables them
        ' whether the run succeeds or fails.
        ComboAPID.Enabled = False
        Button1.Enabled = False
        Button5.Enabled = False

        Call sub_FormLoadMose(True)

        Try
            TL2.Visible = True
            TL2.Text = fw(String.Format("處理【蝦皮線上庫存】資料中，請稍後...", "蝦皮線上庫存"))
            Application.DoEvents()

            ' Each failure sets Err.Description and then raises, so the Catch below shows that
            ' message.
            If Trim(ComboAPID.SelectedValue) = "" Then
                Err.Description = "請選擇!!蝦皮商店!!"
                Err.Raise(1)
            End If

            ' spdefinv, cky and spState start as 0, a single space and empty. Only rows matched by
            ' online data later get cky 'Y', so unmatched rows fail every status filter.
            SQL_list = "select a.C01 as EzItemID,a.C02 as item_id,a.C03 as variation_id"
            SQL_list &= ",0 as spdefinv"
            SQL_list &= ",' ' as cky"
            SQL_list &= ",'' as spState"

            SQL_list &= " from TBA171 a "
            SQL_list &= " inner join TBA011 b on a.C01=b.A01"
            ' Keeps only rows for the selected shop whose product has blank C27 and C51.
            ' Apostrophes in the shop value are doubled so they stay inside the SQL literal.
            SQL_list &= " where a.C01<>''"
            SQL_list &= " And a.C13 ='shopee'"
            SQL_list &= " and a.C14='" & Replace(CStr(ComboAPID.SelectedValue), "'", "''") & "'"
            SQL_list &= " and b.C27=''"     ''料號
            SQL_list &= " and b.C51=''"     ''品號
            ' The C22 date range applies only when both boxes are filled; with one box empty,
            ' every product qualifies.
            If TxtC22L.Text.Trim <> "" And TxtC22R.Text.Trim <> "" Then
                SQL_list &= String.Format(" and b.C22 between {0} and {1}", SqlInsert(TxtC22L.Text, False), SqlInsert(TxtC22R.Text, False))
            End If

            ' Grouping collapses duplicate link rows to one row per EzItemID, item_id and
            ' variation_id.
            SQL_list &= " group by a.C01,a.C02,a.C03"
            dt_prod_chk = New DataTable
            ' GetDataTable reports failure through str_fe_syscode rather than by throwing, so the
            ' text is checked right after.
            dt_sp_inv = AdoConn1.GetDataTable(Fun_Days.AdoConn1, SQL_list, str_fe_syscode)
            If Trim(str_fe_syscode) <> "" Then
                Err.Description = str_fe_syscode
                Err.Raise(1)
            End If

            ' dt_sp_inv is only read by fun_spinv. dt_prod_chk comes back holding one row per
            ' online item or model.
            If Not fun_spinv(ComboAPID.SelectedValue, dt_sp_inv, dt_prod_chk, str_fe_syscode) Then
                Err.Description = str_fe_syscode
                Err.Raise(1)
            End If

            TL2.Visible = True
            TL2.Text = fw(String.Format("整理【蝦皮線上庫存】資料中，請稍後...", "蝦皮線上庫存"))
            Application.DoEvents()

            ' For example, a row with item_id 123 and variation_id 0 matches an online item
            ' without models that returned stock 5 and status NORMAL. It becomes spdefinv 5, cky
            ' Y, spState NORMAL, and is kept when "A" is selected.
            For Each r As DataRow In dt_sp_inv.Rows
                dt_prod_chk.DefaultView.RowFilter = " item_id='" & Trim(r("item_id")) & "' AND variation_id='" & Trim(r("variation_id")) & "'"
                If dt_prod_chk.DefaultView.Count > 0 Then
                    r("spdefinv") = Trim(dt_prod_chk.DefaultView.ToTable.Rows(0)("total_available_stock"))
                    r("cky") = "Y"
                    r("spState") = Trim(dt_prod_chk.DefaultView.ToTable.Rows(0)("item_status"))
                End If
            Next

            dt_sp_inv_Five = New DataTable
            ' A maps to NORMAL, B to BANNED, C to DELETED and D to UNLIST. Any other value leaves
            ' the view unfiltered.
            Select Case ComboItemType.SelectedValue
                Case "A"
                    dt_sp_inv.DefaultView.RowFilter = " cky='Y' AND spState='NORMAL'"
                Case "B"
                    dt_sp_inv.DefaultView.RowFilter = " cky='Y' AND spState='BANNED'"
                Case "C"
                    dt_sp_inv.DefaultView.RowFilter = " cky='Y' AND spState='DELETED'"
                Case "D"
                    dt_sp_inv.DefaultView.RowFilter = " cky='Y' AND spState='UNLIST'"
            End Select

            ' ToTable copies only the filtered rows. The filter is then cleared so dt_sp_inv's
            ' default view shows all rows again.
            dt_sp_inv_Five = dt_sp_inv.DefaultView.ToTable
            dt_sp_inv.DefaultView.RowFilter = ""

            ' No kept rows stops the run here. The message points to missing shop products,
            ' products not yet created, or a date range that is too narrow.
            If dt_sp_inv_Five.Rows.Count <= 0 Then
                Err.Description = "無資料可供!!調整庫存數量" & vbCrLf2 & "請確認該蝦皮商店是否有商品" & vbCrLf2 & "或者是否執行過 1.蝦皮商品建立至EzTooL" & vbCrLf2 & "或者是EZ商品建檔日期,加大日期區間。"
                Err.Raise(1)
            End If

            Dim item_str_espcode_new As String = ""
            Dim dr_new As DataRow
            For xRow As Integer = 0 To dt_sp_inv_Five.Rows.Count - 1
                dr_new = my_dt_chang.NewRow
                dr_new.Item("Y") = xRow.ToString
                dr_new.Item("A") = dt_sp_inv_Five.Rows(xRow).Item("EzItemID")
                dr_new.Item("B") = ""
                dr_new.Item("C") = ""
                dr_new.Item("D") = dt_sp_inv_Five.Rows(xRow).Item("spdefinv")
                dr_new.Item("E") = "0"
                dr_new.Item("F") = "0"
                my_dt_chang.Rows.Add(dr_new)

                ' Builds a pipe-separated list of EzItemIDs, one per added row, which is split
                ' back into my_arr_chang below.
                If Trim(item_str_espcode_new) = "" Then
                    item_str_espcode_new = Trim(dt_sp_inv_Five.Rows(xRow).Item("EzItemID"))
                Else
                    item_str_espcode_new &= "|" & Trim(dt_sp_inv_Five.Rows(xRow).Item("EzItemID"))
                End If
            Next
            ' At least one row passed the check above, so the array has at least one element.
            my_arr_chang = Split(item_str_espcode_new, "|")
            my_whid_chang = AdoConn1.GetData(Fun_Days.AdoConn1, "select C01 from TBA142 where A01='shopee_API' AND A02='" & Replace(CStr(ComboAPID.SelectedValue), "'", "''") & "'", False)

            ' Restores the state set at the start before the modal dialog opens. Finally calls it
            ' again.
            Call sub_FormLoadMose(False)

            Dim formShow As New frmInvtryChange

            formShow.Owner = Me

            ' ShowDialog blocks until frmInvtryChange closes. The three public fields are already
            ' filled, and the dialog can reach them through Owner.
            formShow.ShowDialog()

        Catch ex As Exception
            TL2.Visible = False
            Application.DoEvents()
            MsgBox(Err.Description)
        Finally
            Call sub_FormLoadMose(False)
            ComboAPID.Enabled = True
            Button1.Enabled = True
            Button5.Enabled = True
            TL2.Visible = False
            Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' Fills refdt_sp_inv with one row per online item or model for the item_ids in refdt. It
    ''' returns True on success. On any failure it returns False and puts the Err message in
    ''' referrmsg, leaving the caller to raise it.
    ''' </summary>
    Private Function fun_spinv(ByVal by_sp_store_ID As String, _
                               ByRef refdt As DataTable, _
                               ByRef refdt_sp_inv As DataTable, _
                                ByRef referrmsg As String) As Boolean
        Dim errmsg As String = ""

        TL2.Visible = True
        TL2.Text = fw(String.Format("讀取【蝦皮線上庫存】資料中，請稍後...", "蝦皮線上庫存"))
        Application.DoEvents()

        Try

            ' Column names here are the ones Button1_Click filters on (item_id, variation_id) and
            ' reads (total_available_stock, item_status).
            refdt_sp_inv.Columns.Add("item_id", GetType(String))
            refdt_sp_inv.Columns.Add("variation_id", GetType(String))
            refdt_sp_inv.Columns.Add("item_sku", GetType(String))
            refdt_sp_inv.Columns.Add("variation_sku", GetType(String))
            refdt_sp_inv.Columns.Add("total_available_stock", GetType(String))
            refdt_sp_inv.Columns.Add("total_reserved_stock", GetType(String))
            refdt_sp_inv.Columns.Add("item_status", GetType(String))

            If Trim(by_sp_store_ID) = "" Then
                Err.Description = "請選擇!!蝦皮商店!!"
                Err.Raise(1)
            End If
            ' CLng throws on a non-numeric shop value, which lands in the Catch and returns False.
            Dim pub_shop_id As Int64 = CLng(by_sp_store_ID)


            Dim client As ShopeeSdkV2.Client = Nothing
            ' fun_蝦皮AsscessToken must succeed before client is used. Its errmsg becomes the
            ' reported failure.
            If Not fun_蝦皮AsscessToken(client, pub_E蝦皮_EZID_V2, pub_shop_id, pub_E蝦皮_EZkey_V2, errmsg) Then
                Err.Description = errmsg
                Err.Raise(1)
            End If

            Dim result_list As IEnumerable(Of IGrouping(Of Object, DataRow))

            ' Grouping by item_id means each product id is requested once, even when several
            ' variation rows share it. The Count >= 1 condition holds for every group.
            result_list = refdt.AsEnumerable.GroupBy(Function(myRows0_2) myRows0_2("item_id")).Where(Function(grp) grp.Count >= 1)

            If result_list.Count > 0 Then
                Dim progCount As Integer
                progCount = CINT_X(result_list.Count)
                Dim counter As Integer = 1

                TL2.Text = fw(String.Format("讀取【蝦皮線上庫存】資料中 {0} ...", counter.ToString & "/" & progCount.ToString))
                Application.DoEvents()
                For Each row In result_list
                    Dim cItem_id As Int64 = CLng(row.Key.ToString.Trim)
                    Dim itemlist As New List(Of Int64)
                    itemlist.Add(cItem_id)
                    Dim response_info As New ShopeeSdkV2.Models.Product.GetItemBaseInfo.GetItemBaseInfoResponse
                    ' Each request carries a one-element id list, so the loop makes one base-info
                    ' call per distinct item_id.
                    response_info = client.GetItemBaseInfo(itemlist, Nothing, Nothing)
                    If response_info.response.item_list IsNot Nothing Then
                        If response_info.response.item_list.Count > 0 Then
                            For s2 As Integer = 0 To response_info.response.item_list.Count - 1
                                ' An item without models yields one row with variation_id "0",
                                ' matching link rows whose C03 is 0. An item lacking stock_info_v2
                                ' yields no row.
                                If response_info.response.item_list(s2).has_model = False Then
                                    If response_info.response.item_list(s2).stock_info_v2 IsNot Nothing Then
                                        Dim dr As DataRow = refdt_sp_inv.NewRow
                                        dr("item_id") = response_info.response.item_list(s2).item_id
                                        dr("item_sku") = response_info.response.item_list(s2).item_sku
                                        dr("variation_id") = "0"
                                        dr("variation_sku") = ""
                                        dr("total_available_stock") = response_info.response.item_list(s2).stock_info_v2.summary_info.total_available_stock
                                        dr("total_reserved_stock") = response_info.response.item_list(s2).stock_info_v2.summary_info.total_reserved_stock
                                        dr("item_status") = response_info.response.item_list(s2).item_status
                                        refdt_sp_inv.Rows.Add(dr)
                                    End If

                                Else
                                    ' An item with models needs a second call. Each model with
                                    ' stock_info_v2 yields its own row keyed by model_id, carrying
                                    ' the parent's sku and status.
                                    Dim varResponse As New ShopeeSdkV2.Models.Product.GetModelList.GetModelListResponse
                                    varResponse = client.GetModelList(response_info.response.item_list(s2).item_id)
                                    For s3 As Integer = 0 To varResponse.response.model.Count - 1
                                        If varResponse.response.model(s3).stock_info_v2 IsNot Nothing Then
                                            Dim dr As DataRow = refdt_sp_inv.NewRow
                                            dr("item_id") = response_info.response.item_list(s2).item_id
                                            dr("item_sku") = response_info.response.item_list(s2).item_sku
                                            dr("variation_id") = varResponse.response.model(s3).model_id
                                            dr("variation_sku") = varResponse.response.model(s3).model_sku
                                            dr("total_available_stock") = varResponse.response.model(s3).stock_info_v2.summary_info.total_available_stock
                                            dr("total_reserved_stock") = varResponse.response.model(s3).stock_info_v2.summary_info.total_reserved_stock
                                            dr("item_status") = response_info.response.item_list(s2).item_status
                                            refdt_sp_inv.Rows.Add(dr)
                                        End If

                                    Next
                                End If
                            Next
                        End If
                    End If
                    ' The progress label is refreshed after each item, with DoEvents letting the
                    ' form repaint during the blocking calls.
                    counter += 1
                    TL2.Text = fw(String.Format("讀取【蝦皮線上庫存】資料中 {0} ...", counter.ToString & "/" & progCount.ToString))
                    Application.DoEvents()
                Next
            End If

            Return True
        Catch ex As Exception
            referrmsg = Err.Description
            Return False
        Finally
            ' The label is hidden on both success and failure.
            TL2.Visible = False
            Application.DoEvents()
        End Try
    End Function

    Private Sub TxtC22L_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC22L.DoubleClick
        ' Picking the start date also copies it into the end box, so a single pick gives a one-day
        ' range.
        TxtC22L.Text = ShowHelp.SelectDate(TxtC22L.Text, "", False, False, False)
        TxtC22R.Text = TxtC22L.Text
    End Sub

    Private Sub TxtC22R_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC22R.DoubleClick
        TxtC22R.Text = ShowHelp.SelectDate(TxtC22R.Text, "", False, False, False)
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' The help text says shop stock becomes starting stock, that a date range limits this to
        ' products created in that period, and that results are previewed before an update.
        Call MsgBox_fw("本功能會以蝦皮商店的庫存，" & Fun_Days.strNewLine2 & "轉入EzTooL當【起始庫存】。" & Fun_Days.strNewLine2 & "若您有選日期區間，" & Fun_Days.strNewLine2 & "代表【該段時間在EzTooL建立的商品】" & Fun_Days.strNewLine2 & "都會建立起始庫存。" & Fun_Days.strNewLine2 & "若沒有選擇日期區間，" & Fun_Days.strNewLine2 & "代表【全部商品】都建立起始庫存。" & Fun_Days.strNewLine2 & Fun_Days.strNewLine2 & "按下方【確定轉入】後，" & Fun_Days.strNewLine2 & "會讓您預覽即將導入EzTooL的商品庫存，" & Fun_Days.strNewLine2 & "如預覽後沒問題，" & Fun_Days.strNewLine2 & "請在預覽畫面按【更新】", MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim strFild() As String = Nothing
        Dim intFild() As Double = Nothing
        Dim strFildSer() As String = Nothing
        Dim findstr() As String = Nothing
        Dim titstr As String = "新建商品"
        ' strFild and strFildSer hold ten slots and findstr three. Only the first nine captions
        ' are set, and intFild is passed as Nothing.
        ReDim strFild(9)
        ReDim strFildSer(9)
        ReDim findstr(2)

        strFild(0) = "選取"
        strFild(1) = "商品代碼"
        strFild(2) = "商品名稱"
        strFild(3) = "條碼"
        strFild(4) = "售價"
        strFild(5) = "進貨價"
        strFild(6) = "員工價"
        strFild(7) = "庫存"
        strFild(8) = "成本"

        Dim dforOut As New frmItemNewAdd
        dforOut.Owner = Me
        ' gHelp receives the caption arrays for frmItemNewAdd, which is owned by this form.
        dforOut.gHelp(titstr, strFild, intFild, strFildSer, findstr)
    End Sub
End Class
