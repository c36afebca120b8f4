' Handles the payables print form's events. Load fills the filter combos with fixed codes and
' copies the filters of an owning prnAPLIstP2. It then lets the supplier and dates passed through
' gHelp override them, and finally calls ComboPrnType_SelectionChangeCommitted so the controls
' match the print type. Button1 logs the filter text with ReportSearch, then prints through
' subPrn3 for supplier statistics (type 4) or through subPrn2 otherwise. The date boxes open a
' date picker on double-click, and closing disposes the form.
Partial Public Class prnAPLIst

    ''' <summary>
    ''' Sets up the filters with the values the print routines test (print type 1/4, ComTypeIn A/B,
    ''' ComboType 1/4, ComboC23 Y/N, ComboSort A/B); the filters of an opening prnAPLIstP2 or a
    ''' caller's supplier and dates (gHelp) replace the defaults.
    ''' </summary>
    Private Sub prnAPLIst_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        SetFontSize(Me)
        ' The empty value is listed first with the pub_全據點 caption, so an empty selection means
        ' all stores and adds no store condition to the queries.
        ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL("B"), "", {""}, {pub_全據點}, LabWarehouse, Nothing, Nothing, Nothing)
        ComboListsNotDB(ComboPrnType, {"1", "4"}, {"應付帳款表", "應付帳款表(統計)"})
        ComboPrnType.SelectedValue = "1"
        ComboListsNotDB(ComTypeIn, {"A", "B", ""}, {"未付帳款", "已付帳款", "不區分"})
        ComTypeIn.SelectedValue = "A"
        ComboListsNotDB(ComboType, {"", "1", "4"}, {"不區分", "進貨", "其他支出"})
        ComboType.SelectedValue = ""
        ComboListsNotDB(ComboC23, {"", "Y", "N"}, {"不區分", "有資料", "無資料"})
        ComboC23.SelectedValue = ""
        ComboListsNotDB(ComboSort, {"A", "B"}, {"依單號日期", "依廠商"})
        ' The default period runs from day 01 of Cdays' month up to Cdays itself.
        TxtDay1.Text = FormatDay(Cdays, "yyyy/MM/01")
        TxtDay2.Text = Cdays
        TxtDay1.BackColor = SelectColor : TxtDay2.BackColor = SelectColor : txtKW.BackColor = UnLockColor
        txtC02.BackColor = SelectColor : txtC04.BackColor = SelectColor
        LabC02.Text = "" : LabC04.Text = ""
        ComTypeIn.BackColor = UnLockColor : ComboC23.BackColor = UnLockColor

        '[由其他FORM呼叫]
        If TypeOf Owner Is prnAPLIstP2 Then
            ' Owner is a prnAPLIstP2 only when the listing is opened from that form; its store,
            ' dates, side, codes, keyword, paid/unpaid choice and CheckBox1 are copied so both
            ' forms show the same selection.
            Dim P2 As prnAPLIstP2 = CType(Owner, prnAPLIstP2)
            ComboWarehouse.SelectedValue = P2.ComboWarehouse.SelectedValue
            TxtDay1.Text = P2.TxtDay1.Text : TxtDay2.Text = P2.TxtDay2.Text
            rbC04.Checked = P2.rbC04.Checked
            txtC02.Text = P2.txtC02.Text : LabC02.Text = P2.LabC02.Text
            txtC04.Text = P2.txtC04.Text : LabC04.Text = P2.LabC04.Text
            txtKW.Text = P2.txtKW.Text
            ComTypeIn.SelectedValue = P2.ComTypeIn.SelectedValue
            CheckBox1.Checked = P2.CheckBox1.Checked
        End If
        ' This runs after the owner copy, so a gHelp caller's supplier and dates win over it; both
        ' dates must be non-blank for the override to apply.
        If mysDate.Trim <> "" And myeDate.Trim <> "" Then
            ' The store is reset to all stores only when PuWarehouseInLock is False; a locked
            ' store keeps its selection.
            If PuWarehouseInLock = False Then ComboWarehouse.SelectedValue = ""
            TxtDay1.Text = mysDate : TxtDay2.Text = myeDate
            txtC02.Text = my廠商ID : LabC02.Text = my廠商名稱
            CheckBox1.Checked = False
        End If
        ' This is called by hand because setting SelectedValue in code does not raise
        ' SelectionChangeCommitted; without it the print-type-dependent controls would not match
        ' the final filters.
        ComboPrnType_SelectionChangeCommitted(ComboPrnType, EventArgs.Empty)
        ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub prnAPLIst_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' A form shown with ShowDialog, as gHelp does, is not disposed by Close, so it is disposed
        ' here.
        Me.Dispose()
    End Sub

    ''' <summary>列印: the statistics (type 4) or the payables sheet.</summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' cWhere joins the filters as '|'-separated label:value pairs, e.g.
        ' 日期區間:<day1>~<day2>|廠商:<code> <name>; the supplier and customer parts appear only when
        ' their code box is filled.
        Dim cWhere As String = "日期區間:" & TxtDay1.Text & "~" & TxtDay2.Text
        If txtC02.Text.Trim <> "" Then cWhere &= "|廠商:" & txtC02.Text & " " & LabC02.Text
        If txtC04.Text.Trim <> "" Then cWhere &= "|顧客:" & txtC04.Text & " " & LabC04.Text
        ' The [Name] tag that Load may prefix to the title is stripped before the title is logged.
        ReportSearch(Me.Name, Me.Text.Replace("[" & Me.Name & "]", ""), cWhere)
        ' Statistics go to subPrn3 only on the supplier side (rbC02); with rbC04 checked, type 4
        ' still prints through subPrn2.
        If rbC02.Checked And ComboPrnType.SelectedValue & "" = "4" Then
            subPrn3()
        Else
            subPrn2()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub TxtDay1_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay1.DoubleClick
        TxtDay1.Text = ShowHelp.SelectDate(TxtDay1.Text, "", False, False, False)
    End Sub

    Private Sub TxtDay2_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay2.DoubleClick
        TxtDay2.Text = ShowHelp.SelectDate(TxtDay2.Text, "", False, False, False)
    End Sub

End Class
