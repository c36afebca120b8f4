' Dialog for cancelling vendor refunds already recorded against advance-payment documents. gHelp
' shows the form modally and returns myleOK, which Button1_Click sets once a selected document is
' processed. Button3_Click, or Enter in the keyword box, runs ShowGrid. ShowGrid loads refunded
' documents into mydt, keyed on A01, and binds it to the grid through myRS. Clicking column 0
' toggles the SValue mark, and Button1_Click cancels every marked document in one transaction,
' then requeries.
Imports System
Imports System.Text
Imports System.Globalization
Public Class frmAdvancePayCancel
    ''' <summary>
    ''' Holds the query result; its SValue column carries the "V" selection mark that CellClick
    ''' writes and Button1_Click reads.
    ''' </summary>
    Dim mydt As New DataTable '主檔資料
    ''' <summary>
    ''' Set True after a document is processed and returned by gHelp once the dialog closes.
    ''' </summary>
    Dim myleOK As Boolean = False
    Public Function gHelp(ByVal cHname As String) As Boolean
        Try
            ' Reset before ShowDialog so a dialog closed without processing returns False; the
            ' form is disposed afterwards, so each call needs a new instance.
            myleOK = False
            Me.ShowDialog()
        Catch ex As Exception
        Finally
            Me.Dispose()
        End Try
        Return myleOK
    End Function

    Private Sub frmbillreceivableCancel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = MBastIn.AppFromIcon()
        Call Fun_frmAuto.SetFontSize(Me)
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & fw("歸還取消")

        ' The warehouse list feeds the a.C03 filter in ShowGrid. It defaults to PuWarehouse, so
        ' when PuC109 is "B" the hidden combo still filters by that warehouse.
        Call ComboLists(ComboC27, fun_ComboTSQL.fun_ComboWarehouseTSQL(""), "ADD")
        ComboC27.SelectedValue = PuWarehouse
        If PuC109 = "B" Then
            ComboC27.Visible = False
            LabC27.Visible = False
        End If
        If PuC109 <> "B" Then
            ComboC27.Enabled = PuWarehouseNoLock
        End If
        ComboC27.BackColor = UnLockColor

        ' The default refund-date window runs from two months before today to one month after, in
        ' invariant yyyy/MM/dd form so it compares as text against a.C31.
        TxtC01L.Text = Now.AddMonths(-2).ToString("yyyy/MM/dd", CultureInfo.InvariantCulture)
        TxtC01R.Text = Now.AddMonths(1).ToString("yyyy/MM/dd", CultureInfo.InvariantCulture)
        TxtC01L.BackColor = SelectColor
        TxtC01R.BackColor = SelectColor
        txtKW.BackColor = UnLockColor
        Call ImeSet(Me, "TextBox", ImeMode.OnHalf, "", ImeMode.Disable)

        DataGridView1.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False

    End Sub
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        Try
            ' Only fails when both dates are blank. With one date blank, ShowGrid simply drops the
            ' date filter.
            If (TxtC01L.Text.Trim = "" And TxtC01R.Text.Trim = "") Then
                Err.Description = "需輸入廠商退款日區間"
                Err.Raise(1)
            End If
            ShowGrid()
        Catch ex As Exception
            Call Fun_Days.ShowMsg(Me, ex, Err)
        End Try
    End Sub
    Private Sub TxtC02L_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01L.DoubleClick
        ' Picking a start date copies it to the end box, giving a one-day range until the end is
        ' changed.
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
        ' Both checks stop clicks on an empty grid or before any query from indexing into mydt.
        If DataGridView1.Rows.Count <= 0 Then
            Exit Sub
        End If
        If mydt.Rows.Count <= 0 Then
            Exit Sub
        End If
        Dim A01 As String = ""
        With DataGridView1
            If e.RowIndex >= 0 Then
                ' Cell 1 holds A01. The row is found by primary key (set in ShowGrid), so the
                ' toggle hits the matching mydt row, and myRS is moved onto it.
                A01 = .Rows(e.RowIndex).Cells(1).Value
                myRS.Position = mydt.Rows.IndexOf(mydt.Rows.Find(New Object() {A01}))
                Select Case e.ColumnIndex   '選擇的欄位
                    Case 0
                        ' Column 0 toggles the mark between "V" and empty and colours the row to
                        ' show its state; clicks on other columns only move myRS.
                        If mydt.Rows(myRS.Position)("SValue") = "V" Then
                            mydt.Rows(myRS.Position)("SValue") = ""
                            .Rows(e.RowIndex).DefaultCellStyle.ForeColor = GridUnSelectColor
                            .Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = GridUnSelectColor
                        Else
                            mydt.Rows(myRS.Position)("SValue") = "V"
                            .Rows(e.RowIndex).DefaultCellStyle.ForeColor = GridSelectColor
                            .Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = GridSelectColor
                        End If
                End Select
            End If
        End With
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If mydt.Rows.Count <= 0 Then Exit Sub
        Dim StrSQL As New StringBuilder
        Dim ErrMsg As String = ""
        Try
            ' The transaction is opened before validation, so the validation errors below also
            ' reach the Rollback in the Catch block.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            If mydt.Rows.Count <= 0 Then
                Err.Description = "請先查詢!!" & vbCrLf2 & "廠商已歸還的預付貨款單資料"
                Err.Raise(1)
            End If
            ' A filtered view counts marked rows without a loop. The filter is cleared on both
            ' paths so the grid shows every row again.
            mydt.DefaultView.RowFilter = " SValue='V'"
            If mydt.DefaultView.Count <= 0 Then
                mydt.DefaultView.RowFilter = ""
                Err.Description = "請選擇!!" & vbCrLf2 & "廠商已歸還的預付貨款單資料"
                Err.Raise(1)
            End If
            mydt.DefaultView.RowFilter = ""
            For Each myRD As DataRow In mydt.Rows
                ' Trim handles the single space ShowGrid puts in unmarked rows.
                If Trim(myRD("SValue").ToString & "") = "V" Then
                    Dim strA01 As String = myRD("A01").ToString

                    ' The first failure raises its message, which rolls back every document
                    ' cancelled so far, so the batch commits all or nothing.
                    If fun_預付款_廠商退回取消(AdoConn1, strA01, ErrMsg) = False Then
                        Err.Description = ErrMsg
                        Err.Raise(1)
                    End If
                    myleOK = True
                End If
            Next

            AdoConn1.objCmd.Transaction.Commit()
            MsgBox_fw(fw("選取資料!!廠商歸還取消完成。"), vbOKOnly, "")
            ' The refresh runs after Commit in its own Try, so a refresh error cannot trigger a
            ' Rollback on a committed transaction.
            Try
                ShowGrid()
            Catch ex As Exception

            End Try
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            Call ShowMsg(Me, ex, Err)
        End Try
    End Sub

    Private Sub ShowGrid()
        Dim stitle As String = ""
        Dim strsql As New StringBuilder
        strsql.Clear()
        ' Column order fixes the grid indices used elsewhere: 0 mark, 1 A01, 2 refund date, 3
        ' vendor code (hidden), 4 vendor name, 5 refund type, 6 amount.
        strsql.AppendLine("Select ' ' as SValue ,a.A01,a.C31,a.C02,b.C01 as bC02,")
        strsql.AppendLine(Ft_IIF("a.C32='A'", "'現金'", "'匯款'") & " as C32,")
        strsql.AppendLine("a.C30 as amoney")
        strsql.AppendLine("from (TBB183 a")
        strsql.AppendLine("left join TBA006 b On a.C02= b.A01)")
        ' Only documents with a positive refund amount and a non-empty refund date are listed,
        ' that is, ones with a refund to cancel.
        strsql.AppendLine("where a.C30>0 and a.C31<>''")
        If Trim(ComboC27.SelectedValue) <> "" Then
            strsql.AppendLine(String.Format("and a.C03={0}", SqlInsert(ComboC27.SelectedValue, False)))
        End If

        ' The range applies only when both dates are given; the yyyy/MM/dd text makes BETWEEN sort
        ' by date.
        If (TxtC01L.Text.Trim <> "" And TxtC01R.Text.Trim <> "") Then
            strsql.AppendLine(String.Format("and a.C31 between {0} and {1}", SqlInsert(TxtC01L.Text, False), SqlInsert(TxtC01R.Text, False)))
        End If
        If txtKW.Text.Trim <> "" Then

            ' The first fragment opens "And(" and the last closes it, so all the OR'ed keyword
            ' matches form one group ANDed with the other filters.
            strsql.AppendLine(Ft_Like("And(", "a.A01", txtKW.Text))
            strsql.AppendLine(Ft_Like("or", "a.C29", txtKW.Text))
            strsql.AppendLine(Ft_Like("or", "b.A01", txtKW.Text))
            strsql.AppendLine(Ft_Like("or", "b.C01", txtKW.Text))
            strsql.AppendLine(Ft_Like("or", "b.C02", txtKW.Text))
            strsql.AppendLine(Ft_Like("or", "b.C03", txtKW.Text))
            strsql.AppendLine(Ft_Like("or", "b.C04", txtKW.Text))
            strsql.AppendLine(Ft_Like("or", "b.C05", txtKW.Text))
            strsql.AppendLine(Ft_Like("or", "b.C06", txtKW.Text))
            strsql.AppendLine(Ft_Like("or", "b.C07", txtKW.Text) & ")")
        End If

        strsql.AppendLine(" order by a.A01 desc ")

        ' Clear keeps the columns and key from the last load; every requery resets all marks,
        ' because SValue comes back as a space.
        mydt.Clear()
        AdoConn1.objCmd.CommandText = strsql.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt)

        mydt.PrimaryKey = New DataColumn() {mydt.Columns("A01")}
        myRS.DataSource = mydt
        myRS.ResetBindings(False)
        DataGridView1.DataSource = myRS.DataSource

        With DataGridView1
            ' Tag records that the headers are already set, so they are assigned only on the first
            ' load.
            If .Tag = "" Then
                .Tag = "1"
                .Columns(0).HeaderText = fw("選取")
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(1).HeaderText = fw("預付貨款單號")
                .Columns(2).HeaderText = fw("退款日")
                .Columns(3).HeaderText = fw("廠商")
                .Columns(4).HeaderText = fw("廠商名稱")
                .Columns(5).HeaderText = fw("退款類別")
                .Columns(6).HeaderText = fw("退款金額")
            End If
            Dim myWidth As Integer = Int((DataGridView1.Width - 55) / 7)
            .RowHeadersWidth = 25
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(3).Visible = False
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            ' Sorting is disabled on every column, and column 6, the amount, gets the shared
            ' numeric format and right alignment.
            For iCol As Integer = 0 To .ColumnCount - 1
                .Columns(iCol).SortMode = DataGridViewColumnSortMode.NotSortable
                If iCol = 6 Then    '金額
                    .Columns(iCol).DefaultCellStyle.Format = PubNumericGrid
                    .Columns(iCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
            Next
        End With
    End Sub

    Private Sub txtKW_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKW.KeyPress
        ' Enter runs the query only when a keyword has been typed.
        If txtKW.Text.Trim <> "" Then
            If e.KeyChar = Chr(13) Then
                Call Button3_Click(Me.Button3, EventArgs.Empty)
            End If
        End If
    End Sub

End Class
