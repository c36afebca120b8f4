' Drives the receivables print form. Load fills the filter combos, restores four column checkboxes
' from the ini file and applies a gHelp caller's customer, dates and overdue flag, then syncs the
' controls to the print type. ComboPrnType decides which print button shows: cmdprn1_2 for types
' 1–2 and cmdprn3 for types 3–4. cmdprn3 logs the filters, hides its buttons, runs the routine for
' the type and restores the buttons in Finally. CheckBox1 replaces the period with a fixed wide
' range and forces the customer side, and the store choice reloads the clerk list.
Partial Public Class prnARLIst

    ''' <summary>
    ''' Sets up the filters as prnARListP2 does; a caller's customer, dates and overdue flag (gHelp)
    ''' replace the defaults.
    ''' </summary>
    Private Sub prnARLIst_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        SetFontSize(Me)
        ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL("B"), "", {""}, {pub_全據點}, LabWarehouse, Nothing, Nothing, Nothing)
        ' The clerk list depends on the store combo, so it is loaded after it and reloaded
        ' whenever the store selection is committed.
        ComboLists(ComboC05, funEmpSql("A", ComboWarehouse, True, "", 0), "space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' Payment types come from TBB009AC, leaving out codes 00004 and 00000 and any row whose
        ' C03 is 'Y'.
        ComboLists(ComType, String.Format(" select A01 as cNo,C01 as cText from TBB009AC Where A01 not in ('{0}','{1}') and C03<>'Y' order by A01", "00004", "00000"), "Space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ComType.SelectedValue = ""
        ComboLists(comboCustType, " select a.a01 as cNo, a.c01 as cText from tba011PrTy a where a.C01<>'' order by a.a01 ", "Space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ComboListsNotDB(ComTypeIn, {"A", "B", "C", ""}, {"未結清", "應收未結清", "應退未結清", "不區分"})
        ComTypeIn.SelectedValue = "A"
        ComboListsNotDB(ComboType, {"", "0", "1", "3", "5"}, {"不區分", "銷售", "銷退", "訂金", "其他收入"})
        ComboType.SelectedValue = ""
        ComboListsNotDB(ComboSort, {"A", "B", "C"}, {"依日期", "依顧客", "依收款方式"})
        ComboListsNotDB(ComboPrnType, {"1", "2", "3", "4"}, {"應收帳款表", "請款單", "顧客請款單明細", "應收帳款表統計(加前期)"})
        ' gHelp sets myDef_ComboPrnType from byPrnType, whose default is "1".
        ComboPrnType.SelectedValue = myDef_ComboPrnType
        TxtC308.Text = PuC308
        ' Each box keeps its state in the prnARLIst ini section under its own control name; only a
        ' stored "True" checks it, and when ini_rw returns False the box keeps its design-time
        ' state.
        For Each ck As CheckBox In {CheckCol_應退_2, CheckCol_應收未清_2, CheckCol_應退已清_2, CheckCol_直印_2}
            Dim v As Object = ""
            If ini_rw("prnARLIst", ck.Name, v, False, True) Then ck.Checked = (v & "" = "True")
        Next

        TxtDay1.Text = FormatDay(Cdays, "yyyy/MM/01")
        TxtDay2.Text = Cdays
        TxtDay1.BackColor = SelectColor : TxtDay2.BackColor = SelectColor : txtKW.BackColor = UnLockColor
        txtC02.BackColor = SelectColor : txtC04.BackColor = SelectColor
        ComType.BackColor = UnLockColor : ComTypeIn.BackColor = UnLockColor

        ' gHelp's values come after the defaults. Setting CheckBox1 raises CheckedChanged only
        ' when the value changes, and an overdue True then replaces these dates with the fixed
        ' wide range.
        If mysDate.Trim <> "" And myeDate.Trim <> "" Then
            If PuWarehouseInLock = False Then ComboWarehouse.SelectedValue = ""
            TxtDay1.Text = mysDate : TxtDay2.Text = myeDate
            txtC04.Text = my顧客ID : LabC04.Text = my顧客名稱
            CheckBox1.Checked = myleOverdue
        End If
        ' This is called by hand because a SelectedValue set in code does not raise
        ' SelectionChangeCommitted.
        ComboPrnType_SelectionChangeCommitted(ComboPrnType, EventArgs.Empty)
        ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub prnARLIst_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' ShowDialog forms are not disposed by Close, so disposal happens here.
        Me.Dispose()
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

    ''' <summary>只列出超過收款期限: the dates no longer bound the list, as in prnARListP2.</summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ck1 = CheckBox1.Checked
        ' In overdue mode the period is no longer chosen, so the date boxes and their labels are
        ' hidden.
        TxtDay1.Visible = Not ck1 : TxtDay2.Visible = Not ck1
        lblDayE.Visible = Not ck1 : lblDayE2.Visible = Not ck1
        ' Checking forces the customer side and a fixed wide range. Unchecking restores the
        ' default month-to-date range, not the dates that were there before.
        If ck1 Then
            rbC04.Checked = True
            TxtDay1.Text = "1900/01/01" : TxtDay2.Text = "2199/12/31"
        Else
            TxtDay1.Text = FormatDay(Cdays(), "yyyy/MM/01") : TxtDay2.Text = Cdays()
        End If
    End Sub

    ''' <summary>The clerks offered are those of the chosen warehouse.</summary>
    Private Sub ComboWarehouse_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboWarehouse.SelectionChangeCommitted
        ComboLists(ComboC05, funEmpSql("A", ComboWarehouse, True, "", 0), "space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Types 1 and 2 print through cmdprn1_2, types 3 and 4 through cmdprn3; the closing text
    ''' (C308) belongs to the invoice request (2), and the purchase summary is not in type 3.
    ''' </summary>
    Private Sub ComboPrnType_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboPrnType.SelectionChangeCommitted
        Dim t As String = ComboPrnType.SelectedValue & ""
        ' With no type selected (value ""), both print buttons are hidden.
        cmdprn1_2.Visible = (t = "1" Or t = "2")
        cmdprn3.Visible = (t = "3" Or t = "4")
        ' The closing text and the memo option apply only on the customer side (rbC04), so
        ' switching sides changes them too.
        TxtC308.Visible = (t = "2") And rbC04.Checked
        LabeC308.Visible = TxtC308.Visible
        ckMemo.Visible = (t <> "3") And rbC04.Checked
        LinkLabCoLs.Visible = (t = "3")
        ' In a single-line If, both statements after ':' run only when t isn't "3", so leaving
        ' type 3 hides the column-choice panels that LinkLabCoLs opened.
        If t <> "3" Then panB.Visible = False : Panel_顧客請款單.Visible = False
    End Sub

    ''' <summary>欄位選擇: shows the column choices of the customer invoice detail.</summary>
    Private Sub LinkLabCoLs_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabCoLs.LinkClicked
        panB.Visible = True
        Panel_顧客請款單.Visible = True
        ' Panel_顧客請款單 is brought forward last, so it lies above panB.
        panB.BringToFront() : Panel_顧客請款單.BringToFront()
    End Sub

    Private Sub btnBC_Click(sender As Object, e As EventArgs) Handles btnBC.Click
        ' Only panB is hidden here; Panel_顧客請款單 is left as it is.
        panB.Visible = False
    End Sub

    ''' <summary>Prints the customer invoice detail (3) or the statistics with the prior period (4).</summary>
    Private Sub cmdprn3_Click(sender As Object, e As EventArgs) Handles cmdprn3.Click
        Dim msg As String = ""
        Try
            Dim tempTxt As String = ""
            ' prnSelectmsg fills tempTxt with the filter text, and the title is logged without its
            ' [Name] tag.
            Call prnSelectmsg(tempTxt)
            ReportSearch(Me.Name, Me.Text.Replace("[" & Me.Name & "]", ""), tempTxt)
            ' The print, close and link controls stay hidden while the routine runs; Finally shows
            ' them again on success or failure.
            cmdprn3.Visible = False : Button2.Visible = False : LinkLabel1.Visible = False
            ProgressBar1.Visible = True : ProgressBar1.Value = 0
            cPrnNum = FormatData()
            Dim tt As String = ""
            TIT_AD(ComboWarehouse, tt)
            ' With no store name configured, the heading shows a prompt to enter the company name
            ' in settings instead.
            Dim sCustName As String = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)
            Dim ok As Boolean
            ' Any type other than "3" prints the statistics; cmdprn3 is visible only for types 3
            ' and 4.
            If ComboPrnType.SelectedValue = "3" Then
                ok = pri_SQL_3_顧客請款單明細(sCustName, fw("顧客《 請款單明細 》") & tt, msg)
            Else
                ok = pri_SQL_4_應收帳款表統計_加前期(sCustName, fw("顧客《 應收帳款表統計 》") & tt, msg)
            End If
            ' A False result is raised as an error with msg as its text, so it reaches the same
            ' Catch as exceptions.
            If Not ok Then
                Err.Description = msg
                Err.Raise(1)
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", True)
        Finally
            cmdprn3.Visible = True : Button2.Visible = True : LinkLabel1.Visible = True
            ProgressBar1.Visible = False
        End Try
    End Sub

    ''' <summary>Enter looks the customer up by name or by code, as in prnARListP2.</summary>
    Private Sub txtC04_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtC04.KeyPress
        ' A lookup happens only on Enter in an editable box with text in it.
        If txtC04.ReadOnly Or txtC04.Text.Trim = "" Or e.KeyChar <> Chr(13) Then Exit Sub
        Dim getmsg1 As String = "", getmsg2 As String = ""
        Dim Tmp_CusData As DataTable
        Try
            ' LinkLabel2's text picks the mode: with '顧客' the lookup goes through sub_Get_Cusid;
            ' any other text searches codes in TBA037, e.g. typing 12 matches every A01 containing
            ' 12.
            If LinkLabel2.Text = "顧客" Then
                If Fun_App.sub_Get_Cusid(txtC04.Text, getmsg1, getmsg2) AndAlso getmsg1 <> "" Then
                    txtC04.Text = getmsg1 : LabC04.Text = getmsg2
                End If
            Else
                Tmp_CusData = SqlTableP(AdoConn1, " select A01,C02 from TBA037 where A01 like ?", "%" & txtC04.Text & "%")
                If Tmp_CusData.Rows.Count = 1 Then
                    txtC04.Text = Trim(Tmp_CusData.Rows(0).Item("A01") & "")
                    LabC04.Text = Trim(Tmp_CusData.Rows(0).Item("C02") & "")
                ElseIf Tmp_CusData.Rows.Count > 1 Then
                    txtC04_DoubleClick(txtC04, EventArgs.Empty)
                Else
                    ' No match clears both boxes and raises, so the message is shown through the
                    ' Catch.
                    Err.Description = Fun_frmAuto.fw("無此顧客【" & txtC04.Text & "】")
                    txtC04.Text = "" : LabC04.Text = ""
                    Err.Raise(1)
                End If
            End If
        Catch ex As Exception
            Fun_Days.ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

End Class
