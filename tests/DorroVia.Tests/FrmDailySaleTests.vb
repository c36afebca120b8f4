' Drives the sale, POS and seat-map forms through reflection on their private fields and handlers:
' each test puts state in place (mydt3, mySeats, myDataFlag, the text boxes), calls one handler,
' then reads back what it wrote. Fun_Days.AdoConn1 and any PuC setting a test changes are shared
' globals, so each is saved first and restored in Finally. Message boxes and help pages are caught
' by a DialogCloser, and assertions compare its Seen list in order. The seat tests run OpenSeats,
' then Seats, then Click, in that order, because a seat handler reads mySeats at the moment it
' runs.
Imports Xunit
Imports DorroVia

' The sale screens frmDailySale, frmDailySalePOSEZ and its seat map frmDailySalePOSEZOpen: goods entry, cash, item price, time limit,
' the POS lookup of scanned goods, and the seat map's refresh, numbering and seat actions; run through the forms' own code, no
' database is needed: where a screen sends SQL, ClassDB has a command but no connection (NoServer); Mono's OleDb throws as soon
' as the statement is set in CommandText, so each statement stops there and the exception's stack trace names the routine that sent it.
Public Class FrmDailySaleTests
    ''' <summary>
    ''' The handlers and fields reached here (Sub_新增一筆交易, mySeats, the Load handler) are private
    ''' instance members, so they need these flags.
    ''' </summary>
    Private Const NonPublicInstance As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic

    <Fact>
    Public Sub Sale_goods_entry_switches_between_barcode_and_code()
        ' The box keeps its mode in Tag: B once ticked, A once cleared, so both directions are
        ' checked on the same form.
        Using f As New frmDailySale
            Dim cb As CheckBox = Box(f, "CheckBox2")
            cb.Checked = True
            Assert.Equal("B", cb.Tag)
            cb.Checked = False
            Assert.Equal("A", cb.Tag)
        End Using
    End Sub

    <Fact>
    Public Sub Sale_zero_cash_amount_takes_the_rest_and_clears_the_other()
        Using f As New frmDailySale
            ' With 300 in TxtC13 and 200 in TxtC25, double-clicking the zero cash box puts 300 +
            ' 200 = 500 into TxtC12 and zeroes TxtC25.
            Box(f, "TxtC13").Text = "300" : Box(f, "TxtC25").Text = "200" : Box(f, "TxtC12").Text = "0"
            ' The handler is private, so it is invoked with the text box as sender, the same pair
            ' of arguments the DoubleClick event would pass.
            f.GetType().GetMethod("TxtC12_DoubleClick", Flags).Invoke(f, New Object() {Box(f, "TxtC12"), EventArgs.Empty})
            Assert.Equal(500.0, CDbl(Box(f, "TxtC12").Text))
            Assert.Equal("0", Box(f, "TxtC25").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Sale_new_item_price_resets_the_discount_and_gives_the_amount_and_total()
        Using f As New frmDailySale
            Dim t As New DataTable
            ' The columns are added in the form's order so that the positional Rows.Add below
            ' fills them by index.
            For Each c As String In {"G2D", "G2Image", "C01", "C01Name", "C02", "Unit", "C03", "C04", "C06", "G9", "G10", "C07", "C08", "C10", "C05", "C05Name", "kindid", "staffp", "C11", "C12"}
                t.Columns.Add(c)
            Next
            ' Quantity C02 is 2 at price C03 250, with C04 at 0 and C06 at 90; the change should
            ' reset C06 to 100, set C04 to 2 × 250 = 500 and carry 500 into the total TxtC10.
            t.Rows.Add("DL", "", "P1", "Tea", "2", "", "250", "0", "90")
            f.GetType().GetField("mydt3", Flags).SetValue(f, t)
            ' The value is 1S because the field is a Short, and FieldInfo.SetValue does not narrow
            ' an Integer to fit it.
            f.GetType().GetField("myDataFlag", Flags).SetValue(f, 1S)
            ' The event names the price column ItemColC03 on row 0, so the handler recomputes that
            ' row as if the price had just been typed.
            Run(f, "DataGridView2_CellValueChanged", Box(f, "DataGridView2"), New DataGridViewCellEventArgs(frmDailySale.ItemColC03, 0))
            Assert.Equal(100.0, CDbl(t.Rows(0)("C06")))
            Assert.Equal(500.0, CDbl(t.Rows(0)("C04")))
            Assert.Equal(500.0, Fun_App.CDBL_X(Box(f, "TxtC10").Text))
        End Using
    End Sub

    <Fact>
    Public Sub Pos_time_limit_runs_from_now_for_the_minutes_keyed()
        Using f As New frmDailySalePOSEZ
            ' Keying 90 puts the end label exactly 90 minutes after the start label; clearing the
            ' box blanks the end label.
            Box(f, "TxtTime").Text = "90"
            Dim start As Date = CDate(Box(f, "LabelT20TIME").Text), ends As Date = CDate(Box(f, "LabelT20TIMEend").Text)
            Assert.Equal(90.0, (ends - start).TotalMinutes)
            Box(f, "TxtTime").Text = ""
            Assert.Equal("", Box(f, "LabelT20TIMEend").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Pos_scanned_goods_are_looked_up_as_goods_not_as_a_service()
        Dim keep = Fun_Days.AdoConn1
        Fun_Days.AdoConn1 = NoServer()
        Try
            Using f As New frmDailySalePOSEZ
                Dim add = f.GetType().GetMethod("Sub_新增一筆交易", NonPublicInstance)
                ' The call is made by reflection, so its exception comes wrapped in
                ' TargetInvocationException and the real one is in InnerException; the arguments
                ' are the connection, the single scanned code P001, False and an empty string.
                Dim ex = Assert.ThrowsAny(Of Reflection.TargetInvocationException)(Sub() add.Invoke(f, New Object() {Fun_Days.AdoConn1, New String() {"P001"}, False, ""}))
                ' The trailing " (" makes the pattern match SaleItemAdd and not a longer name; the
                ' next line then rules out SaleItemAdd2.
                Assert.Matches("Fun_AppSale\.SaleItemAdd \(", ex.InnerException.StackTrace)
                Assert.DoesNotContain("SaleItemAdd2", ex.InnerException.StackTrace)
            End Using
        Finally
            Fun_Days.AdoConn1 = keep
        End Try
    End Sub

    <Fact>
    Public Sub Pos_item_panel_adds_each_pick_to_the_sale_and_hides_when_closed()
        Dim keep = Fun_Days.AdoConn1, keepC203 = Fun_Days.PuC203, keepC260 = Fun_Days.PuC260
        ' POS_PU_OPEN is forced to False before the test and again in Finally, so neither an
        ' earlier nor a later test sees the panel flagged open.
        Fun_Days.AdoConn1 = NoServer() : Fun_Days.PuC203 = "A" : Fun_Days.PuC260 = "" : Fun_Days.POS_PU_OPEN = False
        ' The panel is found through Application.OpenForms rather than created in the Using, so
        ' Finally disposes it.
        Dim panel As frmDailySaleSaleCode2 = Nothing
        Try
            Using pos As New frmDailySalePOSEZ, closer As New DialogCloser
                pos.Show()
                ' A line of I1 on the sale: one more I1 picked alone raises its quantity there.
                Dim sale As DataTable = Lines("C01", "C02", "C12")
                sale.Rows.Add("I1", "1", "")
                pos.GetType().GetField("mydt3", NonPublicInstance).SetValue(pos, sale)
                Dim grid As DataGridView = Ctl(Of DataGridView)(pos, "DataGridView2")
                grid.DataSource = sale
                ' OnDoubleClick is protected on Control, so it is reached by reflection to raise
                ' TxtIn's DoubleClick.
                Dim doubleClick = Sub() GetType(Control).GetMethod("OnDoubleClick", Flags).Invoke(Box(pos, "TxtIn"), {EventArgs.Empty})
                doubleClick()
                ' Single fails the test if the double-click opened no panel, or more than one.
                panel = Application.OpenForms.OfType(Of frmDailySaleSaleCode2).Single
                Assert.True(panel.Visible)
                Assert.Same(pos, panel.Owner)
                ' Picking I1 alone with ButtonOK raises row 0's quantity from 1 to 2, and the
                ' panel stays up for further picks.
                PickRows(panel, Rows({"A01", "C01", "C51"}, {"I1", "Pen", ""}), "ButtonOK", 0)
                Assert.Equal(2.0, CDbl(grid.Rows(0).Cells("C02").Value))
                Assert.True(panel.Visible)
                ' Close hides this panel instead of ending it: the same instance is shown again by
                ' the second double-click.
                panel.Close()
                Assert.False(panel.Visible)
                doubleClick()
                Assert.True(panel.Visible)
            End Using
        Finally
            If panel IsNot Nothing Then panel.Dispose()
            Fun_Days.AdoConn1 = keep : Fun_Days.PuC203 = keepC203 : Fun_Days.PuC260 = keepC260 : Fun_Days.POS_PU_OPEN = False
        End Try
    End Sub

    <Fact>
    Public Sub Seat_map_refresh_stops_and_says_why_when_the_seats_cannot_be_read()
        Using f As New frmDailySalePOSEZOpen, pos As Form = f.frmDailySalePOSEZ1
            Run(f, "Timer2_Tick", f, EventArgs.Empty)
            ' The timer is read from the private field _Timer2, since the test needs its Enabled
            ' state after the tick.
            Dim timer2 As Timer = CType(f.GetType().GetField("_Timer2", Flags).GetValue(f), Timer)
            Assert.False(timer2.Enabled)
            Assert.NotEqual("讀取資料中........", Box(f, "LabLoadmsg").Text)
        End Using
    End Sub

    ''' <summary>The seat screen as it opens: areas from page 1, area 01 chosen. Its own POS screen (frmDailySalePOSEZ1, whose TimerCH
    ''' runs from the start) is disposed with it in each test.</summary>
    Private Shared Function OpenSeats() As frmDailySalePOSEZOpen
        Dim f As New frmDailySalePOSEZOpen
        ' The Load handler is called directly, without showing the form, which lays out the areas
        ' and area 01.
        f.GetType().GetMethod("frmDailySalePOSEZOpen_Load", NonPublicInstance).Invoke(f, New Object() {f, EventArgs.Empty})
        Return f
    End Function
    ''' <summary>
    ''' One handler such as btnAPu_Click or a001_Click serves several buttons and tells them apart
    ''' by sender, so the named button is passed as sender.
    ''' </summary>
    Private Shared Sub Click(ByVal f As Form, ByVal handler As String, ByVal button As String)
        f.GetType().GetMethod(handler, NonPublicInstance).Invoke(f, New Object() {Box(f, button), EventArgs.Empty})
    End Sub
    ''' <summary>
    ''' Builds the occupied-seat table in mySeats: one row per taken seat code, each with the same
    ''' start time in C02 and 0 in C03.
    ''' </summary>
    Private Shared Sub Seats(ByVal f As Form, ByVal ParamArray taken() As String)
        Dim t As New DataTable
        For Each c As String In {"A01", "C01", "C02", "C03"}
            t.Columns.Add(c)
        Next
        For Each s As String In taken
            t.Rows.Add(s, "", "2026/01/01 10:00", "0")
        Next
        f.GetType().GetField("mySeats", NonPublicInstance).SetValue(f, t)
    End Sub

    <Fact>
    Public Sub Seat_numbers_follow_the_area_and_the_page()
        Dim keep = Fun_Days.AdoConn1
        Fun_Days.AdoConn1 = NoServer()
        Try
            Using f As frmDailySalePOSEZOpen = OpenSeats(), pos As Form = f.frmDailySalePOSEZ1
                ' Page 2's first area button shows area 09, so the area page holds eight areas.
                Click(f, "btnAPu_Click", "btnAPd")
                Assert.Equal("2", Box(f, "Lb1").Text)
                Assert.Equal("區域 09", Box(f, "b01").Text)
                ' Two steps back from page 2 still leave page 1, so paging back stops at the first
                ' page.
                Click(f, "btnAPu_Click", "btnAPu")
                Click(f, "btnAPu_Click", "btnAPu")
                Assert.Equal("1", Box(f, "Lb1").Text)
                ' b03 picks area 03, and btnTPd then turns its seats to page 2, shown in both
                ' Label3 and Label5.
                Click(f, "b01_Click", "b03")
                Click(f, "btnAPu_Click", "btnTPd")
                Assert.Equal("2", Box(f, "Label3").Text)
                Assert.Equal("2", Box(f, "Label5").Text)
                CType(Box(f, "RadioButton2"), RadioButton).Checked = True
                ' On page 2 of area 03, a001 is seat 03-026: with 25 seats a page, the first
                ' button of page 2 is seat 26.
                Seats(f, "03-026")
                Click(f, "a001_Click", "a001")
                Assert.Equal("03-026", Box(f, "lflgtable").Text)
            End Using
        Finally
            Fun_Days.AdoConn1 = keep
        End Try
    End Sub

    <Fact>
    Public Sub Seat_actions_check_the_seats_before_they_reach_the_table()
        Dim keep = Fun_Days.AdoConn1
        Fun_Days.AdoConn1 = NoServer()
        Try
            Using f As frmDailySalePOSEZOpen = OpenSeats(), pos As Form = f.frmDailySalePOSEZ1
                ' Each call reads LabLoadmsg afresh, since every seat action reports its outcome
                ' there.
                Dim said = Function() Box(f, "LabLoadmsg").Text
                Seats(f, "01-001", "01-002")
                CType(Box(f, "RadioButton2"), RadioButton).Checked = True
                ' In RadioButton2's mode, the first seat picked must be taken; 01-003 is free, so
                ' it is refused and nothing is picked.
                Click(f, "a001_Click", "a003")
                Assert.Equal("請先點選有客人的位置", said())
                ' 01-001 is taken, so it becomes the picked seat shown in lflgtable.
                Click(f, "a001_Click", "a001")
                Assert.Equal("01-001", Box(f, "lflgtable").Text)
                ' The second seat must be free: taken 01-002 is refused.
                Click(f, "a001_Click", "a002")
                Assert.Equal("位置已有客人: 01-002", said())
                ' Picking 01-001 and then free 01-003 passes both checks, so the action goes on to
                ' the database; the connection's error is shown and the picked seat is cleared.
                Click(f, "a001_Click", "a001") : Click(f, "a001_Click", "a003")
                Assert.Equal("OleDb is not implemented.", said())
                Assert.Equal("", Box(f, "lflgtable").Text)
                ' In RadioButton4's mode the second seat must be taken, so free 01-003 is refused
                ' after 01-001.
                CType(Box(f, "RadioButton4"), RadioButton).Checked = True
                Click(f, "a001_Click", "a001") : Click(f, "a001_Click", "a003")
                Assert.Equal("位置沒有客人: 01-003", said())
                ' RadioButton5's mode acts on one seat, which must be free: 01-002 is refused,
                ' while 01-004 goes on to the database.
                CType(Box(f, "RadioButton5"), RadioButton).Checked = True
                Click(f, "a001_Click", "a002")
                Assert.Equal("位置已有客人: 01-002", said())
                Click(f, "a001_Click", "a004")
                Assert.Equal("OleDb is not implemented.", said())
            End Using
        Finally
            Fun_Days.AdoConn1 = keep
        End Try
    End Sub

    <Fact>
    Public Sub Sale_import_checks_each_row_of_its_sample_sheet_and_lists_and_marks_the_rows_that_fail()
        ' A new file name for each run, so runs never share a sheet; Finally deletes it.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "SaleSheet" & Guid.NewGuid.ToString("N") & ".xlsx")
        Dim xl As Object = Nothing
        ' The DailySale.xlsx template beside the test binaries gets one bad row 3: an unknown
        ' staff name in F, text in G (運費), a positive H (折扣) and an unknown payment code in P.
        Assert.True(Fun_Excel.PubOpenExcel(xl, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Excel", "DailySale.xlsx")))
        Dim ws As Object = xl.Worksheets(1)
        ws.Range("A3").Value = "2026/01/05" : ws.Range("F3").Value = "Amy"
        ws.Range("G3").Value = "abc" : ws.Range("H3").Value = "20" : ws.Range("P3").Value = "00001"
        ' SaveAs and Quit release the workbook before the form opens the file itself.
        xl.ActiveWorkbook.SaveAs(file) : xl.Quit()
        Dim keep = Fun_Days.AdoConn1
        Fun_Days.AdoConn1 = NoServer()
        Try
            Using f As New frmDailySaleInput, closer As New DialogCloser
                Box(f, "lblFile").Text = file
                ' lblErr counts the failed rows (1 here), and List2's first entry gives Excel row
                ' 3 followed by all four reasons.
                Run(f, "btnIn_Click", f, EventArgs.Empty)
                Assert.Equal("1", Box(f, "lblErr").Text)
                Dim said As String = CType(Box(f, "List2"), ListBox).Items(0).ToString
                Assert.StartsWith("Excel行號 3：", said)
                For Each reason As String In {"系統內並無建立該服務員: Amy", "折扣 請輸入負數", "運費 請輸入數值", "系統內並無建立該收款方式: 00001"}
                    Assert.Contains(reason, said)
                Next
                ' The reasons are also written into Q3 of the sheet left open in Fun_Excel.X1,
                ' which Finally quits.
                Assert.Contains("系統內並無建立該服務員: Amy", Fun_Excel.X1.Worksheets(1).Range("Q3").Value & "")
                Assert.Contains("資料來源有誤，請先更正後，再重新匯入!!", closer.Seen)
            End Using
        Finally
            Fun_Days.AdoConn1 = keep
            ' Quit is guarded so that a workbook already closed neither hides the test's own
            ' failure nor skips the file delete.
            Try : Fun_Excel.X1.Quit() : Catch : End Try
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub Sale_import_enters_each_previewed_sale_and_saves_it_by_update_which_can_refuse_it()
        Dim keep = Fun_Days.AdoConn1, keepC757 = Fun_Days.PuC757
        Fun_Days.AdoConn1 = NoServer() : Fun_Days.PuC757 = "B"
        Try
            Using sale As New frmDailySale, closer As New DialogCloser
                ' Two previewed sales with empty goods and service tables; the form is given no
                ' staff to issue them under.
                Dim dtO As DataTable = Lines("編號", "銷售日期", "顧客代號", "顧客", "服務員", "運費", "折扣", "交易備註", "顧客付款方式")
                dtO.Rows.Add("1", "2026/01/05", "C1", "Amy", "E1", "60", "-10", "first", "00001")
                dtO.Rows.Add("2", "2026/01/06", "", "", "", "0", "0", "second", "00001")
                Dim notSaved As String = ""
                ' Update refuses both sales, so 0 comes back, and notSaved gives each sale's note
                ' followed by its reason, in order.
                Assert.Equal(0, sale.pub_ExcelSaleSave(dtO, Lines("編號", "商品代碼"), Lines("編號", "服務代碼"), "", notSaved))
                Assert.Matches("^first請選擇打單人員。(\r?\n)+second請選擇打單人員。", notSaved)
            End Using
        Finally
            Fun_Days.AdoConn1 = keep : Fun_Days.PuC757 = keepC757
        End Try
    End Sub

    <Fact>
    Public Sub Pos_seat_menu_opens_the_help_of_each_item_and_points_need_a_customer()
        Using f As New frmDailySalePOSEZ, closer As New DialogCloser
            ' Each menu item opens one help page, and the pages are asserted in click order, so
            ' one swapped link fails the test.
            Dim items = {"位置設定ToolStripMenuItem1", "位置教學打單ToolStripMenuItem", "位置教學換位ToolStripMenuItem", "位置教學拆位ToolStripMenuItem",
                         "位置教學併位ToolStripMenuItem", "位置教學保留ToolStripMenuItem", "消費時間限制ToolStripMenuItem", "提醒ToolStripMenuItem1"}
            For Each name As String In items
                ' Menu items are reached through their private underscored fields.
                CType(Field(f, "_" & name), ToolStripMenuItem).PerformClick()
            Next
            ' Backslashes become slashes before GetFileName, so a Windows-style path yields its
            ' file name on Mono too.
            Dim pages = closer.Seen.Select(Function(x) IO.Path.GetFileName(x.Replace("\", "/"))).ToArray
            Assert.Equal({"P-04.htm", "P-02.htm", "P-02-1.htm", "P-02-2.htm", "P-02-3.htm", "P-02-4.htm", "P-02-5.htm", "P-02-6.htm"}, pages)
            ClickLink(f, "LinkLabC70")
            ' 抵扣積點 without a customer stops at the screen's own message box (frmMsgBox), before the points are read.
            Assert.Equal(items.Length + 1, closer.Seen.Count)
        End Using
    End Sub
End Class
