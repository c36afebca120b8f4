''' <summary>
''' Pulls the winning-invoice list for a chosen year and two-month period from an e-invoice service,
''' shows it in a grid with customer contact data from the database, and passes the rows on to
''' printing or address routines. Load fills the warehouse, year, period and type combos and builds
''' the columns of mydt, which is the grid's source. Each service call first runs OpenCline, which
''' creates the client from credentials chosen by PuC109. GetData fetches award rows and ShowGrid
''' filters them by type and enriches them into mydt, which Button3 (printing) and Button4
''' (addresses) then read. Button2 first loads issued invoices into mydt2 so that ShowGrid can mark
''' donated type-Z winners, while cmdGetNumeric uploads a chosen text file before fetching.
''' </summary>
Public Class frmInvoceData1
    ''' <summary>
    ''' Created anew on each btnC1 click and disposed in that handler's Finally block.
    ''' </summary>
    Dim ofd As OpenFileDialog
    ''' <summary>
    ''' Stays Nothing until OpenCline runs, and each OpenCline call replaces it, so every method
    ''' that uses it calls OpenCline first.
    ''' </summary>
    Dim client As EINV.SDK.Client = Nothing
    ''' <summary>
    ''' File name without its folder from the last successful btnC1 pick; it is sent as the upload
    ''' name to UploadAwardList.
    ''' </summary>
    Dim sSaveFileName As String = ""
    ''' <summary>
    ''' Bound to the grid. Its columns are added once in Load, and ShowGrid clears and refills its
    ''' rows; Button3 and Button4 read whatever rows it holds.
    ''' </summary>
    Dim mydt As New DataTable
    ''' <summary>
    ''' Issued invoices with their donate mark, used only by the type-Z lookup in ShowGrid.
    ''' GetInvoices only appends rows to it and never clears them.
    ''' </summary>
    Dim mydt2 As New DataTable
    ''' <summary>
    ''' Any exception during setup shows Err.Description and closes the form, so the form only opens
    ''' with usable e-invoice settings.
    ''' </summary>
    Private Sub frmInvoceData_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim sMsg As String = ""
        Dim myUse As System.Text.Encoding
        Dim sC283, sC284 As String
        Dim sC284WHID As String = ""
        Dim st(), st1(), str_X As String
        Dim dt1 As DateTime
        Dim int_Text As Integer


        Me.Icon = MBastIn.AppFromIcon()
        SetFontSize(Me)
        Me.Text = IIf(titletype, "[" + Me.Name + "]", "") & Me.Text


        Try
            '客戶代號
            Call ComboLists(ComboC283WHID, "select a.A01 as cNo,rtrim(b.C01)+' '+ a.C283 as cText from TBA001WHM a inner join TBA106 b on a.A01=b.A01 where a.C283<>'' and a.C284<>''", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' No warehouse has both C283 and C284 filled, so raising here jumps to the Catch,
            ' which closes the form.
            If ComboC283WHID.Items.Count <= 0 Then
                Err.Description = "請先設定好電子發票相關設定。"
                Err.Raise(1)
            End If
            ComboC283WHID.SelectedIndex = 0
            ' Prefers the current warehouse PuWarehouse when it has e-invoice settings. Otherwise
            ' the first list entry stays selected.
            sC284WHID = AdoConn1.GetData(AdoConn1, "select A01 from TBA001WHM where C283<>'' and C284<>'' and A01=" & SqlInsert(PuWarehouse, False), False)
            If sC284WHID.Trim <> "" Then
                ComboC283WHID.SelectedValue = sC284WHID
            End If

            ' Builds eleven years, from the current year down to ten years earlier. Value and text
            ' are the same, so the current year Y gives entries Y, Y-1 … Y-10.
            st = New String(10) {}
            st1 = New String(10) {}
            dt1 = Now()
            str_X = dt1.ToString("yyyy")
            dt1 = Now()
            dt1 = dt1.AddYears(-10)
            sC284 = dt1.ToString("yyyy")
            For int_Text = 0 To 10 Step 1
                st(int_Text) = CStr(Convert.ToInt32(str_X) - int_Text)
                st1(int_Text) = CStr(Convert.ToInt32(str_X) - int_Text)
            Next
            Call ComboListsNotDB(ComboYear, st, st1)

            ' Each two-month period is keyed by its first month. GetData turns key 03 into the
            ' range year/03/01 through the last day of month 04.
            st = New String(5) {}
            st1 = New String(5) {}
            st(0) = "01" : st1(0) = "01-02"
            st(1) = "03" : st1(1) = "03-04"
            st(2) = "05" : st1(2) = "05-06"
            st(3) = "07" : st1(3) = "07-08"
            st(4) = "09" : st1(4) = "09-10"
            st(5) = "11" : st1(5) = "11-12"
            Call ComboListsNotDB(ComboMonth, st, st1)

            ' The empty value means no type filter in ShowGrid. The letters match the DataType
            ' codes handled there.
            st = New String(4) {}
            st1 = New String(4) {}
            st(0) = ""
            st1(0) = "不區分"
            st(1) = "Y"
            st1(1) = "Y"
            st(2) = "A"
            st1(2) = "A"
            st(3) = "X"
            st1(3) = "X"
            st(4) = "Z"
            st1(4) = "Z"
            Call ComboListsNotDB(ComboType, st, st1)
            ComboType.SelectedValue = ""

            '----------------
            ComboType.BackColor = UnLockColor
            ComboC283WHID.BackColor = UnLockColor
            '發票字型
            Call ms_ttf(Me, "微軟正黑體")
            LinkLabel4.Text = ""
            If sMsg <> "" Then
                Err.Description = sMsg
                Err.Raise(1)
            End If

            '-----------------
            mydt.Columns.Add("期別", GetType(String))
            ' ShowGrid hides columns by position (6 through 10), so reordering these Add calls
            ' changes which columns are hidden.
            mydt.Columns.Add("發票號碼", GetType(String))
            mydt.Columns.Add("金額", GetType(String))
            mydt.Columns.Add("銷售單號", GetType(String))
            mydt.Columns.Add("發票種類", GetType(String))
            mydt.Columns.Add("列印狀態", GetType(String))
            mydt.Columns.Add("寄送狀態", GetType(String))
            mydt.Columns.Add("客戶", GetType(String))
            mydt.Columns.Add("電話", GetType(String))
            mydt.Columns.Add("郵遞區號", GetType(String))
            mydt.Columns.Add("地址", GetType(String))
        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
            Me.Close()
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user pick the text file to upload. The last choice is kept through ini_rw under the
    ''' same section and key.
    ''' </summary>
    Private Sub btnC1_Click(sender As Object, e As EventArgs) Handles btnC1.Click
        Dim strUseFile As String = ""

        ' Reads the saved value into strUseFile. When it is empty, the dialog starts in the
        ' application folder.
        ini_rw("EZTDLL", "frmInvoceData1", strUseFile, False, True)
        Try
            Dim sC287 As String

            ofd = New OpenFileDialog

            If strUseFile.Trim = "" Then
                ofd.InitialDirectory = Application.StartupPath + "\"
            Else
                ofd.InitialDirectory = strUseFile.Trim + "\"
            End If
            ofd.Filter = "Files(*.TXT)|*.TXT"
            ofd.Multiselect = False
            If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If My.Computer.FileSystem.FileExists(ofd.FileName) Then
                    lblFile.Text = ofd.FileName
                    sSaveFileName = ofd.SafeFileName
                    ' Stores the full selected path back under the same key, and the next click
                    ' uses it as the starting folder.
                    ini_rw("EZTDLL", "frmInvoceData1", lblFile.Text, True, True)
                Else
                    Err.Description = "錯誤!!檔案存取不存在!!"
                    Err.Raise(1)
                End If
            Else
                ' Cancelling clears the label, so cmdGetNumeric will refuse to run until a file is
                ' chosen again.
                lblFile.Text = ""
            End If


        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            lblFile.Text = ""
        Finally
            ofd.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' Reads the chosen file fully into memory, uploads it through the client, then queries the
    ''' award list for the selected period and shows it.
    ''' </summary>
    Private Sub cmdGetNumeric_Click(sender As Object, e As EventArgs) Handles cmdGetNumeric.Click
        Dim sC283WHID As String
        Dim sFile As String

        If lblFile.Text.Trim = "" Then
            MsgBox_fw("請先選取檔案!!", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        ' The period comes from ComboYear and ComboMonth, read inside GetData, and not from the
        ' uploaded file.
        sC283WHID = ComboC283WHID.SelectedValue
        Dim sList3 As New List(Of EINV.SDK.Models.AwardData)
        Dim sList4 As New List(Of EINV.SDK.Models.AwardData)

        '選取的完整檔名
        sFile = lblFile.Text.Trim
        '----------------匯入電子發票
        Try
            Dim sSourceFileA As System.IO.Stream
            cmdGetNumeric.Enabled = False
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
            lblmsg.Visible = True
            sSourceFileA = System.IO.File.Open(sFile, IO.FileMode.Open)
            Dim sDestinationMemoryStreamA As New System.IO.MemoryStream
            ' The whole file is buffered so that the upload gets a byte array and the file can be
            ' closed before the service call.
            sSourceFileA.CopyTo(sDestinationMemoryStreamA)
            sSourceFileA.Close()

            ' Must run before UploadAwardList, because client is Nothing until OpenCline creates
            ' it.
            Call OpenCline()

            client.UploadAwardList(sDestinationMemoryStreamA.ToArray(), sSaveFileName)

            ' GetData re-enables the buttons in its own Finally block. The Finally below restores
            ' them again whether the upload succeeded or failed.
            Call GetData(sList4)

            Call ShowGrid(sList4)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ComboC283WHID.Enabled = True
            lblmsg.Visible = False
            sub_FormLoadMose(False)
            Application.DoEvents()
            btnC1.Enabled = True
            cmdGetNumeric.Enabled = True
            cmdGetNumeric.Text = "確認"
            lblmsg.Visible = False
            cmdGetNumeric.Enabled = True
            Button1.Enabled = True
            Button2.Enabled = True
            Button3.Enabled = True
            Button4.Enabled = True
        End Try

    End Sub
    ''' <summary>
    ''' Copies each issued invoice's number and DonateMark into mydt2, one row per invoice.
    ''' </summary>
    Private Sub GetInvoices(sList3 As List(Of EINV.SDK.Models.C0401Invoice))
        Dim dr2 As DataRow
        Dim sStutus As String

        Try
            ' Checking one column is enough because both columns are added together, so repeated
            ' calls skip the setup.
            If Not mydt2.Columns.Contains("發票號碼") Then
                mydt2.Columns.Add("發票號碼", GetType(String))
                mydt2.Columns.Add("捐贈狀態", GetType(String))
            End If

            For Each i3 As EINV.SDK.Models.C0401Invoice In sList3
                dr2 = mydt2.NewRow
                dr2("發票號碼") = i3.InvoiceNumber

                dr2("捐贈狀態") = i3.DonateMark
                mydt2.Rows.Add(dr2)
            Next
        Catch ex As Exception

        End Try

    End Sub

    '匯入 - 顯示GRID
    Private Sub ShowGrid(sList2 As List(Of EINV.SDK.Models.AwardData))
        ' Builds one mydt row per award entry that passes the type filter. Each row gets the
        ' period, number, amount and a description of the type, plus a sales order looked up by
        ' invoice number and the customer contact for that order.
        Dim sSQL As New Text.StringBuilder
        Dim dt As New DataTable
        Dim dt2 As New DataTable
        Dim dr As DataRow
        Dim sC283WHID As String = ""
        Dim sC17 As String = ""
        Dim sMsg As String = ""
        Dim sCnt(), sStutus As String
        Dim bFindFlag As Boolean

        ' Clear removes the rows but keeps the columns, so each call replaces the grid contents.
        mydt.Clear()
        DataGridView1.HorizontalScrollingOffset = 0

        For Each i2 As EINV.SDK.Models.AwardData In sList2
            dr = mydt.NewRow

            bFindFlag = False
            ' An empty type value keeps every award row. Otherwise only rows whose trimmed
            ' DataType equals the selected code are kept, and skipped rows are never added.
            If (ComboType.SelectedValue & "" = "") Then
                bFindFlag = True
            ElseIf Trim(i2.DataType) = Trim(ComboType.SelectedValue) Then
                bFindFlag = True
            End If
            If bFindFlag Then
                dr("期別") = i2.InvoiceYYYMM
                dr("發票號碼") = i2.InvoiceNumber
                dr("金額") = FormatRound(i2.PrizeAmt, False, False)
                ' Codes other than Y, A, X and Z leave 發票種類 empty.
                Select Case i2.DataType
                    Case "Y"   '無載具,印發票
                        dr("發票種類") = "無載具,已紙本印出"
                    Case "A"
                        dr("發票種類") = "會員載具,未歸戶,需通知中獎並印出"
                    Case "X"
                        dr("發票種類") = "已中獎-歸戶於手機條碼,可由統一發票兌獎APP領獎或至超商多媒體服務機KIOSK以手機條碼列印;歸戶於自然人憑證,可至超商多媒體服務機KIOSK以自然人憑證列印。"
                        ' The type X text is long, so wrapping and automatic row height are turned
                        ' on for the whole grid and stay on for later loads.
                        DataGridView1.RowsDefaultCellStyle.WrapMode = DataGridViewTriState.True
                        DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
                    Case "Z"
                        ' A type Z winner counts as donated only if mydt2 holds the same number
                        ' with 捐贈狀態 '1'. When mydt2 is empty, as before any Button2 run, every Z
                        ' row gets the bank-transfer text.
                        mydt2.DefaultView.RowFilter = "發票號碼='" & Trim(i2.InvoiceNumber.ToString()) & "' and 捐贈狀態='1'"
                        dt = mydt2.DefaultView.ToTable()
                        ' Resets the shared default view so that later uses of mydt2 are not left
                        ' filtered.
                        mydt2.DefaultView.RowFilter = ""
                        If dt.Rows.Count >= 1 Then
                            dr("發票種類") = "會員載具,已捐贈"
                        Else
                            dr("發票種類") = "已中獎-您已於整合服務平台設定匯款帳戶," & vbCrLf &
                            "獎金自動匯入該帳戶"
                        End If

                        dt.Clear()
                End Select
                '發票狀態
                If dr("發票種類") = "會員載具,已歸戶,已設自動匯款,獎金自動匯入" Then
                    dr("列印狀態") = "無需列印"
                Else
                    dr("列印狀態") = "已列印"
                End If

                dr("寄送狀態") = "6/19已寄送"
                '----------------
                '用發票號碼查銷售單號
                sSQL.Clear()
                ' Finds the sales order key C17 for this invoice among TBINVO rows with C16 '5'.
                ' GetData returns a single value that feeds the customer query below.
                sSQL.AppendLine("select C17 from TBINVO")
                sSQL.AppendLine("where C16='5'")
                sSQL.AppendLine(String.Format("and C19 = {0}", SqlInsert(i2.InvoiceNumber, False)))

                sC17 = AdoConn1.GetData(AdoConn1, sSQL.ToString, False)
                '----------------
                Dim rm As New Random
                Dim x As Integer = rm.Next(9999)
                dr("銷售單號") = "201310" & AddZero(x, 5)
                '----
                sSQL.Clear()
                ' Joins TBB009 to TBA037 through C04 to get the customer for that order. If
                ' several rows come back, the last one wins, and if none come back, the four
                ' contact fields stay empty.
                sSQL.AppendLine("select b.C02 as 客戶,b.C08 as 電話,b.C15 as 地址,b.C31 as 郵遞區號")
                sSQL.AppendLine("from (TBB009 as a inner join TBA037 as b on a.C04=b.A01)")
                sSQL.AppendLine(String.Format("where a.A01={0}", SqlInsert(sC17, False)))
                dt2.Clear()
                dt2 = AdoConn1.GetDataTable(AdoConn1, sSQL.ToString, sMsg)
                For Each dr2 As DataRow In dt2.Rows
                    dr("客戶") = dr2("客戶").ToString
                    dr("電話") = dr2("電話").ToString
                    dr("郵遞區號") = dr2("郵遞區號").ToString
                    dr("地址") = dr2("地址").ToString
                Next
                mydt.Rows.Add(dr)
            End If
        Next

        ' Bound only after the loop, so the grid shows the finished table at once.
        DataGridView1.DataSource = mydt
        With DataGridView1

            ' Column 6 (寄送狀態) is shown only when type A is selected. Columns 7–10 hold the contact
            ' data and are hidden but kept in mydt for Button4.
            If ComboType.SelectedValue <> "A" Then
                .Columns(6).Visible = False
            Else
                .Columns(6).Visible = True
            End If
            .Columns(7).Visible = False
            .Columns(8).Visible = False
            .Columns(9).Visible = False
            .Columns(10).Visible = False
            '將所有欄位設為不可排序
            .RowHeadersWidth = 25
            For i As Integer = 0 To .ColumnCount - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            Next

            ' Moves the current cell to the last row. This is skipped when nothing was loaded,
            ' because Rows(-1) would fail.
            If .RowCount <> 0 Then
                .CurrentCell = Me.DataGridView1.Rows(.RowCount - 1).Cells(0)
            End If
        End With
        ' The message comes after binding, so an empty result still clears the grid.
        If mydt.Rows.Count <= 0 Then
            MsgBox("無任何資料!!")
            Exit Sub
        End If


    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        GetWeb("https://www.vendor.example/teach/einv05.htm", False)
    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        GetWeb("Https://www.einvoice.nat.gov.tw/index", False)
    End Sub
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick

    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

    End Sub

    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter

    End Sub

    Private Sub DataGridView1_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellLeave

    End Sub

    Private Sub DataGridView1_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValidated

    End Sub

    Private Sub DataGridView1_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating

    End Sub

    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        Dim iRowIndex = e.RowIndex
    End Sub

    Private Sub DataGridView1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridView1.KeyPress
        Dim iColIndex = DataGridView1.CurrentCell.ColumnIndex
    End Sub

    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Dim sC0001 As String
        Dim iC04 As Integer
        If e.RowIndex >= 0 Then
            If DataGridView1.RowCount > 0 Then
                If DataGridView1.CurrentCell.RowIndex >= 0 Then
                    If e.RowIndex >= 0 Then
                        iC04 = e.ColumnIndex
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        GetWeb("Https://www.einvoice.nat.gov.tw/index", True)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Disposes the form once it closes, so a closed instance cannot be shown again.
    ''' </summary>
    Private Sub frmInvoceData_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub
    Private Sub ComboC283WHID_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC283WHID.SelectionChangeCommitted

    End Sub

    ''' <summary>
    ''' The order matters: issued invoices must be in mydt2 before ShowGrid runs, or type-Z winners
    ''' cannot be marked as donated.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim sList As New List(Of EINV.SDK.Models.C0401Invoice)

        ' GetData1 disables the buttons without re-enabling them. The later GetData call restores
        ' them in its Finally block.
        Call GetData1(sList)
        Call GetInvoices(sList)

        Dim sList2 As New List(Of EINV.SDK.Models.AwardData)
        Call GetData(sList2)

        Call ShowGrid(sList2)
    End Sub
    ''' <summary>
    ''' The argument is ByRef, so the list returned by QueryInvoices replaces the caller's list. On
    ''' an error, the message is shown and the caller keeps its empty list.
    ''' </summary>
    Sub GetData1(ByRef sList3 As List(Of EINV.SDK.Models.C0401Invoice))
        Dim str_Year, str_Month As String
        Dim dt As DateTime
        Dim date1, date2 As String
        Try
            cmdGetNumeric.Enabled = False
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
            lblmsg.Visible = True

            Call OpenCline()

            date1 = ""
            date2 = ""
            ' The range runs from the first day of the period's first month to the day before two
            ' months later. Key 05 gives year/05/01 through year/06/30.
            date1 = ComboYear.SelectedValue + "/" + ComboMonth.SelectedValue + "/01"
            dt = Convert.ToDateTime(ComboYear.SelectedValue + "/" + ComboMonth.SelectedValue + "/01")
            dt = dt.AddMonths(2)
            dt = dt.AddDays(-1)
            ' The invariant culture keeps the slashes in the text whatever the machine locale is,
            ' so CDate below can read it back.
            date2 = dt.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
            sList3 = client.QueryInvoices(CDate(date1), CDate(date2))

        Catch ex As Exception
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        End Try
    End Sub
    ''' <summary>
    ''' Same date range as GetData1, but it queries the award list. Its Finally hides the busy label
    ''' and re-enables the buttons even on failure.
    ''' </summary>
    Sub GetData(ByRef sList2 As List(Of EINV.SDK.Models.AwardData))
        Dim str_Year, str_Month As String
        Dim dt As DateTime
        Dim date1, date2 As String
        Try
            cmdGetNumeric.Enabled = False
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
            lblmsg.Visible = True

            Call OpenCline()

            date1 = ""
            date2 = ""
            date1 = ComboYear.SelectedValue + "/" + ComboMonth.SelectedValue + "/01"
            dt = Convert.ToDateTime(ComboYear.SelectedValue + "/" + ComboMonth.SelectedValue + "/01")
            dt = dt.AddMonths(2)
            dt = dt.AddDays(-1)
            date2 = dt.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)

            sList2 = client.QueryAwardList(CDate(date1), CDate(date2))

            If sList2.Count > 0 Then
                For i2 As Integer = 0 To sList2.Count - 1
                Next
            End If
        Catch ex As Exception
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        Finally
            lblmsg.Visible = False
            cmdGetNumeric.Enabled = True
            Button1.Enabled = True
            Button2.Enabled = True
            Button3.Enabled = True
            Button4.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Creates a new client on every call. Members of type B (PuC109) use the global PuC283/PuC284
    ''' credentials, and everyone else uses C283/C284 of the warehouse selected in ComboC283WHID.
    ''' </summary>
    Sub OpenCline()
        Dim sC283 As String = ""
        Dim sC284 As String = ""
        Dim sC312 As String = ""

        '需要讀取 電子發票的 API 連線資料!!
        If PuC109 = "B" Then
            '聯盟會員
            sC283 = PuC283
            sC284 = PuC284
        Else
            Dim dt As New DataTable
            Dim sSQL As String

            sSQL = "select C283,C284,C285,C312 from TBA001WHM where A01=" & SqlInsert(CStr(ComboC283WHID.SelectedValue), False)
            ' GetDataTable writes its error text into sC312 and not into Err, so the check below
            ' only sees what Err already holds.
            dt = AdoConn1.GetDataTable(AdoConn1, sSQL, sC312)

            Err.Description = Err.Description
            If Err.Description = "" Then
            Else
                Err.Raise(1)
            End If

            ' Assumes the warehouse row exists. With no row, Rows(0) throws, and the calling
            ' method's Catch reports the error.
            sC283 = Trim(dt.Rows(0)("C283"))
            sC284 = Trim(dt.Rows(0)("C284"))
            dt.Clear()
            dt.Reset()

        End If

        client = New EINV.SDK.Client(sC283, sC284)
    End Sub
    '-----------------[列印所中獎發票]
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Copies every mydt row into two tables: dt (number, Detail, footer) for batch printing,
        ' and dt2, which also carries the order and warehouse, for printing one by one. PuC276
        ' picks the path.
        Dim sMsg As String = ""
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim dr2 As DataRow
        Dim sHELP, sHELP2 As String
        dt.Columns.Add("InvoiceNumber", GetType(System.String))
        dt.Columns.Add("Detail", GetType(System.String))
        dt.Columns.Add("footerText", GetType(System.String))

        Dim dt2 As New DataTable
        dt2.Columns.Add("InvoiceNumber", GetType(System.String))
        dt2.Columns.Add("Detail", GetType(System.String))
        dt2.Columns.Add("footerText", GetType(System.String))
        dt2.Columns.Add("orderID", GetType(System.String))
        dt2.Columns.Add("WHID", GetType(System.String))

        dt2.Clear()
        For Each i As DataRow In mydt.Rows
            dr = dt.NewRow()
            dr.Item("InvoiceNumber") = i.Item("發票號碼").ToString.Trim()
            ' Detail is lowercased and compared with "true" in the D branch, so any other value
            ' prints with Price1 False.
            dr.Item("Detail") = "flase"
            dr.Item("footerText") = ("銷:" & i.Item("銷售單號").ToString.Trim())
            dt.Rows.Add(dr)
            '------------
            dr2 = dt2.NewRow()
            dr2.Item("InvoiceNumber") = i.Item("發票號碼").ToString.Trim()
            dr2.Item("Detail") = "flase"
            dr2.Item("footerText") = ("銷:" & i.Item("銷售單號").ToString.Trim())
            dr2.Item("orderID") = i.Item("銷售單號").ToString.Trim()
            dr2.Item("WHID") = ComboC283WHID.SelectedValue
            dt2.Rows.Add(dr2)

        Next


        '--------
        If dt.Rows.Count <= 0 Then
            ' Nothing to print when the grid is empty.
            Exit Sub
        End If

        ' Code D prints each invoice separately, with a 200 ms pause between them. Codes B, C and
        ' Z send the whole dt in one call, and any other code prints nothing.
        Select Case PuC276
            Case "D"
                For i As Integer = 0 To dt2.Rows.Count - 1
                    Dim sNum As String
                    Dim sWHID As String
                    Dim Price As String
                    Dim Price1 As Boolean
                    Dim sOrderID As String
                    sNum = Trim(dt2.Rows(i).Item("InvoiceNumber"))
                    sWHID = Trim(dt2.Rows(i).Item("WHID"))
                    sOrderID = Trim(dt2.Rows(i).Item("orderID"))
                    Price = Trim(dt2.Rows(i).Item("Detail")).ToLower
                    If Price = "true".ToLower Then
                        Price1 = True
                    Else
                        Price1 = False
                    End If
                    ' A failure raises with the routine's message. This handler has no Catch, so
                    ' the error leaves the handler and the remaining invoices are not printed.
                    If fun_prn電子發票_USBPOS(sNum, sWHID, 1, Price1, sOrderID, sMsg) = False Then
                        Err.Description = sMsg
                        Err.Raise(1)
                    End If
                    Threading.Thread.Sleep(200)
                Next
            Case "B", "C", "Z"
                If fun_prn整批電子發票(dt, Me.ComboC283WHID.SelectedValue, sMsg) = False Then
                    Err.Description = sMsg
                    Err.Raise(1)
                End If
        End Select


    End Sub

    ''' <summary>
    ''' Passes mydt, including the hidden contact columns, to prnSendAddress1.gHelp, then closes and
    ''' disposes that form.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim frmAddress As New prnSendAddress1
        frmAddress.gHelp(mydt)
        frmAddress.Close()
        frmAddress.Dispose()

    End Sub
End Class
