' Runs the receivables query form. Load fills the filter combos and builds mydt, the string table
' the grid's columns come from. It then applies gHelp's customer and dates and gHelp_auto's range,
' and can start the query at once. The radio pair switches the filters between customer and
' supplier, and the code boxes open pickers on double-click. cmdExcel copies mydt's non-total rows
' into a typed table for the workbook export.
Partial Public Class prnARListP2

    ''' <summary>
    ''' Sets up the filters and the grid's table (columns in the order of the CoL indexes); a
    ''' caller's customer and dates (gHelp) or the automatic range (gHelp_auto) replace the defaults.
    ''' </summary>
    Private Sub prnARListP2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        SetFontSize(Me)
        ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL("B"), "", {""}, {pub_全據點}, LabWarehouse, Nothing, Nothing, Nothing)
        ComboLists(ComboC05, funEmpSql("A", ComboWarehouse, True, "", 0), "space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ComboLists(ComType, String.Format(" select A01 as cNo,C01 as cText from TBB009AC Where A01 not in ('{0}','{1}') and C03<>'Y' order by A01", "00004", "00000"), "Space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ComType.SelectedValue = ""
        DataGridView1.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False
        ' Every column is typed String and added in a fixed order. cmdExcel reads them by name and
        ' converts the amounts with CDBL_X, so a renamed column must also be renamed there.
        For Each c As String In {"classType", "className", "單號", "日期", "收款期限", "代號", "代號名稱", "收款方式", "應收帳款", "應收已結清", "應收未結清", "應退帳款", "應退己結清", "應退未結清", "聯絡方式", "Color", "代號區分", "交易備註"}
            mydt.Columns.Add(c, GetType(String))
        Next
        ComboListsNotDB(ComTypeIn, {"A", "B", "C", ""}, {"未結清", "應收未結清", "應退未結清", "不區分"})
        ComTypeIn.SelectedValue = "A"
        ' The type values are the my_ constants, the same values get_TSQL writes as classType and
        ' ARType.
        ComboListsNotDB(ComboType, {"", my_銷售, my_銷退, my_訂金, my_其他收入}, {"不區分", "銷售", "銷退", "訂金", "其他收入"})
        ComboType.SelectedValue = ""
        ComboListsNotDB(ComboSort, {"A", "B", "C"}, {"依日期", "依顧客", "依收款方式"})

        TxtDay1.Text = FormatDay(Cdays, "yyyy/MM/01")
        TxtDay2.Text = Cdays
        WindowState = FormWindowState.Maximized
        TxtDay1.BackColor = SelectColor : TxtDay2.BackColor = SelectColor : txtKW.BackColor = UnLockColor
        txtC02.BackColor = SelectColor : txtC04.BackColor = SelectColor
        LabC02.Text = "" : LabC04.Text = ""
        ComType.BackColor = UnLockColor : ComTypeIn.BackColor = UnLockColor
        ms_ttf(Me, "微軟正黑體")
        ' Both dates must be non-blank for a gHelp caller's customer, dates and overdue flag to
        ' replace the defaults.
        If mysDate.Trim <> "" And myeDate.Trim <> "" Then
            If PuWarehouseInLock = False Then ComboWarehouse.SelectedValue = ""
            TxtDay1.Text = mysDate : TxtDay2.Text = myeDate
            txtC04.Text = my顧客ID : LabC04.Text = my顧客名稱
            CheckBox1.Checked = myleOverdue
        End If
        ' gHelp_auto's range is applied after gHelp's, so it wins when both are set; with
        ' myautodata the query runs at once through Button3_Click, with cmdQuest as sender.
        If myautoDate1 <> "" And myautoDate2 <> "" Then
            TxtDay1.Text = myautoDate1 : TxtDay2.Text = myautoDate2
            If myautodata Then Button3_Click(cmdQuest, EventArgs.Empty)
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        frmHelp.gHelp("12-03", "", "")
    End Sub

    Private Sub TxtDay2_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay2.DoubleClick
        TxtDay2.Text = ShowHelp.SelectDate(TxtDay2.Text, "", False, False, False)
    End Sub

    ''' <summary>列印: the rows the grid shows (the totals row left out) go to this form's receivables sheet (open_excel_spr, on the
    ''' Excel\book2.xlsx template), with the amounts the grid shows.</summary>
    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        Dim sdtRS As New DataTable
        Try
            ' The export table holds six text columns followed by three Double amount columns, in
            ' the order Rows.Add fills them.
            For Each c As String In {"A01", "C01", "C04N", "ARType", "cellphone", "Ps"}
                sdtRS.Columns.Add(c, GetType(String))
            Next
            For Each c As String In {"C37", "C38", "Balance"}
                sdtRS.Columns.Add(c, GetType(Double))
            Next
            ' Rows whose Color is "9" are skipped. Only the receivable amounts (應收帳款, 應收已結清,
            ' 應收未結清) are copied, not the refund columns.
            For Each r As DataRow In mydt.Rows
                If r("Color") & "" <> "9" Then sdtRS.Rows.Add(r("單號"), r("日期"), r("代號名稱"), r("收款方式"), r("聯絡方式"), r("交易備註"),
                                                           CDBL_X(r("應收帳款")), CDBL_X(r("應收已結清")), CDBL_X(r("應收未結清")))
            Next
            ' An empty result is reported as 無相關資料 through the Catch before the export begins.
            If sdtRS.Rows.Count = 0 Then
                Err.Description = fw("無相關資料")
                Err.Raise(1)
            End If
            cmdExcel.Visible = False
            ' The bar's Maximum is the number of rows being exported.
            ProgressBar1.Visible = True : ProgressBar1.Maximum = sdtRS.Rows.Count : ProgressBar1.Value = 0
            Dim tt As String = ""
            TIT_AD(ComboWarehouse, tt)
            Dim sCustName As String = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)
            ' The title starts with 顧客 or 廠商 for the chosen side, followed by 《 應收帳款表 》 and the
            ' store text from TIT_AD.
            open_excel_spr(sdtRS, sCustName, IIf(rbC04.Checked, fw("顧客"), fw("廠商")) & fw("《 應收帳款表 》") & tt)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", True)
        Finally
            cmdExcel.Visible = True
            ProgressBar1.Visible = False
        End Try
    End Sub

    ''' <summary>Customer (rbC04) or supplier (rbC02) receivables: shows the filters of the chosen side.</summary>
    Private Sub rbC04_CheckedChanged(sender As Object, e As EventArgs) Handles rbC02.CheckedChanged, rbC04.CheckedChanged
        ' This handler runs for both radios. Each switch clears both codes and names, and the
        ' customer-only filters (type, clerk, record type, sort, memo) show only with rbC04.
        lblC04.Visible = rbC04.Checked : txtC04.Visible = rbC04.Checked : LabC04.Visible = rbC04.Checked
        LinkLabel2.Visible = rbC04.Checked
        txtC04.Text = "" : LabC04.Text = ""
        lblC02.Visible = rbC02.Checked : txtC02.Visible = rbC02.Checked : LabC02.Visible = rbC02.Checked
        txtC02.Text = "" : LabC02.Text = ""
        lblType.Visible = rbC04.Checked : ComType.Visible = rbC04.Checked
        LabelC05.Visible = rbC04.Checked : ComboC05.Visible = rbC04.Checked
        Label5.Visible = rbC04.Checked : ComboType.Visible = rbC04.Checked
        lkSort.Visible = rbC04.Checked : ComboSort.Visible = rbC04.Checked
        ckMemo.Visible = rbC04.Checked
        Label3.Text = IIf(rbC02.Checked, "(廠商名稱、電話、單號、備註)", "(顧客名稱、電話、單號、備註)")
    End Sub

    Private Sub txtC02_DoubleClick(sender As Object, e As EventArgs) Handles txtC02.DoubleClick
        Dim HK() As String = Nothing, HN() As String = Nothing, HF() As String = Nothing
        Dim WH() As Double = Nothing
        ' The arrays are sized 0..3 and only 1–3 are used, for the code, name and short-name
        ' columns, each with width 1.
        ReDim HK(3), WH(3), HN(3), HF(3)
        HK(1) = fw("代碼") : WH(1) = 1
        HK(2) = fw("名稱") : WH(2) = 1
        HK(3) = fw("簡稱") : WH(3) = 1
        ' Only suppliers whose C19 is 'A' are offered, ordered by code.
        Dim SQL As String = " Select  a.A01,a.C01,a.C02 From TBA006 a Where 1=1  and a.C19='A' order by a.A01  "
        If frmSupplierQuest.gHelp(MBastIn.LanguageText("1298", ""), SQL, HK, WH, HN, HF, "A", False) Then
            ' On a pick, HN(1) is the code and HN(3), under the 簡稱 header, is shown beside it; a
            ' cancelled pick clears both boxes.
            txtC02.Text = HN(1) : LabC02.Text = HN(3)
        Else
            txtC02.Text = "" : LabC02.Text = ""
        End If
    End Sub

    ''' <summary>Picks a customer; with the label on 顧客代碼 the typed code starts the search.</summary>
    Private Sub txtC04_DoubleClick(sender As Object, e As EventArgs) Handles txtC04.DoubleClick
        Dim HK() As String = Nothing, HN() As String = Nothing, HF() As String = Nothing
        Dim WH() As Double = Nothing
        Dim CP As Boolean = False
        Dim SG5 As String = "", vstr5 As String = ""
        ' The typed text starts the search only when LinkLabel2 reads 顧客代碼; otherwise an empty
        ' start is passed.
        cusqryhead(HK, WH, HN, HF, CP, SG5, vstr5, Nothing, Nothing, Nothing, "", False, False, IIf(LinkLabel2.Text = "顧客代碼", txtC04.Text, ""))
        If CP Then
            ' CP reports a pick: HN(1) and HN(2) fill the code and name, and otherwise both boxes
            ' are cleared.
            txtC04.Text = HN(1) : LabC04.Text = HN(2)
        Else
            txtC04.Text = "" : LabC04.Text = ""
        End If
    End Sub

End Class
