Partial Public Class frmDailySaleInput

    ' The sale import, written as the order import (frmCustOrderInput) and the quotation import (frmQuotationInput) have it:
    ' 開啟 picks the sheet, 匯入 checks it into the preview (checkExl), 匯入銷單 saves each previewed sale through the sale
    ' screen that opened this one (frmDailySale.pub_ExcelSaleSave).

    ''' <summary>The preview tables with the columns checkExl fills, the ways of merging rows into one sale, and the import store.</summary>
    Private Sub frmDailySaleInput_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = IIf(Fun_Days.titletype, "[" & Name & "]", "") & Text
        Icon = MBastIn.AppFromIcon()
        Fun_frmAuto.SetFontSize(Me)
        For Each c As String In {"DL", "編號", "銷售日期", "顧客代號", "顧客", "行動電話", "郵遞區號", "收件地址", "服務員"}
            dtO.Columns.Add(c, GetType(String))
        Next
        dtO.Columns.Add("運費", GetType(Double))
        dtO.Columns.Add("折扣", GetType(Double))
        dtO.Columns.Add("交易備註", GetType(String))
        dtO.Columns.Add("顧客付款方式", GetType(String))
        ' checkExl finds a sale again by 編號 (Rows.Find).
        dtO.PrimaryKey = {dtO.Columns("編號")}
        For Each c As String In {"DLp", "編號", "序號", "商品代碼", "商品名稱"}
            dtP.Columns.Add(c, GetType(String))
        Next
        dtP.Columns.Add("商品數量", GetType(Double))
        dtP.Columns.Add("商品單價", GetType(Double))
        For Each c As String In {"DLs", "編號", "序號", "服務代碼", "服務名稱"}
            dtS.Columns.Add(c, GetType(String))
        Next
        dtS.Columns.Add("服務單價", GetType(Double))
        dtS.Columns.Add("服務數量", GetType(Double))
        ' checkExl: "B" merges the rows of one customer, phone and day; the other way also needs the same remark.
        ComboListsNotDB(ComboCImport, {"B", "A"}, {fw("合併成一銷單"), fw("視為不同銷單")})
        ComboCImport.SelectedValue = "B"
        btnAdd.Visible = False
        Combo_Warehouse(ComboC43, fun_ComboWarehouseTSQL("B"), "", Nothing, Nothing, Nothing, True)
        ComboC43.SelectedValue = PuWarehouse
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    ''' <summary>開啟: the sheet to import, from the folder used last time.</summary>
    Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpen.Click
        Dim mypath As String = ""
        ini_rw("EZTooL_OpenFile", "frmDailySaleInput", mypath, False, True)
        OpenFileDialog1.FileName = "DailySale.xlsx"
        OpenFileDialog1.InitialDirectory = If(mypath.Trim = "", Application.StartupPath & "\Excel\", mypath.Trim & "\")
        OpenFileDialog1.Filter = "Excel Files(*.xls;*.csv;*.xlsx)|*.xls;*.csv;*.xlsx|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            mypath = IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
            ini_rw("EZTooL_OpenFile", "frmDailySaleInput", mypath, True, True)
            lblFile.Text = OpenFileDialog1.FileName
            lblFile.Refresh()
        End If
    End Sub

    ''' <summary>匯入: checks the sheet row by row into the preview; the buttons stay hidden while it runs.</summary>
    Private Sub btnIn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnIn.Click
        If lblFile.Text = "" Then
            MsgBox_fw("請先選檔", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        INTERR = 0 : INTRIGHT = 0
        lblRt.Text = "0" : lblErr.Text = "0"
        dtO.Clear() : dtP.Clear() : dtS.Clear()
        For Each c As Control In {btnOpen, btnIn, btnAgain, btnClose, CheckOPEN}
            c.Visible = False
        Next
        TL2.Visible = True : TL2.Text = fw("檢查EXCEL資料中，請稍後‧‧‧") : TL2.Refresh()
        gvOrder.Visible = False : gvP.Visible = False : gvS.Visible = False
        Try
            checkExl(lblFile.Text)
            endshow1()
        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        Finally
            gvOrder.Visible = True : gvP.Visible = True
            If PuC110 <> "A" Then gvS.Visible = True
        End Try
        CheckOPEN.Visible = True : btnClose.Visible = True
        TL2.Visible = False : TL2.Refresh()
    End Sub

    ''' <summary>After the check: Excel stays open when rows failed or 匯入後開啟 is ticked; a sheet without errors is previewed for 匯入銷單.</summary>
    Private Sub endshow1()
        If INTERR <> 0 OrElse CheckOPEN.Checked Then
            X1.Visible = True
        Else
            Try
                X1.Visible = False : X1.Workbooks.Close() : X1.Quit()
                X1 = Nothing
            Catch ex As Exception
            End Try
        End If
        lblErr.Text = INTERR : lblRt.Text = INTRIGHT
        If END1 Then
            If INTERR = 0 Then
                MsgBox_fw("匯入完畢，預覽如沒問題請接著按【匯入銷單】", MsgBoxStyle.OkOnly, "")
                ShowgvO()
                btnAgain.Visible = True : btnAdd.Visible = True
            Else
                MsgBox_fw("資料來源有誤，請先更正後，再重新匯入!!", MsgBoxStyle.OkOnly, "")
                btnOpen.Visible = False : btnIn.Visible = False : btnAgain.Visible = True : btnAdd.Visible = False
                dtO.Clear() : dtP.Clear() : dtS.Clear()
            End If
        Else
            If Y <> 3 Then
                MsgBox_fw("EXCEL A欄 " & Y.ToString & "行 為空白，匯入檢查中止!!", MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If
            btnOpen.Visible = True : btnIn.Visible = True : btnAgain.Visible = False : btnAdd.Visible = False
            dtO.Clear() : dtP.Clear() : dtS.Clear()
        End If
    End Sub

    ''' <summary>The previewed sales, the lines of the first one, and the totals: sales, items sold, and the amount of items and services.</summary>
    Private Sub ShowgvO()
        dtO.DefaultView.RowFilter = "" : dtP.DefaultView.RowFilter = "" : dtS.DefaultView.RowFilter = ""
        gvOrder.DataSource = dtO
        Labelorder.Text = dtO.Rows.Count.ToString
        Labelpro.Text = dtP.AsEnumerable().Sum(Function(r) CDBL_X(r("商品數量"))).ToString
        Labelmoney.Text = (dtP.AsEnumerable().Sum(Function(r) CDBL_X(r("商品數量")) * CDBL_X(r("商品單價"))) +
                           dtS.AsEnumerable().Sum(Function(r) CDBL_X(r("服務數量")) * CDBL_X(r("服務單價")))).ToString
        ShowLines(If(dtO.Rows.Count > 0, dtO.Rows(0)("編號") & "", ""))
    End Sub

    Private Sub ShowLines(ByVal sNo As String)
        dtP.DefaultView.RowFilter = "編號='" & Replace(sNo, "'", "''") & "'"
        dtS.DefaultView.RowFilter = "編號='" & Replace(sNo, "'", "''") & "'"
        gvP.DataSource = dtP.DefaultView
        gvS.DataSource = dtS.DefaultView
    End Sub

    ''' <summary>A sale clicked shows its item and service lines; its 刪 takes the sale and its lines out of the preview.</summary>
    Private Sub gvOrder_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles gvOrder.CellClick
        If e.RowIndex < 0 Then Exit Sub
        Dim no As String = gvOrder("編號", e.RowIndex).Value & ""
        If gvOrder.Columns(e.ColumnIndex).Name = "DL" Then
            For Each t As DataTable In {dtP, dtS, dtO}
                For Each r As DataRow In t.Select("編號='" & Replace(no, "'", "''") & "'")
                    t.Rows.Remove(r)
                Next
            Next
            ShowgvO()
        Else
            ShowLines(no)
        End If
    End Sub

    ''' <summary>刪 on an item or service line takes the line out of the preview.</summary>
    Private Sub gvP_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles gvP.CellContentClick, gvS.CellContentClick
        Dim gv As DataGridView = CType(sender, DataGridView)
        If e.RowIndex < 0 OrElse Not TypeOf gv.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then Exit Sub
        Dim r As DataRow = CType(gv.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
        r.Table.Rows.Remove(r)
    End Sub

    ''' <summary>重新匯入: back to picking and checking a sheet.</summary>
    Private Sub btnAgain_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgain.Click
        btnOpen.Visible = True : btnIn.Visible = True : btnAgain.Visible = False : btnAdd.Visible = False
        lblErr.Text = "0" : lblRt.Text = "0" : lblCount.Text = "0"
        dtO.Clear() : dtP.Clear() : dtS.Clear()
        btnAdd.Enabled = True
        List2.Items.Clear()
        Labelorder.Text = "0" : Labelpro.Text = "0" : Labelmoney.Text = "0"
    End Sub

    ''' <summary>匯入銷單: each previewed sale saved as a new sale of the import store by the sale screen that opened this one; the sales not
    ''' saved are listed with their reasons.</summary>
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdd.Click
        If dtO.Rows.Count = 0 Then
            MsgBox_fw("預覽區無銷單資料可匯入", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        gvP.EndEdit() : gvS.EndEdit()
        btnAdd.Enabled = False
        TL1.Visible = True : TL1.Text = fw("處理中...") : TL1.Refresh()
        Dim notSaved As String = ""
        Try
            Dim n As Integer = CType(Owner, frmDailySale).pub_ExcelSaleSave(dtO, dtP, dtS, ComboC43.SelectedValue & "", notSaved)
            MsgBox("匯入成功，共產生 " & n & " 張銷單，您可使用【查詢】找到您所匯入的資料。")
            If notSaved <> "" Then fun_sbTxtopen(fw("以下資料 未產生銷單!!"), New System.Text.StringBuilder(notSaved))
            lblFile.Text = ""
            btnAgain_Click(btnAgain, EventArgs.Empty)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            TL1.Visible = False
            btnAdd.Enabled = True
        End Try
    End Sub

    ''' <summary>取得匯入格式: the sample sheet kept in the program's Excel folder.</summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim f As String = Apppath & "\Excel\DailySale.xlsx"
        If IO.File.Exists(f) Then
            Process.Start(f)
        Else
            MsgBox_fw("找不到檔案:" & f, MsgBoxStyle.OkOnly, "")
        End If
    End Sub

    ''' <summary>自訂格式: the column layout that CheckBox4 makes checkExl use (setCol), as the order import sets its own.</summary>
    Private Sub LinkLabOption_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabOption.LinkClicked
        Dim frm = New frmCustOrderSet() With {.Owner = Me}
        frm.gHelp("TBB009", Name, "")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    ''' <summary>? beside 自訂格式: the help of the custom layout, as the order import's ? opens it.</summary>
    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        frmHelp.gHelp("B-09", "4", "")
    End Sub

    ''' <summary>以顧客代碼匯入: what the box beside it (CheckBox1) changes in checkExl, as the order import's 匯入方式 tells of its choices.</summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        MsgBox_fw("【以顧客代碼匯入】勾選時" & strNewLine2 &
                  "B欄為顧客代碼，行動電話、郵遞區號、收件地址取自系統內的顧客資料，C欄~E欄不使用。" & strNewLine2 & strNewLine2 &
                  "未勾選時" & strNewLine2 &
                  "B欄為顧客，依顧客與C欄行動電話找系統內的顧客；C欄~E欄皆空白時，B欄必須為顧客代碼。", MsgBoxStyle.OkOnly, "")
    End Sub

End Class
