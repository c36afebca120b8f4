''' <summary>
''' A modal lookup dialog for receivable bills. gHelp fills the shared DataTable from the caller's
''' query, binds it to the grid through myRS and blocks on ShowDialog. Meanwhile, Load sets up the
''' filter controls and Button1 rebuilds a filtered query that refills the same table. A
''' double-click on a data row marks a choice and closes the form. gHelp then copies that row's
''' fields and the filters held in the my… fields back into the caller's arrays, and disposes the
''' form.
''' </summary>
Public Class frmbillreceivableQuest
    ''' <summary>
    ''' Set to True only by the double-click handler. It decides whether gHelp copies anything back
    ''' and is the function's result.
    ''' </summary>
    Dim lReturn As Boolean = False 'return
    Dim aReturn() As String  '回傳所選資料列所有欄位一維陣列(for Tab1用)
    Dim cRDayL As String '日期區間左
    Dim cRDayR As String '日期區間右
    Dim strKW As String  '關鍵字
    Dim cRStore As String '據點
    Dim mydt As New DataTable
    Dim my起始日期 As String = "" '備查詢條件用
    Dim my終止日期 As String = "" '備查詢條件用
    Dim my目前狀況 As String = "" '備查詢條件用
    Dim my倉庫代號 As String = "" '備查詢條件用
    Dim my託收銀行 As String = "" '備查詢條件用
    ''' <summary>
    ''' Starts as "B" (receipt-date mode) but is overwritten from ckDate.Tag in Load and after each
    ''' successful search.
    ''' </summary>
    Dim my日期區分 As String = "B" '備查詢條件用


    Public Function gHelp(ByVal cHname As String, ByVal rStr As String, _
    ByVal cFname() As String, ByVal rColLen() As Double, _
    ByRef aRet() As String, ByRef aSelFlag() As String, ByVal byWHID As String) As Boolean

        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & cHname 'cHname是傳入視窗名稱,標題
        Try
            ' Stored before ShowDialog because the Load handler, which runs inside ShowDialog,
            ' uses it to preselect ComboC27.
            my倉庫代號 = byWHID
            mydt.Clear()
            'Data into DataTable
            AdoConn1.objCmd.CommandText = rStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)

            ' If the caller's query returns duplicate A01 values, setting the key throws, and the
            ' Catch block reports it.
            mydt.PrimaryKey = New DataColumn() {mydt.Columns("A01")} '定義欄位A01為唯一值,不可重複
            'Bind bindingsource to datatable
            myRS.DataSource = mydt  '將mydt的資料指定給myRS
            myRS.ResetBindings(False)

            'show to datagridview
            DataGridView1.Width = Me.Width - 10   '設定datagridview的寬度等於表單寬度
            DataGridView1.Height = Me.Height - DataGridView1.Top - 35  '設定datagridview的高度等於表單高度
            DataGridView1.DataSource = myRS.DataSource
            DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor '設定datagridview選取的顏色

            With DataGridView1
                Dim colPW As Short
                Dim j As Integer
                colPW = RoundS(DataGridView1.Width / UBound(cFname), 0)

                ' Element 0 of cFname is skipped, so grid column j takes cFname(j+1). With
                ' cFname(0..7), columns 0..6 get headers 1..7. In the Button1 query, index 2 is
                ' C02 (hidden) and index 6 is C08 (numeric format).
                For j = 0 To UBound(cFname) - 1 Step 1
                    .Columns(j).HeaderText = cFname(j + 1) '取出欄名,0rowy為號碼,故j+1<-找中文欄位名   設定顯示的中文欄位名稱
                    .Columns(j).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells  '自動設定寬度
                    '7/2 是數值者
                    If j = 6 Then
                        .Columns(j).DefaultCellStyle.Format = PubNumericGrid    '數字格式
                    End If
                    '7/2 是隱藏欄位者
                    If j = 2 Then
                        .Columns(j).Visible = False   '隱藏欄位
                    End If
                Next

                '自定訂序
                If .Tag = "" Then
                    fw_gridhand(DataGridView1) '自定訂序
                End If
            End With

            ' Blocks until the form closes. The Load, search, date-picker and double-click
            ' handlers all run during this call.
            Me.ShowDialog() '視窗為對話方式

            If lReturn Then '若lreturn為true
                ' Fills aRet(1) to aRet(UBound) from the current row and leaves aRet(0) untouched.
                ' Concatenating with "" turns DBNull fields into empty strings.
                For index = 0 To UBound(aRet) - 1 '將所選資料列的所有欄位,存入aRet
                    aRet(index + 1) = myRS.Current(index) & ""
                Next
                ' Slots 2 to 7 receive the last applied filters, which are either Load's defaults
                ' or the last search that found rows.
                aSelFlag(2) = my起始日期 '備查詢條件用
                aSelFlag(3) = my終止日期 '備查詢條件用
                aSelFlag(4) = my目前狀況 '備查詢條件用
                aSelFlag(5) = my託收銀行 '備查詢條件用
                aSelFlag(6) = my倉庫代號 '備查詢條件用
                aSelFlag(7) = my日期區分 '備查詢條件用

            End If

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' The form is disposed on every path, so each lookup needs a new instance. The result
            ' is read from the field after disposal.
            mydt.Dispose()
            Me.Dispose()
        End Try
        Return lReturn  '回傳布林值

    End Function

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If DataGridView1.RowCount > 0 Then
            ' A double-click on the header (RowIndex -1) closes the form without a selection, so
            ' gHelp returns False.
            If e.RowIndex >= 0 Then
                myRS.Position = e.RowIndex  '選擇datagridview的某一列,將位置記錄在bindingsource
                lReturn = True
            End If
            Me.Close()

        End If
    End Sub



    Private Sub frmbillreceivableQuest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 視窗最上Icon--start--
        Me.Icon = AppFromIcon()
        '--end--
        SetFontSize(Me) '設定字型(設定檔帶入)
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text '顯示目前作業視窗
        '限定某些TextBox的型別是Number or 英數字
        ImeSet(Me, "TextBox", System.Windows.Forms.ImeMode.OnHalf, "", System.Windows.Forms.ImeMode.Disable)
        '組對應的下拉
        ComboLists(ComboC27, fun_ComboWarehouseTSQL(""), "ADD", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        '等於my倉庫代號
        ComboC27.SelectedValue = my倉庫代號
        '組對應的下拉
        ComboLists(ComboC12, "select A01 as cNO,rtrim(C01)+' '+C02 as cText from TBA166 order by A01", "不區分", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        '不區分
        ComboC12.SelectedValue = ""
        '組對應的下拉
        Dim selectionTag(1), selectionName(1) As String
        ' A fixed status list, with A for cashed and E for not yet cashed. It defaults to E.
        selectionTag(0) = "A"
        selectionName(0) = "兌現"
        selectionTag(1) = "E"
        selectionName(1) = "尚未兌現"
        ComboListsNotDB(ComboC11, selectionTag, selectionName)
        '未兌現
        ComboC11.SelectedValue = "E"
        '日期區間-起始的背景色
        TxtC02L.BackColor = SelectColor
        '日期區間-結束的背景色---開始---
        TxtC02R.BackColor = SelectColor
        'pub_查詢日期定義(C01欄位, 前幾個月, 間隔天數, TxtC02L, TxtC02R)
        pub_查詢日期定義("a.C01", -1, 1, TxtC02L, TxtC02R)
        '日期區間-結束的背景色----結束----
        my起始日期 = TxtC02L.Text '備查詢條件用
        my終止日期 = TxtC02R.Text '備查詢條件用
        my目前狀況 = ComboC11.SelectedValue '備查詢條件用
        my託收銀行 = ComboC12.SelectedValue '備查詢條件用
        my倉庫代號 = ComboC27.SelectedValue '備查詢條件用
        my日期區分 = ckDate.Tag '備查詢條件用
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '------開始抓DATATABLE--

        Dim cSQL, cSQL2 As String


        ' cSQL2 holds the FROM, WHERE and ORDER BY text shared by this one-row probe and the full
        ' query below.
        cSQL = " Select top 1 a.A01"
        cSQL2 = " From ((TBB161 a"
        cSQL2 = cSQL2 & " left join TBA166 as b on a.C12=b.A01)"
        cSQL2 = cSQL2 & " left join TBA140 as c on a.C29=c.A01)"

        cSQL2 = cSQL2 & " Where 1=1 "
        ' The date range applies only when both ends are filled. Tag "B" filters on a.C01, and any
        ' other tag filters on a.C03. Single quotes are doubled inside the literals.
        If TxtC02L.Text.Trim <> "" And TxtC02R.Text.Trim <> "" Then
            If ckDate.Tag = "B" Then
                cSQL2 = cSQL2 & " and a.C01 between '" & Replace(TxtC02L.Text.Trim, "'", "''") & "' and '" & Replace(TxtC02R.Text.Trim, "'", "''") & "' "
            Else
                cSQL2 = cSQL2 & " and a.C03 between '" & Replace(TxtC02L.Text.Trim, "'", "''") & "' and '" & Replace(TxtC02R.Text.Trim, "'", "''") & "' "
            End If
        End If
        '-- 目前狀況
        '--- 開始 ---
        If ComboC11.SelectedValue <> "" Then
            cSQL2 = cSQL2 & " and a.C11='" & Replace(ComboC11.SelectedValue & "", "'", "''") & "' "
        End If
        '--- 結束--
        '-- 託收銀行
        '--- 開始 ---
        If ComboC12.SelectedValue <> "" Then
            cSQL2 = cSQL2 & " and a.C12='" & Replace(ComboC12.SelectedValue & "", "'", "''") & "' "
        End If
        '--- 結束--
        '-- 據點代號
        '--- 開始 ---
        If ComboC27.SelectedValue <> "" Then
            cSQL2 = cSQL2 & " and a.C27='" & Replace(ComboC27.SelectedValue & "", "'", "''") & "' "
        End If
        '--- 結束--

        cSQL2 = cSQL2 & " order by a.A01 desc,a.C01 desc "

        '--- 結束 ---
        '抓a.A01當做popup 視窗的KEY
        AdoConn1.objCmd.CommandText = cSQL & cSQL2
        ' With no matching row the probe returns nothing. A message is shown, and the grid and
        ' stored filters keep their previous contents.
        If CStr(AdoConn1.objCmd.ExecuteScalar) Is Nothing Then  '若查無資料
            '找不到資料
            '請重先選擇查詢條件〈以確定搜尋資料的資料片〉
            MsgBox_fw(LanguageText(1297, ""), MsgBoxStyle.OkOnly, LanguageText(1298, ""))
            Exit Sub
        End If
        '備查詢條件用
        my起始日期 = TxtC02L.Text '備查詢條件用
        my終止日期 = TxtC02R.Text '備查詢條件用
        my目前狀況 = ComboC11.SelectedValue '備查詢條件用
        my託收銀行 = ComboC12.SelectedValue '備查詢條件用
        my倉庫代號 = ComboC27.SelectedValue '備查詢條件用
        my日期區分 = ckDate.Tag '備查詢條件用

        mydt.Clear()

        ' This column order fixes which grid columns gHelp hid (index 2) and formatted as numbers
        ' (index 6).
        cSQL = " Select a.A01,a.C01,a.C02,a.C03,b.C01 as C12Name,a.C15,a.C08 "
        With AdoConn1
            .objCmd.CommandText = cSQL & cSQL2
            .objAdapt.SelectCommand = .objCmd
            .objAdapt.Fill(mydt)
        End With
        'Bind bindingsource to datatable
        myRS.DataSource = mydt
        myRS.ResetBindings(False)
        '------結束抓DATATABLE--

    End Sub

    Private Sub TxtC02L_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC02L.DoubleClick
        ' The date picker opens only when the box is editable and replaces its text with the
        ' picked value.
        If Not TxtC02L.ReadOnly Then
            TxtC02L.Text = SelectDate(TxtC02L.Text, "", False, False, False) '日期選擇器
        End If
    End Sub
    Private Sub TxtC02R_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC02R.DoubleClick
        If Not TxtC02R.ReadOnly Then
            TxtC02R.Text = SelectDate(TxtC02R.Text, "", False, False, False) '日期選擇器
        End If
    End Sub

    Private Sub ckDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckDate.CheckedChanged
        ' Checked sets Tag "B" so Button1 filters on a.C01. Unchecked sets "A", which filters on
        ' a.C03.
        If ckDate.Checked Then
            ckDate.Text = fw("收票日期")
            ckDate.Tag = "B"
            ckDate.ForeColor = Color.Black
        Else
            ckDate.Text = fw("兌現日期")
            ckDate.Tag = "A"
            ckDate.ForeColor = Color.Black
        End If
    End Sub
End Class
