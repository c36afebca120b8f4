' Lets the user pick outstanding advance-payment receipts and refund them to customers by cash or
' remittance in one database transaction. gHelp or gHelpshow shows the form modally. On load it
' fills the location, bank and refund-type lists, and a location passed to gHelpshow triggers an
' immediate ShowGrid. ShowGrid refills the shared mydt table, keyed on A01, and binds it to the
' grid through myRS; clicking column 0 toggles a row's SValue between "V" and blank. Button1
' refunds every row marked "V", commits, and sets the flags that the opening functions return.
Imports System.Text
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports EZSI.ST
Public Class frmAdvanceRecCash
    ''' <summary>
    ''' Rows loaded by ShowGrid; its A01 primary key lets CellClick find the data row from the key
    ''' in grid column 1, and its SValue column holds the selection mark that Button1 reads.
    ''' </summary>
    Private mydt As New DataTable
    ''' <summary>
    ''' Result returned by gHelp: cleared when gHelp starts and set True after a marked row is
    ''' refunded.
    ''' </summary>
    Dim myleOK As Boolean = False
    Dim muupOK As Boolean = False
    ''' <summary>
    ''' Location handed in by gHelpshow; when it is not blank, the load handler selects it and runs
    ''' ShowGrid without waiting for the query button.
    ''' </summary>
    Private myWhID As String = ""
    ''' <summary>
    ''' Shows the form modally and returns whether a refund ran during that session; the form is
    ''' disposed in Finally, so an instance can be shown only once.
    ''' </summary>
    Public Function gHelp(ByVal cHname As String) As Boolean
        Try
            myleOK = False
            Me.ShowDialog()
        Catch ex As Exception
        Finally
            Me.Dispose()
        End Try
        Return myleOK
    End Function
    ''' <summary>
    ''' Same as gHelp, but it first stores the location that the load handler uses to preselect and
    ''' query, and it returns muupOK instead.
    ''' </summary>
    Public Function gHelpshow(ByVal byWhID As String) As Boolean
        Try
            myWhID = byWhID
            muupOK = False
            Me.ShowDialog()
        Catch ex As Exception
        Finally
            Me.Dispose()
        End Try
        Return muupOK
    End Function

    Private Sub frmbillreceivableCash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = MBastIn.AppFromIcon
        SetFontSize(Me)
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & fw("退款顧客")
        Dim sqlStr As String = ""
        Dim PuWarehouseID1 As String

        ' The location list starts at the user's default PuWarehouse; when PuC109 is "B" the
        ' picker is hidden, otherwise PuWarehouseNoLock decides whether it can be changed.
        ComboLists(ComboC27, fun_ComboWarehouseTSQL(""), "ADD")
        ComboC27.SelectedValue = PuWarehouse
        If PuC109 = "B" Then
            ComboC27.Visible = False
            LabC27.Visible = False
        End If
        If PuC109 <> "B" Then
            ComboC27.Enabled = PuWarehouseNoLock
        End If

        ComboC27.BackColor = UnLockColor
        ComboType.BackColor = UnLockColor
        TxtC37.BackColor = UnLockColor

        '銀行
        sqlStr = String.Format(" select A01 from TBA166 where C06={0}", SqlInsert(ComboC27.SelectedValue))
        ' Reads the A01 of the TBA166 row whose C06 matches the selected location, so the bank
        ' list can default to it below.
        PuWarehouseID1 = AdoConn1.GetData(AdoConn1, sqlStr, False)


        sqlStr = "select A01 as cNo,rtrim(C01)+' '+C02 as cText from TBA166 where C10=''"
        ComboLists(ComboBank, sqlStr, "選擇銀行")
        ComboBank.SelectedValue = PuWarehouseID1
        ' The bank picker stays hidden until the type combo is committed to remittance "B".
        ComboBank.Visible = False
        Label5.Visible = False

        '匯款類別
        Dim cNo(1) As String
        Dim cName(1) As String
        cNo(0) = "A"
        cName(0) = "現金"
        cNo(1) = "B"
        cName(1) = "匯款"
        ComboListsNotDB(ComboType, cNo, cName)

        TxtC01.BackColor = SelectColor
        TxtC01L.BackColor = SelectColor
        TxtC01R.BackColor = SelectColor

        ' The default query window runs from three months back to one month ahead, and the refund
        ' date defaults to today, all in yyyy/MM/dd.
        TxtC01L.Text = Now.AddMonths(-3).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
        TxtC01R.Text = Now.AddMonths(1).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
        TxtC01.Text = Now.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)

        TxtC37.Text = "0"
        txtKW.BackColor = UnLockColor

        ImeSet(Me)
        DataGridView1.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False

        ' Opening through gHelpshow with a location lists its receipts at once.
        If myWhID.Trim <> "" Then
            ComboC27.SelectedValue = myWhID
            Call ShowGrid()
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            ' Only stops when both bounds are blank; ShowGrid applies the date filter only when
            ' both are filled, so one blank bound queries with no date limit.
            If TxtC01L.Text.Trim = "" And TxtC01R.Text.Trim = "" Then
                Err.Description = "需輸入收款日期區間"
                Err.Raise(1)
            End If
            If fun_App10.Trim(ComboType.SelectedValue) = "" Then
                Err.Description = "據點需選擇資料"
                Err.Raise(1)
            End If
            Call ShowGrid()
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        End Try
    End Sub

    Private Sub TxtC01_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01.DoubleClick
        ' Double-click opens the date picker, seeded with the current text.
        TxtC01.Text = ShowHelp.SelectDate(TxtC01.Text)
    End Sub
    Private Sub TxtC02L_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01L.DoubleClick
        ' Picking a start date also copies it to the end date, so the range is that single day
        ' until the end is changed.
        TxtC01L.Text = ShowHelp.SelectDate(TxtC01L.Text)
        TxtC01R.Text = TxtC01L.Text
    End Sub

    Private Sub TxtC02R_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01R.DoubleClick
        TxtC01R.Text = ShowHelp.SelectDate(TxtC01R.Text)
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Column 1 holds A01; it is mapped back to mydt through the primary key, so the mark lands
        ' on the correct data row while the grid row index is used only for colouring.
        If DataGridView1.Rows.Count <= 0 Then Exit Sub
        If mydt.Rows.Count <= 0 Then Exit Sub

        Dim RetriveKey As String = ""
        If e.RowIndex < 0 Then Exit Sub
        RetriveKey = DataGridView1.Rows(e.RowIndex).Cells(1).Value
        myRS.Position = mydt.Rows.IndexOf(mydt.Rows.Find(RetriveKey))

        Select Case e.ColumnIndex
            Case 0
                ' Clicking column 0 toggles the row: "V" marks it for refund and paints it
                ' GridSelectColor, and a second click clears the mark.
                If mydt.Rows(myRS.Position)("SValue") = "V" Then
                    mydt.Rows(myRS.Position)("SValue") = ""
                    DataGridView1.Rows(e.RowIndex).DefaultCellStyle.ForeColor = GridUnSelectColor
                    DataGridView1.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = GridUnSelectColor
                Else
                    mydt.Rows(myRS.Position)("SValue") = "V"
                    DataGridView1.Rows(e.RowIndex).DefaultCellStyle.ForeColor = GridSelectColor
                    DataGridView1.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = GridSelectColor
                End If

        End Select
    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Dim sql As String = ""
        Dim UpState As String = ""

        If mydt.Rows.Count <= 0 Then Exit Sub
        Dim SB As New StringBuilder

        sql = ""
        UpState = ""

        Try
            ' The transaction starts before any check, so every validation failure below passes
            ' through the Catch that rolls it back.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction

            '判斷日期是否鎖定
            sql = ChackFun.ChackDay(TxtC01.Text, "退款日")   '鎖定日期的資料不可異動
            If sql.Trim <> "" Then
                Err.Description = sql
                Err.Raise(1)
            End If

            ' A remittance refund requires a bank; a cash refund passes whatever ComboBank holds.
            If ComboType.SelectedValue & "" = "B" Then
                If fun_App10.Trim(ComboBank.SelectedValue) = "" Then
                    Err.Description = "退還顧客使用匯款" & vbCrLf2 & _
                                      "請選擇匯款銀行。"
                    Err.Raise(1)
                End If
            End If

            If mydt.Rows.Count <= 0 Then
                Err.Description = "請先查詢!!" & vbCrLf2 & "預收貨款單資料"
                Err.Raise(1)
            End If
            ' The filter is used only to count the marked rows and is cleared on both paths, so
            ' the grid keeps showing every row.
            mydt.DefaultView.RowFilter = " SValue='V'"
            If mydt.DefaultView.Count <= 0 Then
                mydt.DefaultView.RowFilter = ""
                Err.Description = "請選擇!!" & vbCrLf2 & "退款顧客預收貨款單資料"
                Err.Raise(1)
            End If
            mydt.DefaultView.RowFilter = ""

            ' Each marked row is refunded by A01 with the same type, date, bank and TxtC37 amount.
            ' The first failure raises with the function's UpState text, and the Catch rolls back
            ' the rows already refunded.
            For Each Ritem As DataRow In mydt.Rows
                If fun_App10.Trim(Ritem("SValue").ToString()) = "V" Then
                    Dim sa01 As String = Ritem("A01").ToString
                    If Not fun_預收款_顧客退回(AdoConn1, sa01, ComboType.SelectedValue, TxtC01.Text, ComboBank.SelectedValue, CDBL_X(TxtC37.Text), UpState) Then
                        Err.Description = UpState
                        Err.Raise(1)
                    End If
                    ' Both flags are set so that gHelp and gHelpshow each report success,
                    ' whichever one opened the form.
                    myleOK = True
                    muupOK = True
                End If
            Next

            AdoConn1.objCmd.Transaction.Commit()

            MsgBox_fw(fw("選取資料!!退款顧客完成。"))

            ' The refresh has its own Try, so a query error after the commit cannot reach the
            ' outer Catch and call Rollback on a committed transaction.
            Try
                ShowGrid()
            Catch ex As Exception

            End Try
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            ShowMsg(Me, ex, Err)
        End Try
    End Sub

    Private Sub ShowGrid()
        Dim SB As New StringBuilder
        SB.Clear()
        ' SValue starts as a single space, not "V", so every row starts unselected.
        SB.AppendLine("Select ' ' as SValue ,a.A01,a.C01,a.C02,b.C02 as bC02,")
        SB.AppendLine(Ft_IIF("a.C05='A'", "'現金'", Ft_IIF("a.C05='B'", "'匯款'", "'票據'")) & " as C05,")
        ' The remaining amount is C06 minus C09, and only receipts with a positive remainder and a
        ' blank C31 are listed; for example, C06 1000 and C09 1000 gives 0, so the row is dropped.
        SB.AppendLine("a.C06-a.C09 as amoney")   '剩餘金額
        SB.AppendLine("from (TBB187 a")
        SB.AppendLine("left join TBA037 b On a.C02= b.A01)")
        SB.AppendLine("where a.C06-a.C09>0 and a.C31=''")
        If fun_App10.Trim(ComboC27.SelectedValue) <> "" Then
            SB.AppendLine(String.Format("and a.C03={0}", SqlInsert(ComboC27.SelectedValue)))
        End If
        If TxtC01L.Text.Trim <> "" And TxtC01R.Text.Trim <> "" Then
            SB.AppendLine(String.Format("and a.C01 between {0} and {1}", SqlInsert(TxtC01L.Text), SqlInsert(TxtC01R.Text)))
        End If
        ' The keyword is matched against eight fields of the receipt and of its joined TBA037 row.
        ' The first piece opens "And(" and the last closes it, so the OR group stays bound to the
        ' other filters.
        If txtKW.Text.Trim <> "" Then
            SB.AppendLine(Ft_Like("And(", "a.A01", txtKW.Text))
            SB.AppendLine(Ft_Like("or", "a.C29", txtKW.Text))
            SB.AppendLine(Ft_Like("or", "b.A01", txtKW.Text))
            SB.AppendLine(Ft_Like("or", "b.C01", txtKW.Text))
            SB.AppendLine(Ft_Like("or", "b.C02", txtKW.Text))
            SB.AppendLine(Ft_Like("or", "b.C08", txtKW.Text))
            SB.AppendLine(Ft_Like("or", "b.C09", txtKW.Text))
            SB.AppendLine(Ft_Like("or", "b.C19", txtKW.Text) & ")")
        End If
        SB.AppendLine(" order by a.A01")
        '-------------------------------------------------------------------

        mydt.Clear()

        AdoConn1.objCmd.CommandText = SB.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt)
        ' The key must be set after Fill, because CellClick's Rows.Find depends on it.
        mydt.PrimaryKey = New DataColumn() {mydt.Columns("A01")}

        myRS.DataSource = mydt     '連接到BindingSource (==> 1).
        myRS.ResetBindings(False)  '連接到BindingSource (==> 2).

        DataGridView1.DataSource = myRS.DataSource    '連接到 DataView (==> 3).

        With DataGridView1
            ' Header texts are set only on the first fill, and the grid's Tag records that this
            ' has been done.
            If .Tag = "" Then
                .Tag = "1"
                .Columns(0).HeaderText = fw("選取")
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(1).HeaderText = fw("預付貨款單號")
                .Columns(2).HeaderText = fw("收款日期")
                .Columns(3).HeaderText = fw("顧客")
                .Columns(4).HeaderText = fw("顧客名稱")
                .Columns(5).HeaderText = fw("預付類別")
                .Columns(6).HeaderText = fw("剩餘金額")
            End If

            Dim ColWidth As Integer = Int((DataGridView1.Width - 55) / 7)

            .RowHeadersWidth = 25
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            ' The customer code column is hidden, and the name in column 4 is shown instead.
            .Columns(3).Visible = False
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            For ix As Integer = 0 To .ColumnCount - 1
                .Columns(ix).SortMode = DataGridViewColumnSortMode.NotSortable  '標題不可排序
                ' Only column 6, the remaining amount, gets the numeric format and right
                ' alignment.
                If ix = 6 Then
                    .Columns(ix).DefaultCellStyle.Format = PubNumericGrid
                    .Columns(ix).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
            Next
        End With

    End Sub
    Private Sub txtKW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKW.KeyPress
        ' Enter in the keyword box runs the same checks and query as the query button, but only
        ' when a keyword has been typed.
        If txtKW.Text.Trim <> "" Then
            If e.KeyChar = Chr(13) Then Call Button3_Click(Me.Button3, System.EventArgs.Empty)
        End If
    End Sub

    Private Sub ComboType_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboType.SelectionChangeCommitted
        ' The bank picker and its label are shown only for remittance, matching the bank check in
        ' Button1.
        If ComboType.SelectedValue = "B" Then
            ComboBank.Visible = True
            Label5.Visible = True
        Else
            ComboBank.Visible = False
            Label5.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' After the bank maintenance dialog closes, the bank list is reloaded and the earlier
    ''' selection restored, so new banks appear and the current choice is kept.
    ''' </summary>
    Private Sub Label5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Label5.LinkClicked
        Dim f As frmBank

        f = New frmBank

        f.ShowDialog()
        f.Close()
        f.Dispose()

        Dim sql As String = ""
        Dim FB01 As String = ComboBank.SelectedValue & ""

        sql = "select A01 as cNo,rtrim(C01)+' '+C02 as cText from TBA166 where C10=''"
        ComboLists(ComboBank, sql, "")
        ComboBank.SelectedValue = FB01

    End Sub
End Class
