' Maintains a list of point-redemption rules in table TBA136, shown in one DataGridView alongside
' product, combination-product and service names. The grid starts read-only. The edit button
' reloads it and unlocks it, and myDataFlag records which mode is active. In edit mode, clicking a
' name column opens a lookup, and typing in the numeric columns is checked before the value is
' accepted. Saving replaces the whole table inside one transaction: every row is deleted, each
' grid row that still has points is inserted with a newly numbered code, and then the grid is
' reloaded and locked again.
Imports System.Text
Public Class frmPhraseAll3
    ''' <summary>
    ''' Width and height from the first resize; later resizes are compared against this width.
    ''' </summary>
    Dim PrevResizeX As Long = 0, PrevResizeY As Long = 0
    ''' <summary>
    ''' 0 means browse mode and 2 means edit mode; the cell click, validation and key handlers do
    ''' nothing while it is 0.
    ''' </summary>
    Dim myDataFlag As Short = 0
    Dim intCol As Short 'datagridview1.width 切五份
    Dim mydt As New DataTable
    Dim mysRTSQL As String
    Dim myHand As String
    ''' <summary>
    ''' Column indexes follow the select list in ShowGrid (0 code, 1 points, 2 product code, 3
    ''' product name, 4 product top-up, 5–6 combination, 7 service code, 8 service name, 9 service
    ''' top-up, 10 stored value), so reordering that query means updating these too.
    ''' </summary>
    Dim ColC02N = 3 '用比對
    Dim ColC14N = 8 '用比對
    Dim ColC07 = 1 '用比對
    Dim ColC08 = 4 '用比對
    Dim ColC10 = 9 '用比對
    Dim ColC15 = 10 '用比對

    Private Sub frmPhraseAll3_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The form name appears in the caption only when Fun_Days.titletype is true.
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "")
        Me.Icon = MBastIn.AppFromIcon
        Call Fun_frmAuto.SetFontSize(Me)
        If PubleTest = True Then Me.WindowState = FormWindowState.Maximized
        ' Any failure while loading shows the message and closes the form instead of leaving a
        ' half-built grid.
        Try
            ShowGrid()
            Locks()
            SetButtons2(True)
            myDataFlag = 0

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False) : Me.Close()
        End Try
        ImeSet(Me, "DataGridViewTextBoxColumn", ImeMode.OnHalf, "", ImeMode.Disable)

    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub frmPhraseAll3_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub frmPhraseAll3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Minimizing reports a tiny size, which would otherwise shrink the grid to nothing.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        ' The first resize only records the size; later ones rescale the controls through
        ' SubAutoFromX when the width has moved more than 10 pixels from that recorded width.
        If PrevResizeX = 0 Then
            PrevResizeX = Me.Size.Width
            PrevResizeY = Me.Size.Height
        Else
            If Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
                Call Fun_frmAuto.SubAutoFromX(Me, PrevResizeX)
            End If
        End If
        DataGridView1.Height = Me.Size.Height - DataGridView1.Top - 60
        DataGridView1.Width = Me.Size.Width - 25
    End Sub
    Private Sub DataGridView1_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Clicking a column header gives row index -1, which has no data row to fill.
        If e.RowIndex < 0 Then Exit Sub '因為是button所以當header按下時會得到「-1」,就找不到資料...
        If myDataFlag = 0 Then Exit Sub '表示按修改鈕了
        Dim sRt() As String = Nothing
        Dim sRtF() As String = Nothing
        Dim isReturn As Boolean = False
        Dim dtMain As New DataTable
        Dim AA3Ret01 As String = ""
        Dim sSaleclass As String = ""
        Dim strSQLn As String = ""
        Dim strCodeName As String = ""
        Select Case e.ColumnIndex
            ' Clicking the product-name column (index 3) opens the item query; slots 1 and 2 of
            ' the returned array are written into the code and name columns of the clicked row.
            Case ColC02N
                Call Fun_App.itemqryhead(sRt, sRtF, isReturn, dtMain, Me, AA3Ret01, sSaleclass, False)
                DataGridView1.Item("兌換商品代碼", e.RowIndex).Value = sRt(1)
                DataGridView1.Item("兌換商品", e.RowIndex).Value = sRt(2)
            ' Clicking the service-name column (index 8) opens the sale-code help, and the name is
            ' then read from TBA015 by the chosen code. If the help returns false, the row is left
            ' as it was.
            Case ColC14N
                Dim fq As New frmDailySaleSaleCode
                isReturn = fq.gHelp(sRt, "1", "qry", False)
                If isReturn = True Then
                    strSQLn = "select C01 from TBA015 where A01=" & SqlInsert(sRt(0), False)
                    strCodeName = AdoConn1.GetData(AdoConn1, strSQLn, False)
                    DataGridView1.Item("兌換服務代碼", e.RowIndex).Value = sRt(0)
                    DataGridView1.Item("兌換服務", e.RowIndex).Value = strCodeName
                End If
        End Select
    End Sub
    Private Sub DataGridView1_CellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        '表示按修改鈕了
        If myDataFlag = 0 Then Exit Sub
        '沒輸入資料不寫檔
        If e.FormattedValue.ToString.Length = 0 Then Exit Sub
        ' The four numeric columns share one rule. A value IsNumeric_X rejects gets a row error
        ' text, the edit is cancelled so the old value comes back, and the message is shown. An
        ' empty value passes, so clearing the points is allowed.
        Select Case e.ColumnIndex
            Case ColC07
                If IsNumeric_X(e.FormattedValue.ToString) = False Then
                    Dim msg As String
                    msg = fw("錯誤!!" & "點數" & "，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView1.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    Me.DataGridView1.CancelEdit()
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
            Case ColC15
                If IsNumeric_X(e.FormattedValue.ToString) = False Then
                    Dim msg As String
                    msg = fw("錯誤!!" & "兌換儲值" & "，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView1.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    Me.DataGridView1.CancelEdit()
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
            Case ColC08
                If IsNumeric_X(e.FormattedValue.ToString) = False Then
                    Dim msg As String
                    msg = fw("錯誤!!" & "兌換商品補金額" & "，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView1.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    Me.DataGridView1.CancelEdit()
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
            Case ColC10
                If IsNumeric_X(e.FormattedValue.ToString) = False Then
                    Dim msg As String
                    msg = fw("錯誤!!" & "兌換服務補金額" & "，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView1.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    Me.DataGridView1.CancelEdit()
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
        End Select
    End Sub
    Private Sub DataGridView1_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        ' Only commit-time errors get a message, worded as a duplicate code. Because the event is
        ' handled, errors in other contexts are dropped silently.
        Select Case e.Context
            Case DataGridViewDataErrorContexts.Commit
                MsgBox_fw("錯誤!!代號請勿重複!!", MsgBoxStyle.OkOnly, "")
                Exit Sub
        End Select
    End Sub
    ''' <summary>
    ''' Browse mode: the grey text marks the grid as read-only, and the new-row line is removed.
    ''' </summary>
    Private Sub Locks()
        DataGridView1.DefaultCellStyle.ForeColor = Color.DimGray
        DataGridView1.DefaultCellStyle.SelectionForeColor = Color.DimGray
        DataGridView1.ReadOnly = True
        DataGridView1.AllowUserToAddRows = False
        Call sub_ListBox1msg()

    End Sub
    Private Sub UnLocks()
        DataGridView1.DefaultCellStyle.ForeColor = Color.Black
        DataGridView1.DefaultCellStyle.SelectionForeColor = Color.Black
        DataGridView1.ReadOnly = False
        ' Every column except the hidden code column becomes editable; codes are regenerated on
        ' save.
        DataGridView1.Columns(0).ReadOnly = True 'false現在只是代號column位置不給更改而已
        ' The blank last row lets the user append a new rule.
        DataGridView1.AllowUserToAddRows = True

    End Sub
    Private Sub ShowGrid()

        ' Clearing the table first keeps a reload from appending duplicate rows.
        mydt.Clear()
        myHand = " Select a.A01 as 代碼,"
        myHand += "a.C07 as 點數,"
        myHand += "a.C02 兌換商品代碼,b.C01 as 兌換商品,a.C08 as 兌換商品補金額,"
        myHand += "a.C13 as 兌換組合商品代碼,c.C01 as 兌換組合商品,"
        myHand += "a.C14 as 兌換服務代碼,d.C01 as 兌換服務,a.C10 as 兌換服務補金額,"
        myHand += "a.C15 as 兌換儲值"

        Dim sBuf As String
        sBuf = myHand
        ' The inner join to TBA011 means a rule is listed only when its C02 matches a product. The
        ' left joins keep rules that have no combination or service match. A combination name is
        ' found only where c.C51 is 'Y' and c.C17 is empty.
        sBuf += " from (((TBA136 as a join TBA011 as b on a.C02=b.A01) "
        sBuf += " left join TBA011 as c on a.C13=c.A01 and c.C51='Y' and c.C17='') "
        sBuf += " left join TBA015 as d on a.C14=d.A01) "
        sBuf += " where 1=1 "

        sBuf += " order by a.C07,a.A01  "

        mysRTSQL = sBuf
        AdoConn1.objCmd.CommandText = mysRTSQL
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt)
        '使用msaccess tca011 是以 A01 相join,所以會為 ’DR5A02’ 格式的 code,若是要用排序程式必須再改切割規則,否則code中的 ’DR5A02’ 會排序為 ’DR 5A 02’ 三個欄位
        mydt.PrimaryKey = New DataColumn() {mydt.Columns("A01")}

        myRS.DataSource = mydt
        myRS.ResetBindings(False)

        DataGridView1.Width = Me.Width - 10
        DataGridView1.Height = Me.Height - DataGridView1.Top - 35
        ' The grid is bound to the same DataTable that the save loop reads from, so edits in the
        ' grid are what get inserted.
        DataGridView1.DataSource = myRS.DataSource
        With Me.DataGridView1
            intCol = RoundS(DataGridView1.Width / 5, 0)  '設定寬度為DataGridView1的1/5
            ' The code column stays hidden while browsing and editing; cmdUpdate shows it.
            .Columns(0).Visible = False
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).Width = 100
            .Columns(3).Width = 200
            .Columns(8).Width = 200

            ' Sorting is turned off for every column so the display keeps the query order by
            ' points and then code.
            For i As Integer = 0 To .ColumnCount - 1
                '不可Glid Sort
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Dim ColIdx = i
                Select Case ColIdx
                    ' The clickable name columns are left-aligned.
                    Case ColC02N, ColC14N
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    ' Points, the two top-up amounts and stored value (indexes 1, 4, 9, 10) take
                    ' the shared numeric format and are centered.
                    Case 1, 4, 9, 10
                        .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case Else
                End Select

            Next
        End With
        Call fw_gridhand(Me.DataGridView1)
        Call sub_ListBox1msg()
    End Sub
    ''' <summary>
    ''' 控制按鈕是否要顯示
    ''' </summary>
    ''' <param name="bVal"></param>
    ''' <remarks></remarks>
    Private Sub SetButtons2(ByVal bVal As Boolean, Optional ByVal WithQuest As Boolean = False, Optional ByVal WithSelect As Boolean = False, Optional ByVal WithReport As Boolean = False)
        'datagrid只留關閉及更新
        cmdFirst.Enabled = False
        cmdPrevious.Enabled = False
        cmdNext.Enabled = False
        cmdLast.Enabled = False
        cmdAdd.Visible = False '這功能不許用
        cmdEdit.Visible = bVal '首頁是True,按更新之後改為False
        cmdCancel.Visible = Not bVal '首頁是False,按更新之後改為True
        cmdUpdate.Visible = Not bVal '顯示數字SaveRec ; 鈕
        cmdDelete.Visible = False '不許刪除

        cmdFirst.Visible = False
        cmdPrevious.Visible = False
        cmdNext.Visible = False
        cmdLast.Visible = False

        If WithSelect Then
            CSelect.Visible = bVal
        Else
            CSelect.Visible = False
        End If
        If WithQuest Then
            Cquest.Visible = bVal 'Datagrid1 顯示數字 DataSearch ; 的鈕
        Else
            Cquest.Visible = False 'Datagrid1 顯示數字 DataSearch ; 的鈕
        End If
        cmdClose.Visible = bVal
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

    End Sub
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            Call sub_ListBox1msg()
            ' The flag is set before reloading so the click and validation handlers are already
            ' active once the grid unlocks. If setup fails it goes back to 0.
            myDataFlag = 2
            ShowGrid()
            UnLocks() '可以更新狀態
            Call SetButtons2(False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False) : myDataFlag = 0
            Exit Sub
        End Try
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        '不更新,再顯示資料
        Try
            ' Reloading from the database throws away every unsaved grid edit.
            myDataFlag = 0
            ShowGrid()
            Call SetButtons2(True)
            Locks()

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            Exit Sub
        End Try
    End Sub
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Dim StrExc As String = ""
        Dim i As Integer = 0

        Dim sbString As New StringBuilder

        Try
            ' Selecting a cell in the last row moves focus off the cell being edited, and EndEdit
            ' then commits it to mydt before the rows are read.
            DataGridView1.Columns(0).Visible = True '更新時將代號欄位顯示
            DataGridView1.Item(0, DataGridView1.RowCount - 1).Selected = True
            DataGridView1.EndEdit() '使結束目前正在編輯的cell

            Try
                ' The delete and all inserts share one transaction, so a failure partway through
                ' leaves the previous table intact after rollback.
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
                TL1.Visible = True
                TL1.Refresh()
                Dim rGrid As DataGridView = Me.DataGridView1


                'do delete
                StrExc = " Delete From TBA136 "
                AdoConn1.objCmd.CommandText = StrExc
                AdoConn1.objCmd.ExecuteNonQuery()


                'read and do insert
                TL1.Text = fw("處理中...") & (i + 1).ToString
                TL1.Refresh()
                ' Rows whose points are blank are skipped. Since the whole table was deleted
                ' first, clearing the points deletes a rule.
                For i = 0 To mydt.Rows.Count - 1
                    '如果沒資料就不需insert
                    If mydt.Rows(i)("點數").ToString.Trim = "" Then Continue For
                    '取code
                    Dim sCode As String
                    ' This finds the highest code among five-character A01 values that pass the
                    ' numeric check. Right-padding the text with '00000' before sorting makes text
                    ' order match numeric order.
                    StrExc = " Select TOP 1 A01 From TBA136 "
                    StrExc += " where len(rtrim(A01))=5 "
                    StrExc += " and " & MLogin.Ft_Isnumeric("A01", True) & " order by right('00000'+rtrim(right(A01,5)),5) desc"
                    sCode = Fun_GetData(AdoConn1, StrExc, False)
                    ' Right after the delete the table is empty, so the first saved row gets
                    ' 10000. Each later row reads back the previous insert; for example, 10000 is
                    ' found and the next row gets 10001. Codes are therefore renumbered from 10000
                    ' in grid order on every save.
                    If sCode.Trim = "" Then  '新的一個
                        sCode = "10000"
                    Else
                        Dim iEndL As Integer = 5
                        Dim iBegL As Integer = 0
                        Dim iFillL As Integer
                        iFillL = sCode.Trim.Length
                        ' The last five characters plus one are passed to AddZero with the length
                        ' of the code found.
                        sCode = AddZero(CDbl(Strings.Right(sCode.Trim, iEndL - iBegL)) + 1, iFillL - iBegL)
                    End If

                    ' All sixteen columns are written. Fields the grid does not show get fixed
                    ' values: C01, C03, C05 and C12 are empty, C04 is 'A', C09 is 'N', and C06 and
                    ' C11 are 0.
                    StrExc = " insert into TBA136 (A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15) Values("
                    StrExc += SqlInsert(sCode, False) & ","
                    StrExc += "'',"
                    StrExc += SqlInsert(mydt.Rows(i)("兌換商品代碼"), False) & ","
                    StrExc += "'',"
                    StrExc += "'A',"
                    StrExc += "'',"
                    StrExc += "0,"
                    ' Points are rounded to a whole number before insertion.
                    StrExc += SqlInsert(RoundS(mydt.Rows(i)("點數") & "", 0), True) & ","
                    StrExc += SqlInsert(mydt.Rows(i)("兌換商品補金額"), True) & ","
                    StrExc += "'N',"
                    StrExc += SqlInsert(mydt.Rows(i)("兌換服務補金額"), True) & ","
                    StrExc += "0,"
                    StrExc += "'',"
                    StrExc += SqlInsert(mydt.Rows(i)("兌換組合商品代碼"), False) & ","
                    StrExc += SqlInsert(mydt.Rows(i)("兌換服務代碼"), False) & ","
                    StrExc += SqlInsert(mydt.Rows(i)("兌換儲值"), True) & ")"
                    AdoConn1.objCmd.CommandText = StrExc
                    AdoConn1.objCmd.ExecuteNonQuery()
                    TL1.Text = fw("處理中...") & (i + 1).ToString
                    TL1.Refresh()
                Next

                AdoConn1.objCmd.Transaction.Commit()
                Call ShowGrid()
            Catch ex As Exception
                ' Rollback undoes the delete as well. The error is then raised again through Err
                ' so the outer handler reports it.
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Description = Err.Description
                Err.Raise(1)
            End Try

            Call ShowGrid()

            Call Locks() 'Sub Locks 編輯鎖住
            Call SetButtons2(True)
            myDataFlag = 0


        Catch ex As Exception

            ' A message containing 索引鍵 is a key conflict and gets the duplicate-code explanation;
            ' anything else uses the standard error display.
            If InStr_fw(Err.Description, "索引鍵") <> 0 Then
                MsgBox_fw("您所輸入的資料，其中有代碼是為重覆，無法存檔" & strNewLine2 & _
                          "00001~00004是系統內定碼，請勿使用或變更。", MsgBoxStyle.OkOnly, "")
            Else
                ShowMsg(Me, ex, Err, "", False)
            End If
            ' After any failure the form goes back to browse mode and reloads what is now in the
            ' database.
            Call cmdCancel_Click(cmdCancel, System.EventArgs.Empty)
            Exit Sub
        Finally
            ' The progress label is hidden whether the save succeeds or fails.
            TL1.Visible = False
            TL1.Refresh()
        End Try
    End Sub
    Private Sub DataGridView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridView1.KeyPress
        If myDataFlag = 0 Then Exit Sub
    End Sub
    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp(Me.Name, "", "")
    End Sub
    Private Sub sub_ListBox1msg()
        Dim msg2 As String
        ' Reminds the user that clearing the points of a row deletes it on save.
        msg2 = fw("( 清空點數即可刪除 )")
        TL.ForeColor = Color.Black
        TL.Text = msg2
    End Sub

End Class
