Partial Public Class frmItemMain

    ''' <summary>
    ''' Sets the title and rights, fills the filters and sorts (the ComboC137 codes pro_data_shot_X
    ''' sorts by) and opens with the lists hidden until 查詢, as frmCustMain does.
    ''' </summary>
    Private Sub frmItemMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        Try
            EZ_POWER(myFromID, , , , , Nothing, Nothing, Nothing, btnQry)
            ComboLists(ComboC04, "Select A01 as cNo,rtrim(A01)+' '+C01 as cText From TBA013 order by C02,A01", "AddSpace")
            ComboListsNotDB(ComboC137, {"A", "B", "C", "F"}, {fw("名稱"), fw("代號"), fw("銷售量"), fw("日期")})
            ComboC137.SelectedValue = "A"
            ComboListsNotDB(ComboSales, {"1", "3", "6", "12"}, {"1", "3", "6", "12"})
            ComboSales.SelectedValue = "3"
            ComboSales_SelectionChangeCommitted(ComboSales, EventArgs.Empty)
            ComboListsNotDB(ComboBoxDATE, {"", "S", "P"}, {fw("不限日期"), fw("最後銷售日"), fw("最後進貨日")})
            ComboBoxDATE.SelectedValue = ""
            lkSort.Tag = "" : lkC137.Tag = ""
            show_rp(False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        End Try
    End Sub

    Private Sub frmItemMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mydt_all.Dispose() : mydt_all_2.Dispose() : mydt_all_3.Dispose() : mydt_all_4.Dispose()
        Me.Dispose()
    End Sub

    ''' <summary>The first resize records the size; later width changes of over 10 pixels rescale the form, and the lists follow the height.</summary>
    Private Sub frmItemMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        If PrevResizeX = 0 Then
            PrevResizeX = Me.Size.Width
            PrevResizeY = Me.Size.Height
        ElseIf Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
            SubAutoFromX(Me, PrevResizeX)
        End If
        DataRepeater1.Height = Math.Max(100, Me.ClientSize.Height - DataRepeater1.Top - 10)
        DataRepeater3.Height = Math.Max(100, Me.ClientSize.Height - DataRepeater3.Top - 10)
    End Sub

    ''' <summary>Queries the items with the filters and shows the three lists (subShowRP).</summary>
    Private Sub btnQry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQry.Click
        qry1 = True
        subShowRP(True)
        show_rp(True)
    End Sub

    Private Sub TxtC01_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC01.KeyPress
        If e.KeyChar = Chr(13) Then btnQry_Click(btnQry, EventArgs.Empty)
    End Sub

    ''' <summary>The months of sales counted end today: lblSMonth to lblEMonth.</summary>
    Private Sub ComboSales_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSales.SelectionChangeCommitted
        lblEMonth.Text = Cdays()
        lblSMonth.Text = FormatDay(DateAdd(DateInterval.Month, -CINT_X(ComboSales.SelectedValue), CDate(lblEMonth.Text)), "yyyy/MM/dd")
    End Sub

    ''' <summary>The date the day range applies to; a range is only asked for a date.</summary>
    Private Sub ComboBoxDATE_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxDATE.SelectionChangeCommitted
        datetype = Trim(ComboBoxDATE.SelectedValue & "")
        LinkLabelDAY.Enabled = (datetype <> "")
        If datetype <> "" Then LinkLabelDAY_LinkClicked(LinkLabelDAY, Nothing)
    End Sub

    ''' <summary>Opens the day-range box (txtD1 ~ txtD2 days).</summary>
    Private Sub LinkLabelDAY_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelDAY.LinkClicked
        lblOutD.Text = ComboBoxDATE.Text
        panOut.Left = LinkLabelDAY.Left : panOut.Top = GroupBox1.Top + LinkLabelDAY.Bottom
        panOut.Visible = True
        panOut.BringToFront()
    End Sub

    ''' <summary>Takes the day range (0 ~ 9999) typed in panOut.</summary>
    Private Sub btnOut2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOut2.Click
        Dim d1 As Integer = CINT_X(txtD1.Text), d2 As Integer = CINT_X(txtD2.Text)
        If d1 < 0 OrElse d2 > 9999 OrElse d1 > d2 Then
            MsgBox_fw("日數請輸入 0~9999")
            Exit Sub
        End If
        txtD1.Text = d1 : txtD2.Text = d2
        LinkLabelDAY.Text = fw("日數:") & d1 & "~" & d2
        panOut.Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        panOut.Visible = False
    End Sub

    ''' <summary>Picks the supplier (TBA006) the items are filtered by, as frmItemAddBatch does.</summary>
    Private Sub TxtC02_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC02.DoubleClick
        Dim HTitle(3) As String, ReStr(3) As Double, Sid(3), ReW(3) As String
        HTitle(1) = fw("代碼") : ReStr(1) = 1
        HTitle(2) = fw("簡稱") : ReStr(2) = 1
        HTitle(3) = fw("名稱") : ReStr(3) = 1
        If frmSupplierQuest.gHelp(LanguageText("1298"), " Select a.A01,a.C01,a.C02 From TBA006 a Where 1=1 and a.C19='A' order by a.A01 ", HTitle, ReStr, Sid, ReW, "A", False) Then
            TxtC02.Text = Sid(1) : lblC02.Text = Sid(2)
        Else
            TxtC02.Text = "" : lblC02.Text = ""
        End If
    End Sub

    ''' <summary>A typed supplier code shows its name; a cleared one clears it.</summary>
    Private Sub TxtC02_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC02.KeyUp
        If TxtC02.Text.Trim = "" Then
            lblC02.Text = ""
        ElseIf e.KeyCode = Keys.Enter Then
            lblC02.Text = SqlValueP(AdoConn1, "select C01 from TBA006 where A01=?", TxtC02.Text.Trim)
        End If
    End Sub

    Private Sub lkSort_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkSort.LinkClicked
        If Not DataRepeater1.Visible Then Exit Sub
        lkSort.Tag = IIf(lkSort.Tag & "" = "", " Desc", "")
        lkSort.Text = fw(IIf(lkSort.Tag = "", "排序A~Z", "排序Z~A"))
        subShowRP(False)
    End Sub

    ''' <summary>Turns the spec sort around and lists the item's specs again (all locations or the chosen one).</summary>
    Private Sub lkC137_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkC137.LinkClicked
        lkC137.Tag = IIf(lkC137.Tag & "" = "", " Desc", "")
        lkC137.Text = fw(IIf(lkC137.Tag = "", "規格排序A~Z", "規格排序Z~A"))
        ComboC137_SelectionChangeCommitted(ComboC137, EventArgs.Empty)
    End Sub

    ''' <summary>After a change in another screen (reload1), queries again and returns to the item.</summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        If reload1 Then
            reload1 = False
            btnQry_Click(btnQry, EventArgs.Empty)
            DataRepeater1.CurrentItemIndex = main_index
        End If
    End Sub

    Private Sub PicItem_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicItem.DoubleClick
        If DataRepeater1.CurrentItemIndex < 0 Then Exit Sub
        Dim f As String = Apppath & "\Image\Item" & DataRepeater1.CurrentItem.Controls(LKPID.Name).Text.Trim
        If My.Computer.FileSystem.FileExists(f) Then frmLoadImage.gHelp(f)
    End Sub

    ''' <summary>The spec list's current item is the item of pubA01, which the screens opened from it read.</summary>
    Private Sub DataRepeater3_CurrentItemIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataRepeater3.CurrentItemIndexChanged
        If DataRepeater3.CurrentItemIndex < 0 Then Exit Sub
        pubA01 = DataRepeater3.CurrentItem.Controls(LKPID_A.Name).Text.Trim
    End Sub

    ''' <summary>The price of a spec opens the item screen, as its code does.</summary>
    Private Sub lblPrice_A_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPrice_A.Click, Label28.LinkClicked
        LKPID_A_Click(sender, EventArgs.Empty)
    End Sub

    ''' <summary>The date of a spec opens its sales list, as its sold quantity does.</summary>
    Private Sub lblPDATE_A_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblPDATE_A.LinkClicked
        lblSNum1_A_Click(sender, EventArgs.Empty)
    End Sub

    ''' <summary>The date of an item opens its sales list over all locations.</summary>
    Private Sub lblPDATE_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblPDATE.LinkClicked
        If DataRepeater1.CurrentItemIndex < 0 Then Exit Sub
        pubA01 = DataRepeater1.CurrentItem.Controls(LKPID.Name).Text.Trim
        Dim A_form As New prnSaleItemList
        A_form.Owner = Me
        A_form.hw1 = ""
        A_form.ShowDialog()
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        MsgBox_fw("本功能可依各式篩選條件，查看商品在全據點及各據點的庫存、銷售、訂單未出與採購未到" & strNewLine2 & "1.請先設定篩選條件，按【查詢】" & strNewLine2 & "2.點選左方商品，中間顯示各據點狀況，右方顯示各規格" & strNewLine2 & "3.點擊數字可查看明細", MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If TextBox1.Text <> "" Then GetWeb(TextBox1.Text, False)
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        If TextBox2.Text <> "" Then GetWeb(TextBox2.Text, False)
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Dim fa09 As New FrmOption
        fa09.Owner = Me
        fa09.auto_index = "3"
        fa09.ShowDialog()
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked, LinkLabel6.LinkClicked
        frmHelp.gHelp("N13", "", "")
    End Sub

End Class
