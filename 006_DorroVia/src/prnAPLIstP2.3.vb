' Prepares a form for listing payable documents and exporting the shown results. Load fills the
' filter combos, defines the string-typed columns of mydt and sets a default date range. It then
' applies presets in order: a frmMain owner first, then passed dates and supplier, then
' auto-update dates, which may also run the query at once. prn_sub1 summarizes the visible filters
' into a text line, records it through ReportSearch and sends DataGridView1 to Excel.
Imports EZRpWork.Fun_Coll
Partial Public Class prnAPLIstP2
    Inherits System.Windows.Forms.Form

    '自動計算重要參數

    Private Sub prnAPLIst_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        ' When titletype is set, the bracketed form name is prefixed; prn_sub1 removes this prefix
        ' again before recording the report title.
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        SetFontSize(Me)
        ' The warehouse list gets an extra entry with an empty value, shown as pub_全據點, so an
        ' empty SelectedValue means every site.
        ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL("B"), "", {""}, {pub_全據點}, LabWarehouse, Nothing, Nothing, Nothing)
        DataGridView1.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False
        ' Every column, amounts included, is String, so amounts are held as text in mydt.
        mydt.Columns.Add("classType", GetType(String)) : mydt.Columns.Add("className", GetType(String))
        mydt.Columns.Add("單號", GetType(String)) : mydt.Columns.Add("日期", GetType(String))
        mydt.Columns.Add("代號", GetType(String)) : mydt.Columns.Add("代號名稱", GetType(String))
        mydt.Columns.Add("付款方式", GetType(String))
        mydt.Columns.Add("應付帳款", GetType(String))
        mydt.Columns.Add("已付帳款", GetType(String))
        mydt.Columns.Add("未付帳款", GetType(String))
        mydt.Columns.Add("聯絡方式", GetType(String))
        mydt.Columns.Add("Color", GetType(String))
        mydt.Columns.Add("代號區分", GetType(String))
        mydt.Columns.Add("交易備註", GetType(String))
        mydt.Columns.Add("廠商單號", GetType(String))
        mydt.Columns.Add("廠商發票", GetType(String))

        ComboListsNotDB(ComTypeIn, {"A", "B", ""}, {"未付帳款", "已付帳款", "不區分"})
        ' The default is "A", so only unpaid items are listed unless the user changes it.
        ComTypeIn.SelectedValue = "A"

        ComboListsNotDB(ComboType, {"", my_請款單, my_進貨}, {"不區分", "其他支出", "進貨"})
        ComboType.SelectedValue = ""
        ComboListsNotDB(ComboC23, {"", "Y", "N"}, {"不區分", "有資料", "無資料"})
        ComboC23.SelectedValue = ""
        ComboListsNotDB(ComboSort, {"A", "B"}, {"依單號日期", "依廠商"})

        ' The default range runs from the first of Cdays's month up to Cdays itself.
        TxtDay1.Text = FormatDay(Cdays, "yyyy/MM/01")
        TxtDay2.Text = Cdays
        WindowState = FormWindowState.Maximized
        TxtDay1.BackColor = SelectColor : TxtDay2.BackColor = SelectColor : txtKW.BackColor = UnLockColor
        txtC02.Text = "" : txtC02.BackColor = SelectColor : txtC04.BackColor = SelectColor : LabC02.Text = ""
        ComTypeIn.BackColor = UnLockColor : ComboC23.BackColor = UnLockColor

        '[由其他FORM呼叫]
        If Owner IsNot Nothing Then
            ' From the main form the range opens wide: from 2000/01/01 up to today minus PuC747
            ' days, so PuC747 = "30" ends the range 30 days ago.
            If Owner.Name = "frmMain" Then
                If PuWarehouseInLock = False Then
                    ComboWarehouse.SelectedValue = ""
                End If
                CheckBox1.Checked = False
                TxtDay1.Text = "2000/01/01"
                TxtDay2.Text = DateAdd(DateInterval.Day, CInt(PuC747) * -1, Today).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
            End If
        End If
        '[由其他FORM呼叫]
        With Me
            ms_ttf(Me, "微軟正黑體")
            ' Both dates must be non-blank; this runs after the frmMain preset, so these values
            ' override it.
            If mysDate.Trim <> "" And myeDate.Trim <> "" Then
                If PuWarehouseInLock = False Then
                    ComboWarehouse.SelectedValue = ""
                End If
                TxtDay1.Text = mysDate : TxtDay2.Text = myeDate
                txtC02.Text = my廠商ID : LabC02.Text = my廠商名稱
                CheckBox1.Checked = False
            End If
            '[由自動更新傳值]
            If myautoDate1 <> "" And myautoDate2 <> "" Then
                TxtDay1.Text = myautoDate1 : TxtDay2.Text = myautoDate2
                CheckBox1.Checked = False
                If myautodata Then cmdQuest_Click(cmdQuest, EventArgs.Empty)
            End If
            '[由自動更新傳值]
        End With
    End Sub
    Private Sub CreateTemp(ByRef DB As EZTSlogic.ClassDB)
    End Sub
    ''' <summary>
    ''' The handler is wired to cmdExcel; the new form is shown modally with this form as Owner, so
    ''' its own Load sees an owner.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        Dim MyFrm As New prnAPLIst
        MyFrm.Owner = Me
        MyFrm.ShowDialog()
    End Sub
    Private Sub prn_sub1()
        Try
            Dim cWhere As String = ""
            If ComboWarehouse.Visible Then cWhere &= "據點:" & ComboWarehouse.Text & "|"
            If TxtDay1.Visible Then cWhere &= "日期區間:" & TxtDay1.Text & "~" & TxtDay2.Text & "|"
            If rbC02.Visible AndAlso rbC02.Checked Then
                cWhere &= "廠商|"
                If txtC02.Text.Trim <> "" Then cWhere &= "廠商:" & txtC02.Text & " " & LabC02.Text & "|"
            End If
            If rbC04.Visible AndAlso rbC04.Checked Then
                cWhere &= "顧客|"
                If txtC04.Text.Trim <> "" Then cWhere &= "顧客:" & txtC04.Text & " " & LabC04.Text & "|"
            End If
            If txtKW.Text.Trim <> "" Then cWhere &= "關鍵字:" & txtKW.Text & "|"
            If ckPrnPs.Checked Or cKprn0.Checked Or (CheckBox1.Visible And CheckBox1.Checked) Then
                cWhere &= "列印模式:"
                If CheckBox1.Visible AndAlso CheckBox1.Checked Then cWhere &= "含進貨退回,"
                If ckPrnPs.Checked Then cWhere &= "列印交易備註,"
                If cKprn0.Checked Then cWhere &= "列印應收金額為零,"
            End If
            ' Drops the final separator, whether "|" or ",": "關鍵字:abc|" becomes "關鍵字:abc".
            If cWhere.Trim <> "" Then cWhere = cWhere.Substring(0, cWhere.Length - 1)
            ReportSearch(Name, Text.Replace("[" & Name & "]", ""), cWhere)

            SubGridToExlcel2("", DataGridView1, False, 1, False)
        Catch ex As Exception
            ' Any failure in building the summary or exporting is shown to the user instead of
            ' being raised.
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

End Class
