''' <summary>
''' Lets the user enter invoice items in a grid and issue an invoice from them. The load handler
''' builds the grid as a delete-button column followed by item name, quantity and subtotal columns.
''' Each time the current cell changes, the subtotals are summed and split into a pre-tax amount and
''' tax, which are shown in labels. The confirm handler reads those labels, not the grid, when it
''' builds an insert into dbo.TBINVO inside a transaction on AdoConn1.
''' </summary>
Public Class frmDSInvoiceX

    Dim mydt As DataTable = New DataTable
    Dim mydt1 As DataTable = New DataTable
    Dim mydt2 As DataTable = New DataTable

    Dim myDataFlag As String = "1"

    Dim myprninvETeyp As String = "1"
    Dim myStr As String
    Dim aRets() As String = Nothing
    '-----------------------------------------
    'cBySuppID 我是為了配合多公司  所以  [客戶資料]會傳入  公司編號 
    Dim cBySuppID As String = ""

    Dim str備註 As String
    Dim formx As Form

    '=======================銷貨單 表頭資料==========================
    Const ColDel As Integer = 0 '項次
    Const ColC01 As Integer = 1
    Const ColC02 As Integer = 2
    Const ColC03 As Integer = 3
    '=======================銷貨單 表頭資料==========================
    Dim fang1 As String
    Dim ShowC17 As Boolean
    Dim prPrintStr As String = ""
    Dim mainFont As Font
    Dim mainFont1 As Font
    Dim mainFont2 As Font
    Dim tbx As DataTable = New DataTable
    Dim tby As DataTable = New DataTable
    Dim tbz As DataTable = New DataTable
    Dim GY As Boolean = False
    Dim InvoName As String
    Dim myprn_正本 As Boolean = True

    ''' <summary>
    ''' Recalculates all three totals from column 3. Empty or non-numeric subtotal cells are
    ''' skipped, so an empty grid gives 0 for every label.
    ''' </summary>
    Private Sub Sales(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellChanged
        Dim aTable As DataTable = New DataTable
        ' Declared as Int32, so the running sum is stored as a whole number after each addition.
        Dim aSumMoney As Int32
        For i As Integer = 0 To DataGridView1.RowCount - 1
            If IsNumeric(DataGridView1.Rows(i).Cells(3).Value & "") = True Then '3 小計金額
                aSumMoney = aSumMoney + DataGridView1.Rows(i).Cells(3).Value
            End If
        Next
        lbltotal.Text = RoundS(aSumMoney, 0).ToString

        ' The pre-tax amount is the total divided by 1.05 and then rounded. For example, 1050
        ' gives 1000.
        lblC06.Text = RoundS(aSumMoney / 1.05, 0).ToString

        ' Tax is taken as the remainder rather than computed separately, so pre-tax plus tax
        ' always equals the shown total. For example, a total of 1000 gives a pre-tax amount of
        ' 952 and tax of 48.
        lblC07.Text = RoundS(CDbl(lbltotal.Text) - CDbl(lblC06.Text), 0).ToString


    End Sub

    Private Sub frmDSInvoice_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        SetFontSize(Me)

        '-----------------
        Dim s1 As DataGridViewButtonColumn = New DataGridViewButtonColumn()
        s1.Name = "DL"
        With DataGridView1
            ' The button column is inserted first. Setting ColumnCount to 4 then appends three
            ' text columns after it, which keeps index 0 as the delete button the click handler
            ' depends on.
            .Columns.Insert(0, s1) '新增一個欄位在最前面
            .ColumnCount = 4
            .RowHeadersWidth = 25
            .Columns(1).HeaderText = "項目名稱"
            .Columns(2).HeaderText = "數量"
            .Columns(3).HeaderText = "小計金額"

            .Columns(0).Width = 25
            .Columns(1).Width = 250
            .Columns(2).Width = 80
            .Columns(3).Width = 80

            For i As Integer = 0 To .ColumnCount - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                ' Only quantity and subtotal get the numeric format. Sales and the confirm handler
                ' refer to these columns by index 2 and 3.
                If i = 2 OrElse i = 3 Then
                    .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                    .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End If
            Next

            '//底色為灰色 也可以設定其它顏色喔~~以下所有程式碼都不用動~~
            Dim odd As New DataGridViewCellStyle
            odd.BackColor = UnLockColor
            odd.SelectionBackColor = UnLockColor
            .RowsDefaultCellStyle = odd
        End With
        CheckBoxMail.Checked = True
        btn3IV.Text = "確認開立" & vbCrLf & "(Email)"


        ' The print-list option defaults from the global PuC279 flag. The confirm handler turns
        ' the checkbox state into aprnid.
        If PuC279 = "A" Then
            CheckBoxprnList.Checked = True
        Else
            CheckBoxprnList.Checked = False
        End If

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Clicking the button column removes that row at once, with no confirmation.
        Select Case e.ColumnIndex
            Case 0 '首行
                DataGridView1.Rows.RemoveAt(e.RowIndex)

        End Select

    End Sub

    Private Sub btn3IV_Click(sender As Object, e As EventArgs) Handles btn3IV.Click
        '-----------------------------
        For i As Integer = 0 To DataGridView1.RowCount - 1
            If DataGridView1.Rows(i).Cells(2).Value.ToString.Trim = "" Then
                DataGridView1.Rows(i).Cells(2).Value = "1"
            End If
            If DataGridView1.Rows(i).Cells(3).Value.ToString.Trim = "" Then
                DataGridView1.Rows(i).Cells(2).Value = "0"
            End If
        Next


        Dim aID As String
        Dim aprnid As String


        '----------
        If CheckBoxprnList.Checked = True Then
            aprnid = "1"
        Else
            aprnid = "0"
        End If

        Try
            ' The transaction is attached to the shared command before Get_Number receives
            ' AdoConn1, so the number request runs while the transaction is open.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            ' aID becomes the A01 key of the new invoice row.
            aID = Get_Number("TBINVO", "A01", 10, AdoConn1)

            Dim aSql As String

            '1.處理新增
            aSql = "insert into dbo.TBINVO ("
            aSql += "A01,"
            aSql += "C01,"
            aSql += "C02,"
            aSql += "C03,"
            aSql += "C05,"
            aSql += "C06,"
            aSql += "C07,"
            aSql += "C09,"
            aSql += "C10,"
            aSql += "C11,"
            aSql += "C12,"
            aSql += "C13,"
            aSql += "C14,"
            aSql += "C16,"
            aSql += "C17,"
            aSql += "C18,"

            aSql += ") values ("
            aSql &= SqlInsert(aID, False) & ","
            aSql &= SqlInsert(txtC01.Text.Trim, False) & ","
            aSql &= SqlInsert(TxtC02.Text.Trim, False) & ","
            aSql &= SqlInsert(txtC03.Text.Trim, False) & ","
            aSql &= SqlInsert("A", False) & ","
            ' The amounts come from the labels set by Sales, so they reflect the totals as of the
            ' last cell change.
            aSql &= SqlInsert(FormatRound(lblC06.Text.Trim, False, False), True) & ","
            aSql &= SqlInsert(FormatRound(lblC07.Text.Trim, False, False), True) & ","
            aSql &= SqlInsert(txtC09.Text.Trim, False) & ","
            aSql &= SqlInsert("Y", False) & ","
            aSql &= SqlInsert(txtC12.Text.Trim, False) & ","
            aSql &= SqlInsert(ctime7f, False) & ","
            aSql &= SqlInsert("1", True)
            aSql &= SqlInsert("5", True)
            aSql &= SqlInsert("none", False)
            aSql &= SqlInsert(PuWarehouse, False)

        Catch ex As Exception
            ' On any failure, the transaction is rolled back and the error is reported through
            ' ShowMsg.
            AdoConn1.objCmd.Transaction.Rollback()
            Err.Description = Err.Description
            ShowMsg(Me, ex, Err, "", False)
        End Try


    End Sub

End Class
