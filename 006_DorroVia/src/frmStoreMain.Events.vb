' Builds a store sales dashboard. btnQry_Click reads the sales and returns from one year before
' the start date up to the end date, plus every customer's earlier sale days. StepTable groups
' them into time steps, once for all stores together and once per store. The all-stores rows
' (mydt1) feed DataRepeater1 and the per-store rows (mydt2) feed DataRepeater2 for the current
' step. Items or categories (mydt3_Item, mydt3_Type) are loaded only the first time they are
' needed after a query, then filtered by the current step and store. The flags qry1 and all_hw,
' and the dates kept in lblSMonth/lblEMonth, tie these views to the last query.
Imports System.IO

Partial Public Class frmStoreMain
    ' The store dashboard: for the dates TxtC01L ~ TxtC01R in time steps (Comboymd: A hour, B day, C month, D year) the
    ' sales (TBB009 C10+C11), returns (TBB009R C15), visits, returning-customer rate and spend per visit of each step
    ' (DataRepeater1), of each store in it (DataRepeater2) and its items or item categories (DataRepeater3, fun_storeItemorType),
    ' each beside the previous step (ComboLym A) or the same step a year before (B) in percent (上期比).

    Private ReadOnly StepCols() As String = {"銷售額", "退貨額", "人次", "回客率", "客單價"}

    Private Sub frmStoreMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        Try
            EZ_POWER(myFromID, , , , , Nothing, Nothing, Nothing, btnQry)
            For Each l As Label In {LabA1, LabA2, LabA3, LabA43, LabA5, LabB1, LabB2, LabB3, LabB4, LabB5, LabC1, LabC2, LabC3, LabC4, LabC5}
                l.Text = fw(l.Text)
            Next
            ' Each combo holds code values with translated texts; StepKey, PrevStepKey and
            ' subShowRP3 read the codes (A–D, A/B, I/T), not the texts.
            ComboListsNotDB(Comboymd, {"A", "B", "C", "D"}, {fw("時"), fw("日"), fw("月"), fw("年")})
            Comboymd.SelectedValue = "B"
            ComboListsNotDB(ComboLym, {"A", "B"}, {fw("上一期"), fw("去年同期")})
            ComboLym.SelectedValue = "A"
            ComboListsNotDB(ComboSaleType, {"I", "T"}, {fw("商品"), fw("商品分類")})
            ComboSaleType.SelectedValue = "I"
            ComboSort.Items.Clear()
            ComboSort.Items.AddRange({"日期", "銷售額", "退貨額", "人次", "回客率", "客單價"})
            ComboSort.SelectedIndex = 0
            Dim c137() As String = {"代號", "銷售數", "銷售金額", "毛利", "缺貨", "補貨量"}
            ComboListsNotDB(ComboC137, c137, c137.Select(Function(s) fw(s)).ToArray)
            ComboC137.SelectedValue = "銷售數"
            ' The Tag of each sort link holds the suffix appended to the sort column in
            ' DataView.Sort: "" sorts ascending, " Desc" descending, so the items start in
            ' descending order.
            lkSort.Tag = "" : lkC137.Tag = " Desc" : lkC137.Text = fw("排序Z~A")
            TxtC01L.Text = FormatDay(DateAdd(DateInterval.Month, -1, Cdays()), "yyyy/MM/dd")
            TxtC01R.Text = Cdays()
            ' lblOutD shows the day window (txtD1 ~ txtD2) that decides whether a visit counts as
            ' a returning one.
            lblOutD.Text = txtD1.Text & "~" & txtD2.Text
            ' Results stay hidden until a query has filled the tables.
            show_rp(False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        End Try
    End Sub

    Private Sub frmStoreMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        mydt1.Dispose() : mydt2.Dispose() : mydt3_Item.Dispose() : mydt3_Type.Dispose()
        Me.Dispose()
    End Sub

    Private Sub frmStoreMain_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        ' The first resize only records the size; later ones rescale the controls only when the
        ' width moved more than 10 pixels from that recorded width.
        If PrevResizeX = 0 Then
            PrevResizeX = Me.Size.Width
            PrevResizeY = Me.Size.Height
        ElseIf Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
            SubAutoFromX(Me, PrevResizeX)
        End If
        ' Both tall repeaters stretch to the bottom of the form, but are never made shorter than
        ' 100 pixels.
        DataRepeater1.Height = Math.Max(100, Me.ClientSize.Height - DataRepeater1.Top - 10)
        DataRepeater3.Height = Math.Max(100, Me.ClientSize.Height - DataRepeater3.Top - 10)
    End Sub

    Private Sub show_rp(ByVal show1 As Boolean)
        For Each c As Control In {DataRepeater1, DataRepeater2, DataRepeater3, Label_SHOW, ComboC137, lkC137, LabelTYPE, ComboSaleType}
            c.Visible = show1
        Next
        ' Panel1 needs both shown results and the PuC776 setting "A".
        Panel1.Visible = show1 AndAlso PuC776 = "A"
    End Sub

    ''' <summary>The step (time bucket) of a sale on day d at time t, as fun_storeItemorType groups them.</summary>
    Friend Shared Function StepKey(ByVal unit As String, ByVal d As String, ByVal t As String) As String
        ' Keys must sort and compare as text and match the formats PrevStepKey parses. With unit A
        ' and time 14:37:10, the first three characters "14:" plus "00" give the day followed by "
        ' 14:00". C keeps "yyyy/MM", D keeps "yyyy", and B (or any other unit) keeps the whole
        ' day.
        d = d.Trim
        Select Case unit
            Case "A" : Return d & " " & Strings.Left(t.Trim, 3) & "00"
            Case "C" : Return Strings.Left(d, 7)
            Case "D" : Return Strings.Left(d, 4)
            Case Else : Return d
        End Select
    End Function

    ''' <summary>The step compared with step k: the one before it (lym A) or the same one a year before (B).</summary>
    Friend Shared Function PrevStepKey(ByVal unit As String, ByVal k As String, ByVal lym As String) As String
        Dim d As Date
        Select Case unit
            Case "A"
                ' Hour keys come from StepKey as "yyyy/MM/dd HH:mm". Stepping back one hour
                ' crosses midnight correctly because it is done on a Date, not on the text.
                d = Date.ParseExact(k, "yyyy/MM/dd HH:mm", Globalization.CultureInfo.InvariantCulture)
                d = If(lym = "B", d.AddYears(-1), d.AddHours(-1))
                Return d.ToString("yyyy/MM/dd HH:mm", Globalization.CultureInfo.InvariantCulture)
            Case "C"
                ' A month key has no day, so "/01" is added before parsing. January with lym A
                ' gives December of the year before.
                d = Date.ParseExact(k & "/01", "yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
                Return If(lym = "B", d.AddYears(-1), d.AddMonths(-1)).ToString("yyyy/MM", Globalization.CultureInfo.InvariantCulture)
            Case "D"
                ' For years, the step before and the same step a year before are the same year, so
                ' lym is not needed.
                Return (CInt(k) - 1).ToString
            Case Else
                d = Date.ParseExact(k, "yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
                Return If(lym = "B", d.AddYears(-1), d.AddDays(-1)).ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
        End Select
    End Function

    ''' <summary>
    ''' The figures of the sales and returns in rows (日期 d, 時間 t, 倉庫 whid/whn, 顧客 cuid, 金額 amt, 退貨 ret) per step and
    ''' store ("" all stores) from d1 on: sales, returns, visits, returning-customer rate (% of the visits by customers who
    ''' bought dayFrom to dayTo days before, seen in hist: customer -> sale days) and spend per visit, with 上期比 (_1, %).
    ''' </summary>
    Friend Shared Function StepTable(ByVal rows As DataTable, ByVal hist As Dictionary(Of String, List(Of Date)), ByVal unit As String, ByVal lym As String,
                                     ByVal d1 As String, ByVal dayFrom As Integer, ByVal dayTo As Integer) As DataTable
        Dim t As New DataTable
        For Each c As String In {"日期", "名稱", "倉庫代號", "倉庫名稱"} : t.Columns.Add(c) : Next
        For Each c As String In {"銷售額", "退貨額", "人次", "回客率", "客單價", "銷售額_1", "退貨額_1", "人次_1", "回客率_1", "客單價_1", "回客數", "顧客數"}
            t.Columns.Add(c, GetType(Double))
        Next
        ' idx finds the row of a "step|store" pair; the store part is "" for the all-stores row of
        ' the step.
        Dim idx As New Dictionary(Of String, DataRow)
        For Each r As DataRow In rows.Rows
            Dim k As String = StepKey(unit, r("d") & "", r("t") & "")
            ' Each source row is added to the all-stores row of its step and to its own store's
            ' row.
            For Each wh As String In {"", Trim(r("whid") & "")}
                Dim n As DataRow = Nothing
                If Not idx.TryGetValue(k & "|" & wh, n) Then
                    n = t.NewRow : n("日期") = k : n("名稱") = k : n("倉庫代號") = wh : n("倉庫名稱") = If(wh = "", fw("全據點"), Trim(r("whn") & ""))
                    For Each c As String In {"銷售額", "退貨額", "人次", "回客數", "顧客數"} : n(c) = 0 : Next
                    t.Rows.Add(n) : idx(k & "|" & wh) = n
                End If
                ' The query fills amt with 0 on return rows and ret with 0 on sale rows, so each
                ' row adds to just one of the two totals.
                n("銷售額") += CDBL_X(r("amt")) : n("退貨額") += CDBL_X(r("ret"))
                ' Only sale rows count as visits. Sales without a customer code still count as
                ' visits but stay out of the returning-customer rate.
                If CDBL_X(r("ret")) = 0 Then
                    n("人次") += 1
                    Dim cu As String = Trim(r("cuid") & "")
                    If cu <> "" Then
                        n("顧客數") += 1
                        Dim sd As Date = Sql2Date(r("d"))
                        ' hist also holds the day of this very sale. The lower bound of at least 1
                        ' day keeps that day from making the visit a returning one. With dayFrom 0
                        ' and dayTo 30, earlier sale days 10 and 45 days back: only the one 10
                        ' days back qualifies.
                        If hist.ContainsKey(cu) AndAlso hist(cu).Any(Function(p) (sd - p).TotalDays >= Math.Max(1, dayFrom) AndAlso (sd - p).TotalDays <= dayTo) Then n("回客數") += 1
                    End If
                End If
            Next
        Next
        For Each n As DataRow In t.Rows
            ' Rates need every row's totals to be complete, hence this second pass. Example: 3
            ' returning customers out of 8 gives 37.5; sales of 1200 over 4 visits give 300 per
            ' visit.
            n("回客率") = If(n("顧客數") = 0, 0, Math.Round(n("回客數") * 100 / n("顧客數"), 2))
            n("客單價") = If(n("人次") = 0, 0, Math.Round(n("銷售額") / n("人次"), 2))
        Next
        ' This pass must come after the rates are computed, because 回客率_1 compares rates. It must
        ' also come before the removal below, which deletes the earlier steps looked up here.
        For Each n As DataRow In t.Rows
            Dim p As DataRow = Nothing
            idx.TryGetValue(PrevStepKey(unit, n("日期"), lym) & "|" & n("倉庫代號"), p)
            For Each c As String In {"銷售額", "退貨額", "人次", "回客率", "客單價"}
                ' Percent of the compared step: 150 now against 120 before gives 125. It is 0 when
                ' there is no compared row or that row's figure is 0.
                n(c & "_1") = If(p Is Nothing OrElse p(c) = 0, 0, Math.Round(n(c) * 100 / p(c), 2))
            Next
        Next
        ' Rows from the year before d1 were read only so the comparisons could find their steps.
        ' Every key format is zero-padded with the year first, so the text comparison keeps just
        ' the steps from d1's step on. Select returns an array, so rows can be removed while
        ' looping.
        For Each n As DataRow In t.Select("日期<'" & StepKey(unit, d1, "00:00").Replace("'", "''") & "'")
            t.Rows.Remove(n)
        Next
        Return t
    End Function

    ''' <summary>查詢: reads the sales and returns of the dates (and of the year before, for 上期比) and the customers' earlier sales, and shows the steps.</summary>
    Private Sub btnQry_Click(sender As Object, e As EventArgs) Handles btnQry.Click
        Dim d1 As String = TxtC01L.Text.Trim, d2 As String = TxtC01R.Text.Trim
        If Not IsDate(d1) OrElse Not IsDate(d2) Then MsgBox_fw("日期錯誤!!", MsgBoxStyle.OkOnly, "") : Exit Sub
        Try
            sub_FormLoadMose(True)
            lblloading.Visible = True : lblloading.Refresh()
            ' The query starts a year before d1, so both lym A and lym B find the compared steps
            ' of the first steps shown.
            Dim d0 As String = FormatDay(DateAdd(DateInterval.Year, -1, CDate(d1)), "yyyy/MM/dd")
            ' Sales (C10+C11) and returns (C15) are put into one row shape for StepTable, with 0
            ' in the other amount. The left join keeps rows whose store has no name.
            Dim rows As DataTable = SqlTableP(AdoConn1, "select a.C01 as d,a.C02 as t,a.C43 as whid,b.C01 as whn,a.C04 as cuid,a.C10+a.C11 as amt,0 as ret" &
                " from TBB009 a left join TBA106 b on a.C43=b.A01 where a.C01 between ? and ?" &
                " union all select a.C01,a.C02,a.C43,b.C01,a.C04,0,a.C15 from TBB009R a left join TBA106 b on a.C43=b.A01 where a.C01 between ? and ?", d0, d2, d0, d2)
            Dim hist As New Dictionary(Of String, List(Of Date))
            ' Customer history has no lower date bound, so the returning window may reach before
            ' the rows read above.
            For Each r As DataRow In SqlTableP(AdoConn1, "select distinct C04,C01 from TBB009 where C04<>'' and C01<=?", d2).Rows
                Dim cu As String = Trim(r(0) & "")
                If Not hist.ContainsKey(cu) Then hist(cu) = New List(Of Date)
                hist(cu).Add(Sql2Date(r(1)))
            Next
            Dim t As DataTable = StepTable(rows, hist, Comboymd.SelectedValue & "", ComboLym.SelectedValue & "", d1, CINT_X(txtD1.Text), CINT_X(txtD2.Text))
            ' Store code "" marks the all-stores rows (mydt1); the rest are per-store rows
            ' (mydt2).
            t.DefaultView.RowFilter = "倉庫代號=''" : mydt1 = t.DefaultView.ToTable
            t.DefaultView.RowFilter = "倉庫代號<>''" : mydt2 = t.DefaultView.ToTable
            ' After Reset the item tables have no columns, which makes subShowRP3 load them again
            ' for the new dates.
            mydt3_Item.Reset() : mydt3_Type.Reset()
            lblSMonth.Text = d1 : lblEMonth.Text = d2
            ' qry1 lets later option changes rerun the query and allows the items to be loaded.
            qry1 = True
            show_rp(mydt1.Rows.Count > 0)
            subShowRP(True)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            lblloading.Visible = False
            sub_FormLoadMose(False)
        End Try
    End Sub

    ''' <summary>Binds the steps (mydt1) to DataRepeater1 in the ComboSort order (lkSort the direction).</summary>
    Private Sub subShowRP(ByVal bolFirst As Boolean)
        ' ComboSort items are added untranslated, so its text matches a column name. Any other
        ' text leaves the order unchanged.
        If mydt1.Columns.Contains(ComboSort.Text) Then mydt1.DefaultView.Sort = ComboSort.Text & lkSort.Tag
        ' Copying the sorted view back into mydt1 makes the repeater's item indexes follow the
        ' displayed order.
        mydt1 = mydt1.DefaultView.ToTable
        DataRepeater1.DataSource = Nothing
        pri_Bind({LKPID, lblPname, lblA1, lblA2, lblA3, lblA4, lblA5, lblA1_1, lblA2_1, lblA3_1, lblA4_1, lblA5_1}, mydt1)
        DataRepeater1.DataSource = mydt1
        If bolFirst AndAlso mydt1.Rows.Count > 0 Then DataRepeater1.CurrentItemIndex = 0
        pri_ShowStep()
    End Sub

    Private Sub pri_Bind(ByVal ctrls() As Control, ByVal t As DataTable)
        Dim cols As New List(Of String) From {"日期", "名稱"}
        ' DataRepeater2's list starts with lblWHN_ID, so that list is bound to the store columns
        ' instead of the step columns. Controls and columns are paired by position: two key
        ' columns, the five figures, then the five _1 percentages.
        If ctrls(0) Is lblWHN_ID Then cols = New List(Of String) From {"倉庫代號", "倉庫名稱"}
        cols.AddRange(StepCols) : cols.AddRange(StepCols.Select(Function(c) c & "_1"))
        For i As Integer = 0 To ctrls.Length - 1
            ctrls(i).DataBindings.Clear()
            ctrls(i).DataBindings.Add("Text", t, cols(i))
        Next
    End Sub

    Private Function CurStep() As String
        If DataRepeater1.CurrentItemIndex < 0 OrElse DataRepeater1.CurrentItem Is Nothing Then Return ""
        ' LKPID is bound to 日期, so its text in the current item is the step key.
        Return DataRepeater1.CurrentItem.Controls(LKPID.Name).Text.Trim
    End Function

    ''' <summary>The stores of the current step (DataRepeater2) and its items at all stores.</summary>
    Private Sub pri_ShowStep()
        Dim k As String = CurStep()
        ' The filter is copied out and then cleared, so mydt2's own view stays unfiltered for the
        ' next step.
        mydt2.DefaultView.RowFilter = "日期='" & k.Replace("'", "''") & "'"
        Dim t As DataTable = mydt2.DefaultView.ToTable
        mydt2.DefaultView.RowFilter = ""
        DataRepeater2.DataSource = Nothing
        pri_Bind({lblWHN_ID, lblWHN, lblB1, lblB2, lblB3, lblB4, lblB5, lblB1_1, lblB2_1, lblB3_1, lblB4_1, lblB5_1}, t)
        DataRepeater2.DataSource = t
        ' all_hw makes CurWH return "" until a store is clicked.
        all_hw = True
        subShowRP3("")
        Label_SHOW.Text = k & fw(" 在 全據點 的狀況")
    End Sub

    ''' <summary>The items (ComboSaleType I) or item categories of the current step at store wh ("" all), in the ComboC137 order.</summary>
    Private Sub subShowRP3(ByVal wh As String)
        Dim byItem As Boolean = ComboSaleType.SelectedValue & "" = "I"
        Dim src As DataTable = If(byItem, mydt3_Item, mydt3_Type)
        ' Items or categories are loaded once per query, only after a query has run. The load uses
        ' the dates kept in lblSMonth/lblEMonth at query time, not the text boxes, which may have
        ' changed since.
        If src.Columns.Count = 0 AndAlso qry1 Then
            Dim msg As String = ""
            lblloading.Visible = True : lblloading.Refresh()
            If Not fun_storeItemorType(Comboymd.SelectedValue & "", lblSMonth.Text, lblEMonth.Text, If(byItem, "I", "T"), src, msg) Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
            lblloading.Visible = False
            ' Keeping the table means the next call with the same sale type skips the load.
            If byItem Then mydt3_Item = src Else mydt3_Type = src
        End If
        ' After a failed load the table still has no columns, and the list is left as it was.
        If src.Columns.Count = 0 Then Exit Sub
        ' Store "" selects the all-stores rows of the step.
        src.DefaultView.RowFilter = "日期='" & CurStep().Replace("'", "''") & "' and 倉庫代號='" & wh.Replace("'", "''") & "'"
        src.DefaultView.Sort = ComboC137.SelectedValue & lkC137.Tag
        Dim t As DataTable = src.DefaultView.ToTable
        src.DefaultView.RowFilter = ""
        DataRepeater3.DataSource = Nothing
        Dim ctrls() As Control = {LKPID_A, lblPname_A, lblC1, lblC1_1, lblC2, lblC2_1, lblC3, lblC3_1, lblC4, lblC5}
        Dim cols() As String = {"代號", "名稱", "銷售數", "銷售量比", "銷售金額", "銷售額比", "毛利", "毛利比", "缺貨", "補貨量"}
        For i As Integer = 0 To ctrls.Length - 1
            ctrls(i).DataBindings.Clear()
            ctrls(i).DataBindings.Add("Text", t, cols(i))
        Next
        DataRepeater3.DataSource = t
    End Sub

    Private Function CurWH() As String
        ' While all_hw is set the answer is "" (all stores), whichever store item is current.
        If all_hw OrElse DataRepeater2.CurrentItemIndex < 0 OrElse DataRepeater2.CurrentItem Is Nothing Then Return ""
        Return DataRepeater2.CurrentItem.Controls(lblWHN_ID.Name).Text.Trim
    End Function

    ''' <summary>Any click in a step, or another current step, shows its stores and items.</summary>
    Private Sub LabA1_Click(sender As Object, e As EventArgs) Handles DataRepeater1.Click, DataRepeater1.CurrentItemIndexChanged, LKPID.Click, lblPname.Click,
            LabA1.Click, LabA2.Click, LabA3.Click, LabA5.Click, lblA1.Click, lblA2.Click, lblA3.Click, lblA4.Click, lblA5.Click, Label11.Click
        If DataRepeater1.CurrentItemIndex < 0 Then Exit Sub
        If sender IsNot DataRepeater1 Then DataRepeater1.Focus()
        pri_ShowStep()
    End Sub

    ''' <summary>Any click in a store, or another current store, shows the step's items at that store.</summary>
    Private Sub lblWHN_Click(sender As Object, e As EventArgs) Handles DataRepeater2.Click, DataRepeater2.CurrentItemIndexChanged, lblWHN.Click,
            LabB1.Click, LabB2.Click, LabB3.Click, LabB5.Click, lblB1.Click, lblB2.Click, lblB3.Click, lblB4.Click, lblB5.Click, Label12.Click
        If DataRepeater2.CurrentItemIndex < 0 OrElse DataRepeater2.CurrentItem Is Nothing Then Exit Sub
        ' Clearing all_hw lets CurWH return this store, so later sort or type changes keep showing
        ' its items.
        all_hw = False
        Label_SHOW_ID.Text = CurWH()
        subShowRP3(Label_SHOW_ID.Text)
        Label_SHOW.Text = CurStep() & fw(" 在 ") & DataRepeater2.CurrentItem.Controls(lblWHN.Name).Text.Trim & fw(" 的狀況")
    End Sub

    ''' <summary>回客率: the days before a visit in which an earlier visit of the customer makes it a returning one.</summary>
    Private Sub LabA43_Click(sender As Object, e As EventArgs) Handles LabA43.Click, LabB4.Click
        panOut.Visible = True
        panOut.BringToFront()
    End Sub

    Private Sub btnOut2_Click(sender As Object, e As EventArgs) Handles btnOut2.Click
        ' The window needs dayFrom ≤ dayTo. Since the rate depends on it, the query reruns, but
        ' only if one has already run.
        If CINT_X(txtD1.Text) > CINT_X(txtD2.Text) Then MsgBox_fw("日期錯誤!!", MsgBoxStyle.OkOnly, "") : Exit Sub
        lblOutD.Text = CINT_X(txtD1.Text) & "~" & CINT_X(txtD2.Text)
        panOut.Visible = False
        If qry1 Then btnQry_Click(btnQry, EventArgs.Empty)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        panOut.Visible = False
    End Sub

    Private Sub Comboymd_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles Comboymd.SelectionChangeCommitted
        If qry1 Then btnQry_Click(btnQry, EventArgs.Empty)
    End Sub

    Private Sub ComboSort_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboSort.SelectionChangeCommitted, lkSort.LinkClicked
        If sender Is lkSort Then
            ' Each click flips the suffix between "" and " Desc", and the link text shows the new
            ' order.
            lkSort.Tag = If(lkSort.Tag & "" = "", " Desc", "")
            lkSort.Text = fw(If(lkSort.Tag = "", "排序A~Z", "排序Z~A"))
        End If
        ' Resorting only happens while results are shown.
        If DataRepeater1.Visible Then subShowRP(False)
    End Sub

    Private Sub ComboC137_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC137.SelectionChangeCommitted, ComboSaleType.SelectionChangeCommitted, lkC137.LinkClicked
        If sender Is lkC137 Then
            lkC137.Tag = If(lkC137.Tag & "" = "", " Desc", "")
            lkC137.Text = fw(If(lkC137.Tag = "", "排序A~Z", "排序Z~A"))
        End If
        ' CurWH keeps the chosen store, or all stores.
        If DataRepeater3.Visible Then subShowRP3(CurWH())
    End Sub

    Private Sub DataRepeater2_DrawItem(sender As Object, e As Microsoft.VisualBasic.PowerPacks.DataRepeaterItemEventArgs) Handles DataRepeater2.DrawItem
        ' Every drawn store label is painted silver first, then the current store's label is
        ' recoloured to mark it.
        e.DataRepeaterItem.Controls(lblWHN.Name).BackColor = Color.Silver
        If DataRepeater2.CurrentItem IsNot Nothing Then DataRepeater2.CurrentItem.Controls(lblWHN.Name).BackColor = UnLockColor
    End Sub

    Private Function ItemPic(ByVal code As String) As String
        ' The picture file has the item code after "Item" and no extension.
        Return Apppath & "\Image\Item" & code.Trim
    End Function

    ''' <summary>The item's picture (Image\Item + code) beside each item.</summary>
    Private Sub DataRepeater3_DrawItem(sender As Object, e As Microsoft.VisualBasic.PowerPacks.DataRepeaterItemEventArgs) Handles DataRepeater3.DrawItem
        Dim pic As PictureBox = e.DataRepeaterItem.Controls(PicItem_A.Name)
        Dim f As String = ItemPic(e.DataRepeaterItem.Controls(LKPID_A.Name).Text)
        pic.Image = Nothing
        ' Pictures are shown only for items, not categories, and only when the file exists.
        If ComboSaleType.SelectedValue & "" <> "I" OrElse Not File.Exists(f) Then Exit Sub
        Try
            ' Reading the bytes into memory keeps the image file from staying locked while the
            ' picture is shown; an unreadable file just leaves no picture.
            pic.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(f)))
        Catch ex As Exception
            pic.Image = Nothing
        End Try
    End Sub

    ''' <summary>The stock picture addresses of the current item (Panel1): by its code and by its name, at the chosen store.</summary>
    Private Sub DataRepeater3_CurrentItemIndexChanged(sender As Object, e As EventArgs) Handles DataRepeater3.CurrentItemIndexChanged
        If DataRepeater3.CurrentItemIndex < 0 OrElse DataRepeater3.CurrentItem Is Nothing Then Exit Sub
        Dim wh As String = CurWH()
        ' Both addresses carry the encoded user and the encoded code or name; the store parameter
        ' A03 is added only when a store is chosen.
        Dim u = Function(s As String) pubhttpRpMain & "3WebImage.ashx?" & String.Format("A01={0}&A02={1}", EnCode(PubMSCompUser), EnCode(s)) & If(wh = "", "", "&A03=" & EnCode(wh))
        TextBox1.Text = u(DataRepeater3.CurrentItem.Controls(LKPID_A.Name).Text.Trim)
        TextBox2.Text = u(DataRepeater3.CurrentItem.Controls(lblPname_A.Name).Text.Trim)
    End Sub

    Private Function CurItem() As String
        ' In category mode there is no item, so the item card, stock list and picture do nothing.
        If DataRepeater3.CurrentItemIndex < 0 OrElse DataRepeater3.CurrentItem Is Nothing OrElse ComboSaleType.SelectedValue & "" <> "I" Then Return ""
        Return DataRepeater3.CurrentItem.Controls(LKPID_A.Name).Text.Trim
    End Function

    ''' <summary>The item's card (frmItem reads the code from DataRepeater3).</summary>
    Private Sub LKPID_A_Click(sender As Object, e As EventArgs) Handles LKPID_A.Click
        If CurItem() = "" Then Exit Sub
        Dim f As New frmItem With {.Owner = Me}
        f.ShowDialog()
    End Sub

    ''' <summary>The item's stock list at the chosen store.</summary>
    Private Sub lblPname_A_Click(sender As Object, e As EventArgs) Handles lblPname_A.Click
        If CurItem() = "" Then Exit Sub
        Dim f As New prnItemList With {.Owner = Me}
        f.gHelp(CurItem(), CurWH(), "0")
    End Sub

    Private Sub PicItem_A_Click(sender As Object, e As EventArgs) Handles PicItem_A.Click
        DataRepeater3.Focus()
    End Sub

    Private Sub PicItem_A_DoubleClick(sender As Object, e As EventArgs) Handles PicItem_A.DoubleClick
        If CurItem() <> "" AndAlso File.Exists(ItemPic(CurItem())) Then frmLoadImage.gHelp(ItemPic(CurItem()))
    End Sub

    ''' <summary>After a change made from the dashboard (reload1), the query runs again on the same step.</summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The timer fires just once per enabling; reload1 decides whether anything needs to run.
        Timer1.Enabled = False
        If Not reload1 Then Exit Sub
        reload1 = False
        ' The query moves the current step back to the first one, so the old index is restored if
        ' that many steps still exist.
        main_index = DataRepeater1.CurrentItemIndex
        btnQry_Click(btnQry, EventArgs.Empty)
        If main_index < mydt1.Rows.Count Then DataRepeater1.CurrentItemIndex = main_index
    End Sub

    Private Sub TxtC01L_DoubleClick(sender As Object, e As EventArgs) Handles TxtC01L.DoubleClick, TxtC01R.DoubleClick
        Dim t As TextBox = sender
        ' Double-clicking a date box opens a date picker seeded with the current text.
        t.Text = ShowHelp.SelectDate(t.Text, "", False, False, False)
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked, LinkLabel3.LinkClicked
        Dim t As TextBox = If(sender Is LinkLabel1, TextBox1, TextBox2)
        ' An empty address, meaning no item has been made current yet, opens nothing.
        If t.Text <> "" Then GetWeb(t.Text, False)
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked, LinkLabel6.LinkClicked
        frmHelp.gHelp("N13", "", "")
    End Sub

    Private Sub LinkLabel5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Dim f As New FrmOption With {.Owner = Me, .auto_index = "3"}
        f.ShowDialog()
    End Sub

End Class
