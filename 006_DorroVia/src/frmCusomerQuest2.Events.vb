' Builds the customer filter for marketing lists. tb holds the items found by pri_ShowItems and is
' bound to ListBox1, while tb1 holds the chosen items and is bound to ListBox2. Items move between
' them by whole rows, so each item shows in one list only. Button8 copies the previewed customers
' in tbx into re_dtb and hands them to an owning frmSMailSales. sType and ckDate choose whether
' the spend and date ranges apply to total spent or number of purchases, and to creation or last
' change.
Partial Public Class frmCusomerQuest2

    ''' <summary>Fills the filter lists, sets the chooser of bought items (tb to tb1) and opens on the filters.</summary>
    Private Sub frmCusomerQuest2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        Try
            ComboLists(ComboC24, funEmpSql_1("", PuWarehouse, True, "", 1), "Space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboLists(ComboC42, " select a.a01 as cNo, a.c01 as cText from tba011PrTy a where a.C01<>'' order by a.a01 ", "Space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL(""), "Space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboListsNotDB(ComboC06, New String() {"", "M", "F"}, New String() {"", fw("男"), fw("女")})
            ComboListsNotDB(ComboC32, New String() {"", "Y"}, New String() {fw("正常"), fw("作廢")})
            ComboListsNotDB(ComboS01, New String() {"", "30", "60", "90", "180", "365"}, New String() {"", "30", "60", "90", "180", "365"})
            ComboListsNotDB(ComboCard, New String() {"", "A", "B"}, New String() {"", fw("會員卡"), fw("貴賓卡")})
            ComboListsNotDB(ComboDay, New String() {"1", "", "7", "15", "30"}, New String() {"1", fw("已到期"), "7", "15", "30"})
            ComboC32.SelectedValue = ""
            ComboDay.SelectedValue = "1"
            ComboCard_SelectionChangeCommitted(ComboCard, EventArgs.Empty)
            ' Columns are added only when missing, so a second load adds none. tb and tb1 share
            ' the 代碼 and 名稱 layout, so rows move between them with Rows.Add(r(0), r(1)).
            For Each t As DataTable In {tb, tb1}
                If t.Columns.Count = 0 Then t.Columns.Add("代碼", GetType(String)) : t.Columns.Add("名稱", GetType(String))
            Next
            ' ListBox2 is bound to tb1 before pri_ShowItems runs, because that method reads tb1 to
            ' leave chosen items out.
            ListBox2.ValueMember = "代碼" : ListBox2.DisplayMember = "名稱" : ListBox2.DataSource = tb1
            sType = "0"
            ckDate_CheckedChanged(ckDate, EventArgs.Empty)
            ' Checking rbA03B fires rbA03_CheckedChanged, which fills comClass with product
            ' classes. The call below still fills the list if the button was already checked and
            ' no event fired.
            rbA03B.Checked = True
            pri_ShowItems()
            ImeSet(Me, "TextBox", ImeMode.OnHalf, "TxtC07,TxtC08,TxtC01,txtC35L,txtC35R", ImeMode.Disable)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>Lists in ListBox1 the product or service classes, or the products or services of the class in comClass, matching TextBox3; each code starts with its kind A to D.</summary>
    Private Sub pri_ShowItems()
        ' The letter picks the table through Choose(Asc(k) - 64): "B" is 66 - 64 = 2, which gives
        ' TBA011. "A" gives TBA013, "C" gives TBA014 and "D" gives TBA015.
        Dim k As String = If(rbA03A.Checked, "A", If(rbA03B.Checked, "B", If(rbA03C.Checked, "C", "D")))
        Dim tbl As String = Choose(Asc(k) - 64, "TBA013", "TBA011", "TBA014", "TBA015")
        ' The code is prefixed with its kind, so the same A01 in two tables stays distinct in tb1;
        ' "001" becomes "B001" as a product and "D001" as a service.
        Dim sql As String = "select '" & k & "'+rtrim(A01) as 代碼,rtrim(A01)+' '+C01 as 名稱 from " & tbl & " where (A01 like ? or C01 like ?)"
        ' An empty search box gives "%%", which matches every row.
        Dim kw As String = "%" & TextBox3.Text.Trim & "%"
        Dim t As DataTable
        ' Only products and services are narrowed by class, and only once a class is chosen in
        ' comClass; the class is matched on C04.
        If (k = "B" OrElse k = "D") AndAlso comClass.SelectedValue & "" <> "" Then
            t = SqlTableP(AdoConn1, sql & " and C04=? order by A01", kw, kw, comClass.SelectedValue & "")
        Else
            t = SqlTableP(AdoConn1, sql & " order by A01", kw, kw)
        End If
        tb.Rows.Clear()
        For Each r As DataRow In t.Rows
            ' Items already in tb1 are skipped, and a quote in the code is doubled for the Select
            ' filter.
            If tb1.Select("代碼='" & (r(0) & "").Replace("'", "''") & "'").Length = 0 Then tb.Rows.Add(r(0), r(1))
        Next
        ' Unbinding first makes the list rebind to tb, even though it is the same table.
        ListBox1.DataSource = Nothing
        ListBox1.ValueMember = "代碼" : ListBox1.DisplayMember = "名稱" : ListBox1.DataSource = tb
    End Sub

    ''' <summary>商品類別/商品/服務類別/服務項目: the products and services are chosen within a class (comClass).</summary>
    Private Sub rbA03_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbA03A.CheckedChanged, rbA03B.CheckedChanged,
            rbA03C.CheckedChanged, rbA03D.CheckedChanged
        ' The button losing its check fires this event too; only the newly checked one reloads, so
        ' each switch loads once.
        If Not CType(sender, RadioButton).Checked Then Exit Sub
        Dim withClass As Boolean = rbA03B.Checked OrElse rbA03D.Checked
        comClass.Visible = withClass : lblClassN.Visible = withClass
        If withClass Then
            ' Product classes come from TBA013 and service classes from TBA014.
            ComboLists(comClass, "select A01 as cNo,rtrim(A01)+' '+C01 as cText from " & If(rbA03B.Checked, "TBA013", "TBA014") & " order by A01", "Space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        End If
        ' Before Load has added the columns, tb is empty of columns and nothing is listed.
        If tb.Columns.Count > 0 Then pri_ShowItems()
    End Sub

    Private Sub comClass_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles comClass.SelectionChangeCommitted
        pri_ShowItems()
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        If tb.Columns.Count > 0 Then pri_ShowItems()
    End Sub

    ''' <summary>&gt; moves the chosen item to the chosen list; &lt; moves it back.</summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click, ListBox1.DoubleClick
        ' The list index follows tb's row order, so an index outside tb is ignored.
        If ListBox1.SelectedIndex < 0 OrElse ListBox1.SelectedIndex >= tb.Rows.Count Then Exit Sub
        Dim r As DataRow = tb.Rows(ListBox1.SelectedIndex)
        ' The row is added to tb1 and removed from tb without a new query.
        tb1.Rows.Add(r(0), r(1))
        tb.Rows.Remove(r)
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click, ListBox2.DoubleClick
        If ListBox2.SelectedIndex < 0 OrElse ListBox2.SelectedIndex >= tb1.Rows.Count Then Exit Sub
        ' The item is removed from tb1, and the query runs again so it returns to tb if it still
        ' matches the search and class.
        tb1.Rows.RemoveAt(ListBox2.SelectedIndex)
        pri_ShowItems()
    End Sub

    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Every listed item moves to the chosen list, and the found list is left empty.
        For Each r As DataRow In tb.Rows
            tb1.Rows.Add(r(0), r(1))
        Next
        tb.Rows.Clear()
    End Sub

    Private Sub Button7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Clearing tb1 and querying again lets every matching item show in ListBox1 again.
        tb1.Rows.Clear()
        pri_ShowItems()
    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    ''' <summary>代入: hands the previewed customers (code, name, e-mail, mobile) to the mailing screen that opened this one, and to gHelp1.</summary>
    Private Sub Button8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button8.Click
        If tbx.Rows.Count = 0 Then
            MsgBox_fw("無資料可代入", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        ' re_dtb is rebuilt each time, with columns A01, Uname, UMail and UTel taken from tbx's
        ' code, 顧客名稱, 電子郵件 and 手機.
        re_dtb = New DataTable
        For Each c As String In {"A01", "Uname", "UMail", "UTel"}
            re_dtb.Columns.Add(c)
        Next
        For Each r As DataRow In tbx.Rows
            re_dtb.Rows.Add(r("A01"), r("顧客名稱"), r("電子郵件"), r("手機"))
        Next
        ' Only an owner of type frmSMailSales receives the rows, as a copy in Cdt.
        If TypeOf Me.Owner Is frmSMailSales Then
            Dim f As frmSMailSales = CType(Me.Owner, frmSMailSales)
            f.Cdt = re_dtb.Copy
        End If
        Me.Close()
    End Sub

    ''' <summary>卡號: asks for the card to be scanned into TxtC01 for five seconds.</summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        LabelMSG.Visible = True
        ' The first tick of TimerMSG hides the prompt and stops the timer, so the prompt shows
        ' once per click.
        TimerMSG.Enabled = True
        TxtC01.Focus()
    End Sub

    Private Sub TimerMSG_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMSG.Tick
        TimerMSG.Enabled = False
        LabelMSG.Visible = False
    End Sub

    Private Sub TxtC01_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01.TextChanged
        ' Any input in TxtC01 hides the prompt early.
        LabelMSG.Visible = False
    End Sub

    ''' <summary>The spend range bounds either the total spent (累計消費金, sType 0) or the number of purchases (累計消費次, sType 1).</summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        sType = If(sType = "0", "1", "0")
        LinkLabel2.Text = fw(If(sType = "0", "累計消費金", "累計消費次"))
    End Sub

    ''' <summary>Ticked, the date range is on the last change (C53) instead of the creation (C52).</summary>
    Private Sub ckDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckDate.CheckedChanged
        ckDate.Text = fw(If(ckDate.Checked, "修改日期", "建立日期"))
    End Sub

    ''' <summary>A birth month and day "MM/dd" as start makes the end the last day of that month (February 29).</summary>
    Private Sub TxtC04L_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC04L.TextChanged
        ' Any text is first copied to the end field as it stands.
        TxtC04R.Text = TxtC04L.Text
        ' The start text must be five characters, with the first two a month from 1 to 12. Year
        ' 2000 is a leap year, so "02/10" gives "02/29", and "04/05" gives "04/30".
        If TxtC04L.Text.Length = 5 AndAlso IsNumeric(TxtC04L.Text.Substring(0, 2)) Then
            Dim m As Integer = CInt(TxtC04L.Text.Substring(0, 2))
            If m >= 1 AndAlso m <= 12 Then TxtC04R.Text = TxtC04L.Text.Substring(0, 2) & "/" & Date.DaysInMonth(2000, m).ToString("00")
        End If
    End Sub

    Private Sub TxtC04L_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC04L.KeyPress
        ' Enter moves on to the end of the birthday range.
        If e.KeyChar = Chr(Keys.Enter) Then TxtC04R.Focus()
    End Sub

    Private Sub txtC35L_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtC35L.KeyPress
        ' Only digits, control keys and "." are accepted as typed.
        If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then e.Handled = True
    End Sub

    ''' <summary>The start of the spend range is copied to its end; Enter in the end shows the preview.</summary>
    Private Sub txtC35L_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC35L.KeyUp
        ' Each key press copies the start to the end, so one amount becomes a single-value range;
        ' the end can then be edited.
        txtC35R.Text = txtC35L.Text
    End Sub

    Private Sub txtC35R_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC35R.KeyUp
        ' Enter in the end field runs the preview.
        If e.KeyCode = Keys.Enter Then Button5_Click(Button5, EventArgs.Empty)
    End Sub

    Private Sub TxtC33L_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC33L.DoubleClick
        ' Double-clicking a date field opens the date picker, starting from the current text.
        TxtC33L.Text = ShowHelp.SelectDate(TxtC33L.Text, "", False, False, False)
    End Sub

    Private Sub TxtC33R_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC33R.DoubleClick
        TxtC33R.Text = ShowHelp.SelectDate(TxtC33R.Text, "", False, False, False)
    End Sub

    Private Sub txtD1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtD1.DoubleClick
        txtD1.Text = ShowHelp.SelectDate(txtD1.Text, "", False, False, False)
    End Sub

    Private Sub txtD2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtD2.DoubleClick
        txtD2.Text = ShowHelp.SelectDate(txtD2.Text, "", False, False, False)
    End Sub

End Class
