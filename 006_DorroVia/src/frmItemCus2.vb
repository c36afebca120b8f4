''' <summary>
''' Finds likely duplicate customer records in TBA037 and passes chosen pairs to the owning
''' frmItemCus. ShowGrid1 fills mydt with groups of rows whose C26 falls in the date range, that
''' share the first and last character of C02 and the first four and last three characters of a
''' phone column, and that have at least two rows. ShowGrid2 reads the keys of DataGridView1's
''' current row and fills mydt2 with the matching rows. Choosing a row in DataGridView2, or running
''' Button1 over checked groups, writes one code and name pair into TxtItem1/TL1 and its neighbour
''' row into TxtItem/TL. Button1 then calls the owner's bin_data. Both queries reuse AdoConn1's
''' shared command and adapter, and ShowGrid2 needs ShowGrid1 to have filled mydt first.
''' </summary>
Public Class frmItemCus2
    Dim mydt As New DataTable
    Dim mydt2 As New DataTable


    Private Sub frmMainInWork_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub


    Private Sub frmMainInWork_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim da As New DataTable
        Me.Text = IIf(titletype = True, "[" + Me.Name + "]", "") & Me.Text
        Try
            ' The default range runs from one year before today to today, written as yyyy/MM/dd
            ' with the invariant culture, and ShowGrid1 puts that text into its quoted C26 bounds.
            TxtC01L.Text = DateAdd(DateInterval.Year, -1, Today).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
            TxtC01R.Text = Now.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)

            ' Runs the first query at load; if it throws, the message is shown and the form
            ' closes.
            Call Button4_Click(Button4, System.EventArgs.Empty)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            Me.Close() : Dispose()
        Finally
            sub_FormLoadMose(False)
        End Try

        Icon = MBastIn.AppFromIcon()
        SetFontSize(Me)
        ms_ttf(Me, "微軟正黑體")

        TxtC01L.BackColor = SelectColor
        TxtC01R.BackColor = SelectColor
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonClose.Click
        ' Closing this form also closes its owner, so Owner must be a frmItemCus or the cast
        ' throws.
        CType(Owner, frmItemCus).Close()
        Close()
    End Sub

    Private Sub TxtC01L_DoubleClick(sender As Object, e As EventArgs) Handles TxtC01L.DoubleClick
        Dim sDate As Boolean
        TxtC01L.Text = SelectDate(TxtC01L.Text, "", False, sDate, False)
    End Sub
    Private Sub TxtC01R_DoubleClick(sender As Object, e As EventArgs) Handles TxtC01R.DoubleClick
        Dim sDate As Boolean
        TxtC01R.Text = SelectDate(TxtC01R.Text, "", False, sDate, False)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Clearing the select-all box fires CheckedChanged when it was checked, which resets CK on
        ' the old rows before the reload replaces them.
        CheckBox1.Checked = False
        Call ShowGrid1(True)
    End Sub
    Private Sub ShowGrid1(Optional ByVal show2 As Boolean = True)
        Dim sql As String = ""
        ' Single quotes are doubled so the typed date can sit inside a single-quoted SQL literal.
        Dim dateFrom As String = TxtC01L.Text.Trim.Replace("'", "''")
        Dim dateTo As String = TxtC01R.Text.Trim.Replace("'", "''")
        ' Each UNION branch groups on one phone column (C08, C09, C07) and keeps groups of two or
        ' more. Example: C02 values "Anne" and "Alice" with phones 0912345678 and 0912000678 both
        ' give keys A, e, 0912, 678, so they form one group with 筆數 = 2. Counts are per branch and
        ' are not summed across columns, and CK starts at 0 as the check flag.
        sql = "SELECT 0 as CK,left(A.C02,1) as L1,right(A.C02,1) as L2,left(A.C08,4) as L3,right(A.C08,3) as L4,max(a.C02) as name1,max(a.C08) as 手機電話,count(*) as 筆數  FROM TBA037 a " & _
              "where rtrim(A.C08) <> '' and a.C26 >= '" & dateFrom & "' and a.C26 <='" & dateTo & "'" & _
              " group by left(A.C02,1),right(A.C02,1),left(A.C08,4),right(A.C08,3) having count(*) >=2 union " & _
              "SELECT 0 as CK,left(A.C02,1) as L1,right(A.C02,1) as L2,left(A.C09,4) as L3,right(A.C09,3) as L4,max(a.C02) as name1,max(a.C09) as 手機電話,count(*) as 筆數 " & _
              "FROM TBA037 a where rtrim(A.C09) <> '' and a.C26 >= '" & dateFrom & "' and a.C26 <='" & dateTo & "'" & _
              " group by left(A.C02,1),right(A.C02,1),left(A.C09,4),right(A.C09,3) having count(*) >=2 union " & _
              "SELECT 0 as CK,left(A.C02,1) as L1,right(A.C02,1) as L2,left(A.C07,4) as L3,right(A.C07,3) as L4,max(a.C02) as name1,max(a.C07) as 手機電話,count(*) as 筆數 " & _
              "FROM TBA037 a where rtrim(A.C07) <> '' and a.C26 >= '" & dateFrom & "' and a.C26 <='" & dateTo & "'" & _
              " group by left(A.C02,1),right(A.C02,1),left(A.C07,4),right(A.C07,3) having count(*) >=2"
        ' Clear drops the previous rows but keeps the columns, so Fill does not pile new groups
        ' onto old ones.
        mydt.Clear()
        '用 Command 發送 SQL 指令
        AdoConn1.objCmd.CommandText = sql
        '指定要回傳的資料
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        '實際回傳資料
        AdoConn1.objAdapt.Fill(mydt)
        With DataGridView1
            .DataSource = mydt
            fw_gridhand(DataGridView1)

            ' Column 0 is CK, the check column.
            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            For x As Integer = 0 To .ColumnCount - 1
                ' Sorting is switched off, so grid row i stays mydt row i, which ShowGrid2 and
                ' Button1 rely on when they index mydt by grid position.
                .Columns(x).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(x).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            Next
            Label3.Text = fw("以上共 ") & mydt.Rows.Count & fw(" 筆")

        End With

        If show2 Then ShowGrid2()
    End Sub

    Private Sub ShowGrid2()
        ' With no groups the lower grid is emptied, and the method returns before
        ' DataGridView1.CurrentRow is read.
        If mydt.Rows.Count = 0 Then
            DataGridView2.DataSource = Nothing
            DataGridView2.Refresh()
            Return

        End If

        Dim seq As Int16 = 0, da As New DataTable, SQL As String = ""
        ' The four group keys come from the mydt row at the grid's current index and are
        ' quote-doubled for the literals below.
        Dim nameFirst As String = mydt.Rows(DataGridView1.CurrentRow.Index).Item("L1").ToString.Trim.Replace("'", "''")
        Dim nameLast As String = mydt.Rows(DataGridView1.CurrentRow.Index).Item("L2").ToString.Trim.Replace("'", "''")
        Dim phoneHead As String = mydt.Rows(DataGridView1.CurrentRow.Index).Item("L3").ToString.Trim.Replace("'", "''")
        Dim phoneTail As String = mydt.Rows(DataGridView1.CurrentRow.Index).Item("L4").ToString.Trim.Replace("'", "''")

        Try
            ' Returns every TBA037 row that matches the keys through any of the three phone
            ' columns, with no date limit, so it can list more rows than 筆數. UNION merges rows
            ' found by more than one column, and the result is ordered by name descending.
            SQL = "select rtrim(a.A01) as 代碼,a.C02 as 名稱,a.C20 as 備註,a.C08 as 手機電話,a.C14 as email,a.C15 as 收件地址,a.C35 as 累計消費額 from TBA037 a " & _
                                      "where left(A.C02,1) ='" & nameFirst & "' and right(A.C02,1) ='" & nameLast & "' and left(A.C08,4)='" & phoneHead & "' and right(A.C08,3)='" & phoneTail & "' " & _
                               "union select rtrim(a.A01) as 代碼,a.C02 as 名稱,a.C20 as 備註,a.C09 as 手機電話,a.C14 as email,a.C15 as 收件地址,a.C35 as 累計消費額 from TBA037 a" & _
                               " where left(A.C02,1) ='" & nameFirst & "' and right(A.C02,1) ='" & nameLast & "' and left(A.C09,4)='" & phoneHead & "' and right(A.C09,3)='" & phoneTail & "'" & _
                               " union select rtrim(a.A01) as 代碼,a.C02 as 名稱,a.C20 as 備註,a.C07 as 手機電話,a.C14 as email,a.C15 as 收件地址,a.C35 as 累計消費額 from TBA037 a " & _
                               " where left(A.C02,1) ='" & nameFirst & "' and right(A.C02,1) ='" & nameLast & "' and left(A.C07,4)='" & phoneHead & "' and right(A.C07,3)='" & phoneTail & "'" & _
                               " order by 名稱 desc"
            mydt2.Clear()
            '用 Command 發送 SQL 指令
            AdoConn1.objCmd.CommandText = SQL
            '指定要回傳的資料
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            '實際回傳資料
            AdoConn1.objAdapt.Fill(mydt2)
            DataGridView2.DataSource = mydt2
            With DataGridView2

                Dim sGTWidth As Integer = Int((DataGridView1.Width - 55) / 7)
                .RowHeadersWidth = 25
                .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                For seq = 0 To .ColumnCount - 1
                    .Columns(seq).SortMode = DataGridViewColumnSortMode.NotSortable
                    .Columns(seq).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns(seq).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                Next
            End With
        Catch ex As Exception
            da.Dispose()
            Err.Description = Err.Description
            ' The error is raised again so that callers such as DataGridView1_CellClick report it
            ' through ShowMsg.
            Err.Raise(1)
        End Try
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged

        ' With no groups the box is forced back off; that change fires this handler again, which
        ' exits at the same test.
        If DataGridView1.Rows.Count = 0 Then CheckBox1.Checked = False : Exit Sub
        Dim i As Integer = 0
        ' CK is set on every mydt row, and the bound grid shows the change.
        For i = 0 To mydt.Rows.Count - 1
            If CheckBox1.Checked Then
                mydt.Rows(i).Item("CK") = 1
            Else
                mydt.Rows(i).Item("CK") = 0
            End If

        Next


    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

        If e.RowIndex < 0 Then Exit Sub
        If DataGridView1.Rows.Count <= 0 Then Exit Sub
        ' Skips rows whose CK cell is empty.
        If DataGridView1.Item(0, e.RowIndex).Value & "" = "" Then Exit Sub

        Dim iCol As Integer = e.ColumnIndex

        Select Case iCol

            Case 0
                ' EndEdit commits the pending checkbox edit first, then CK is flipped between 1
                ' and 0 by hand.
                DataGridView1.EndEdit()
                If mydt.Rows(DataGridView1.CurrentRow.Index).Item(0).ToString.Trim = 1 Then
                    mydt.Rows(DataGridView1.CurrentRow.Index).Item(0) = 0

                Else
                    mydt.Rows(DataGridView1.CurrentRow.Index).Item(0) = 1

                End If

        End Select

    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If mydt.Rows.Count = 0 Then
            MsgBox_fw("請先查詢", MsgBoxStyle.OkOnly, "")
            Exit Sub
        ElseIf mydt.Rows.Count = 1 Then
            ' A single group is checked automatically, so it can be processed without ticking it.
            mydt.Rows(0).Item("CK") = 1
        End If

        Dim col1 As Integer = 0
        DataGridView1.EndEdit()
        ' Only looks for at least one checked row and stops at the first one found.
        For i As Integer = 0 To mydt.Rows.Count - 1
            If mydt.Rows(i).Item("CK").ToString.Trim = "1" Then
                col1 += 1
                Exit For
            End If


        Next
        If col1 = 0 Then
            MsgBox_fw(fw("尚未勾選任何資料"), MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        Label4.Visible = True
        Label4.Refresh()

        For i As Integer = 0 To mydt.Rows.Count - 1
            ' Moving CurrentCell makes row i the current row, so ShowGrid2 loads its members; this
            ' happens for unchecked rows too.
            DataGridView1.CurrentCell = DataGridView1.Rows(i).Cells("name1")
            ShowGrid2()


            ' Only checked groups with at least two member rows are sent to the owner.
            If mydt.Rows(i).Item("CK").ToString.Trim = "1" And mydt2.Rows.Count >= 2 Then
                DataGridView2.EndEdit()
                ' The current row of DataGridView2, usually the first after rebinding, becomes the
                ' TxtItem1/TL1 pair.
                CType(Owner, frmItemCus).TxtItem1.Text = mydt2.Rows(DataGridView2.CurrentRow.Index).Item("代碼").ToString.Trim
                CType(Owner, frmItemCus).TL1.Text = mydt2.Rows(DataGridView2.CurrentRow.Index).Item("名稱").ToString.Trim
                Dim otherRow As Integer = DataGridView2.CurrentRow.Index

                Try
                    ' Reading past the last row throws, and the Catch falls back to the previous
                    ' row. Example: with two rows, current row 0 pairs with row 1, and current row
                    ' 1 hits index 2, throws and pairs with row 0.
                    If mydt2.Rows(DataGridView2.CurrentRow.Index + 1).Item("代碼") Is Nothing Then
                        otherRow = DataGridView2.CurrentRow.Index - 1
                    Else
                        otherRow = DataGridView2.CurrentRow.Index + 1
                    End If
                Catch ex As Exception
                    otherRow = DataGridView2.CurrentRow.Index - 1
                End Try
                CType(Owner, frmItemCus).TxtItem.Text = mydt2.Rows(otherRow).Item("代碼").ToString.Trim
                CType(Owner, frmItemCus).TL.Text = mydt2.Rows(otherRow).Item("名稱").ToString.Trim

                Dim msg As String = ""
                Dim dataFlag As Boolean

                ' A non-empty msg from the owner is shown and stops the batch, leaving later
                ' groups unprocessed.
                CType(Owner, frmItemCus).bin_data(dataFlag, msg)
                If msg <> "" Then
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit For
                End If
            End If
            ' Progress is repainted at once because the loop holds the UI thread.
            Label4.Text = fw("共 ") & mydt.Rows.Count & fw(" 筆，目前已處理 ") & i + 1 & fw(" 筆")
            Label4.Refresh()
        Next

        Label4.Visible = False
        Label4.Refresh()
        ' Groups are queried again afterwards so the list reflects the owner's processing.
        ShowGrid1(True)

    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Dim iCol As Integer = e.ColumnIndex
        If DataGridView1.RowCount > 0 Then
            If e.RowIndex >= 0 Then
                Try
                    ' Any click on a data row reloads the lower grid for the row that is now
                    ' current.
                    Call ShowGrid2()
                Catch ex As Exception
                    ShowMsg(Me, ex, Err, "", False)
                Finally
                    ' DoEvents lets the grids repaint after the query.
                    Application.DoEvents()
                End Try

            End If

        End If


    End Sub

    Private Sub DataGridView2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        If DataGridView2.Rows.Count <= 0 Then Exit Sub

        Dim iCol As Integer = e.ColumnIndex

        Select Case iCol

            ' A click in column 0 picks this row as TxtItem1/TL1 and its neighbour as TxtItem/TL,
            ' then closes this form. Indexing past the last row throws, and the Catch chooses the
            ' previous row.
            Case 0
                DataGridView2.EndEdit()
                CType(Owner, frmItemCus).TxtItem1.Text = mydt2.Rows(DataGridView2.CurrentRow.Index).Item("代碼").ToString.Trim
                CType(Owner, frmItemCus).TL1.Text = mydt2.Rows(DataGridView2.CurrentRow.Index).Item("名稱").ToString.Trim
                Dim otherRow As Integer = DataGridView2.CurrentRow.Index

                Try
                    If mydt2.Rows(DataGridView2.CurrentRow.Index + 1) Is Nothing Then
                        otherRow = DataGridView2.CurrentRow.Index - 1
                    Else
                        otherRow = DataGridView2.CurrentRow.Index + 1
                    End If

                Catch ex As Exception
                    otherRow = DataGridView2.CurrentRow.Index - 1

                End Try
                CType(Owner, frmItemCus).TxtItem.Text = mydt2.Rows(otherRow).Item("代碼").ToString.Trim
                CType(Owner, frmItemCus).TL.Text = mydt2.Rows(otherRow).Item("名稱").ToString.Trim

                Me.Close()
            Case 1
                DataGridView2.EndEdit()
                Dim rcvFo As String = ""

                ' A click in column 1 opens frmCusomer owned by this form and passes gHelp a
                ' lookup on A01, with the code formatted by SqlInsert.
                Dim frm003EA As New frmCusomer
                frm003EA.Owner = Me
                frm003EA.gHelp("select A01 from TBA037 where A01=" & SqlInsert(Trim(mydt2.Rows(e.RowIndex).Item("代碼").ToString), False) & "", rcvFo)
        End Select
    End Sub
End Class
