''' <summary>
''' Shows the current company account's billed modules (計費='Y', 購買方式='1') from EZ用戶模組 joined to
''' EZ系統模組, split over two grids by 開始計費日: today or later in DataGridView2, earlier in
''' DataGridView3. Load opens the shared AdoSerSQL connection and then fills both grids, so every
''' query and update below depends on that open succeeding. Every select and update reuses the same
''' objCmd and objAdapt. Clicking column 0 in either grid confirms with the user, clears 計費 for that
''' module inside a transaction, and reloads both grids. Clicking columns 7 or 9 opens the module's
''' product web page.
''' </summary>
Public Class frmSqlMode
    ''' <summary>
    ''' mydt2 backs DataGridView2 and mydt3 backs DataGridView3; all four tables are disposed when
    ''' the form closes.
    ''' </summary>
    Dim mydt1 As New DataTable
    Dim mydt2 As New DataTable
    Dim mydt3 As New DataTable
    Dim mydt4 As New DataTable
    ''' <summary>
    ''' Prefixed to each table name, so "{0}EZ用戶模組" becomes "cardhome.dbo.EZ用戶模組".
    ''' </summary>
    Dim pDB As String = "cardhome.dbo."
    ''' <summary>
    ''' Stays Nothing until OpenDB assigns it during Load, which is why FormClosed tests it before
    ''' calling Close.
    ''' </summary>
    Dim AdoSerSQL As ClassMSDB = Nothing

    Private Sub frmSqlMode_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mydt1.Dispose()
        mydt2.Dispose()
        mydt3.Dispose()
        mydt4.Dispose()
        If AdoSerSQL IsNot Nothing Then
            AdoSerSQL.Close()
        End If
        Dispose()

    End Sub

    ''' <summary>
    ''' The title gets the form name in brackets only when Fun_Days.titletype is true.
    ''' </summary>
    Private Sub frmSqlMode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Name & "]", "") & "付費功能異動"
        Me.Icon = MBastIn.AppFromIcon
        Call Fun_frmAuto.SetFontSize(Me)
        Try
            Dim buf As String = ""
            ' buf receives the failure text; raising it sends control to the Catch, which shows
            ' the message and closes the form before either grid is filled.
            If Not Fun_Days.OpenDB(AdoSerSQL, buf) Then
                Err.Description = buf
                Err.Raise(1)
            End If
            ShowGrid12()
            ShowGrid34()

        Catch ex As Exception
            Fun_Days.ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        End Try
        ' Runs after the Try block, so the font is applied whether or not loading succeeded.
        Fun_Days.ms_ttf(Me, "微軟正黑體")
    End Sub
    ''' <summary>
    ''' Fills DataGridView2 with rows whose billing start is today or later. Style 111 renders today
    ''' as yyyy/mm/dd text for the comparison. A row starting today lands here, one that started
    ''' yesterday lands in ShowGrid34, and a row with a null start date appears in neither grid.
    ''' </summary>
    Private Sub ShowGrid12()
        Dim ColumnsCount As Int16 = 0
        Dim MySQLstr As String = ""
        ' The literal columns put clickable text at indexes 0, 7 and 9, which the click handlers
        ' test by index; changing the select order shifts those indexes and the Columns(n)
        ' settings below.
        MySQLstr = " select '刪' as G2D,a.模組代碼,b.模組名稱,a.初次租用日,a.開始計費日,b.試用日數,b.月租定價,'查看' as PS,b.買斷費用,'支付' as PAY"
        MySQLstr += String.Format(" from {0}EZ用戶模組 a ", pDB)
        MySQLstr += String.Format(" left join {0}EZ系統模組 b on a.模組代碼=b.模組代碼 ", pDB)
        MySQLstr += " where 開始計費日 >= CONVERT(varchar(10),getdate(),111) "
        MySQLstr += " and a.計費='Y' and a.購買方式='1'"
        MySQLstr += String.Format(" and a.申裝帳號={0} ", Fun_Days.SqlInsert(Fun_Days.PubMSCompUser, False))
        ' Clearing before Fill makes a reload replace the rows instead of appending to them.
        mydt2.Clear()
        AdoSerSQL.objCmd.CommandText = MySQLstr
        AdoSerSQL.objAdapt.SelectCommand = AdoSerSQL.objCmd
        AdoSerSQL.objAdapt.Fill(mydt2)

        DataGridView2.DataSource = mydt2
        With DataGridView2
            .RowHeadersWidth = 25
            Dim NameW As Int16 = Int((DataGridView3.Width - 25) / 4)

            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            ' Column 1 holds 模組代碼. It is hidden but kept in the table because the click handlers
            ' read it by name.
            .Columns(1).Visible = False
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            ' Sorting stays off so that a grid row index keeps matching the mydt2 row index, which
            ' the click handlers use to look up rows.
            For ColumnsCount = 0 To .ColumnCount - 1
                .Columns(ColumnsCount).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
    End Sub
    ''' <summary>
    ''' Same query and layout as ShowGrid12 with the date test reversed (&lt;), so each non-null
    ''' start date falls in exactly one of the two grids.
    ''' </summary>
    Private Sub ShowGrid34()
        Dim ColumnsCount As Int16 = 0
        Dim MySQLstr As String = ""

        MySQLstr = " select '刪' as G2D,a.模組代碼,b.模組名稱,a.初次租用日,a.開始計費日,b.試用日數,b.月租定價,'查看' as PS,b.買斷費用,'支付' as PAY"
        MySQLstr += String.Format(" from {0}EZ用戶模組 a ", pDB)
        MySQLstr += String.Format(" left join {0}EZ系統模組 b on a.模組代碼=b.模組代碼 ", pDB)
        MySQLstr += " where a.開始計費日 < CONVERT(varchar(10),getdate(),111)"
        MySQLstr += " and a.購買方式='1' and a.計費='Y'"
        MySQLstr += String.Format(" and a.申裝帳號={0}", Fun_Days.SqlInsert(Fun_Days.PubMSCompUser, False))

        mydt3.Clear()
        AdoSerSQL.objCmd.CommandText = MySQLstr
        AdoSerSQL.objAdapt.SelectCommand = AdoSerSQL.objCmd
        AdoSerSQL.objAdapt.Fill(mydt3)

        DataGridView3.DataSource = mydt3
        With DataGridView3
            .RowHeadersWidth = 25
            Dim NameW As Int16 = Int((DataGridView3.Width - 25) / 4)

            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).Visible = False
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            For ColumnsCount = 0 To .ColumnCount - 1
                .Columns(ColumnsCount).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            ' Applies the shared numeric grid format and centring to column 2.
            .Columns(2).DefaultCellStyle.Format = Fun_Days.PubNumericGrid
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
    End Sub

    ''' <summary>
    ''' Closing raises FormClosed, which disposes the tables and the connection.
    ''' </summary>
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Column 0 cancels the module's billing after confirmation; columns 7 and 9 open its product
    ''' page. e.RowIndex indexes mydt2 directly, which relies on sorting being disabled.
    ''' </summary>
    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        If DataGridView2.RowCount <= 0 OrElse DataGridView2.CurrentCell.RowIndex < 0 Then Exit Sub
        Try
            Dim Grid_Col As Integer = e.ColumnIndex
            If Grid_Col = 0 Then
                If Fun_Days.MsgBox_fw("取消試用" & vbCrLf & vbCrLf & mydt2.Rows(e.RowIndex).Item("模組名稱"), MsgBoxStyle.OkCancel, "") = MsgBoxResult.Ok Then
                    Try
                        ' The transaction is attached to the shared command, so the update commits
                        ' or rolls back as one unit.
                        AdoSerSQL.objCmd.Transaction = AdoSerSQL.Cn.BeginTransaction()
                        Dim MySQLstr As String = ""

                        MySQLstr = String.Format(" Update {0}EZ用戶模組", pDB)
                        ' Blanking 計費 makes the row fail the 計費='Y' filter, so it drops out of
                        ' both grids on the reload below.
                        MySQLstr += " set 計費='' "
                        MySQLstr += String.Format(" where 申裝帳號={0}", Fun_Days.SqlInsert(Fun_Days.PubMSCompUser, False))
                        MySQLstr += String.Format(" and 模組代碼={0}", Fun_Days.SqlInsert(mydt2.Rows(e.RowIndex).Item("模組代碼"), False))
                        AdoSerSQL.objCmd.CommandText = MySQLstr
                        AdoSerSQL.objCmd.ExecuteNonQuery()
                        AdoSerSQL.objCmd.Transaction.Commit()
                    Catch ex As Exception
                        AdoSerSQL.objCmd.Transaction.Rollback()
                    End Try
                    ' Both grids are reloaded whether the update committed or rolled back.
                    ShowGrid12()
                    ShowGrid34()
                End If


            ElseIf Grid_Col = "7" Then
                Fun_Days.GetWeb(Fun_Days.pubhttpMain & "products.aspx?cid=" & mydt2.Rows(e.RowIndex).Item("模組代碼"), False)
            ElseIf Grid_Col = "9" Then
                Fun_Days.GetWeb(Fun_Days.pubhttpMain & "products.aspx?cid=" & mydt2.Rows(e.RowIndex).Item("模組代碼"), False)
            End If


        Catch ex As Exception
            Fun_Days.ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the DataGridView2 handler, using mydt3 rows and a different confirmation prompt.
    ''' </summary>
    Private Sub DataGridView3_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellContentClick
        If DataGridView3.RowCount <= 0 OrElse DataGridView3.CurrentCell.RowIndex < 0 Then Exit Sub
        Try
            Dim Grid_Col As Integer = e.ColumnIndex
            If Grid_Col = 0 Then
                If Fun_Days.MsgBox_fw("取消租用" & vbCrLf & vbCrLf & mydt3.Rows(e.RowIndex).Item("模組名稱"), MsgBoxStyle.OkCancel, "") = MsgBoxResult.Ok Then
                    Try
                        ' Clears 計費 inside a transaction on the shared command, then reloads both
                        ' grids whatever the outcome.
                        AdoSerSQL.objCmd.Transaction = AdoSerSQL.Cn.BeginTransaction()
                        Dim MySQLstr As String = ""

                        MySQLstr = String.Format(" Update {0}EZ用戶模組", pDB)
                        MySQLstr += " set 計費='' "
                        MySQLstr += String.Format(" where 申裝帳號={0}", Fun_Days.SqlInsert(Fun_Days.PubMSCompUser, False))
                        MySQLstr += String.Format(" and 模組代碼={0}", Fun_Days.SqlInsert(mydt3.Rows(e.RowIndex).Item("模組代碼"), False))
                        AdoSerSQL.objCmd.CommandText = MySQLstr
                        AdoSerSQL.objCmd.ExecuteNonQuery()
                        AdoSerSQL.objCmd.Transaction.Commit()
                    Catch ex As Exception
                        AdoSerSQL.objCmd.Transaction.Rollback()
                    End Try
                    ShowGrid12()
                    ShowGrid34()
                End If


            ElseIf Grid_Col = "7" Then
                Fun_Days.GetWeb(Fun_Days.pubhttpMain & "products.aspx?cid=" & mydt3.Rows(e.RowIndex).Item("模組代碼"), False)
            ElseIf Grid_Col = "9" Then
                Fun_Days.GetWeb(Fun_Days.pubhttpMain & "products.aspx?cid=" & mydt3.Rows(e.RowIndex).Item("模組代碼"), False)
            End If
        Catch ex As Exception
            ' Errors outside the inner update Try, such as a failed page open, are reported here
            ' without closing the form.
            Fun_Days.ShowMsg(Me, ex, Err, "", False)
        End Try

    End Sub
End Class
