''' <summary>零用金: the petty-cash documents (TBB169: C01 date, C03 description, C04 site, C11 total, C05/C06 the table and number of
''' the document they came from, C19 the applicant, a staff member of the site in ComboC19) with their lines (TBB170: C01 item, C02 note,
''' C03 quantity, C04 price, C05 amount). DataGridView1 lists the documents of the site (or of the source document), a click shows one;
''' 新增, 存檔 and 刪除 keep them.</summary>
Public Class frmPettycash
    ''' <summary>
    ''' Set to True by a save or a delete, and returned by gHelp_備註來源 so its caller knows whether
    ''' something changed.
    ''' </summary>
    Private lReturn As Boolean = False
    ''' <summary>
    ''' mydt holds the document list built by pri_List, and a click on DataGridView1 reads its rows
    ''' by row index. mydt2 holds the lines bound to DataGridView2 and is rebuilt by each pri_Lines
    ''' call.
    ''' </summary>
    Private mydt As New DataTable, mydt2 As New DataTable
    ''' <summary>The document these come from (TBB169 C05 its table, C06 its number), when opened from one.</summary>
    Private mySource() As String = {"", ""}, mySite As String = ""

    Private Sub frmPettycash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("零用金")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        ' The empty line table is built first, so DataGridView2 has its columns before anything
        ' else runs.
        pri_Lines(Nothing)
        Try
            ComboLists(ComboC04, fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' mySite is set by gHelp_備註來源 before ShowDialog, so Load already sees it. Otherwise
            ' the user's own warehouse is chosen.
            ComboC04.SelectedValue = If(mySite <> "", mySite, PuWarehouse)
            ' The staff list is built after the site is chosen, because funEmpSql is given
            ' ComboC04.
            ComboLists(ComboC19, funEmpSql("", ComboC04), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            pri_List()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
        ' The form always opens on a blank new document.
        cmdAdd_Click(cmdAdd, EventArgs.Empty)
    End Sub

    ''' <summary>The petty cash of document cNo of kind cKind (pu_GAflagType_*), for site cSite; True when one was saved or deleted.</summary>
    Public Function gHelp_備註來源(ByVal cKind As String, ByVal cNo As String, ByVal cSite As String) As Boolean
        ' mySource(0) is the source table for the kind and mySource(1) is the document number. A
        ' non-empty number switches pri_List into source mode and is stored in C05/C06 when a new
        ' document is saved.
        mySource = {pub_OtherSlipSourceTable(cKind & ""), cNo & ""} : mySite = cSite & ""
        ShowDialog()
        Return lReturn
    End Function

    Private Sub pri_List()
        ' In source mode every petty-cash document of that source is listed, whatever its site or
        ' date. Otherwise only documents of the selected site dated within the last two months are
        ' listed. Both lists are newest first, with A01 breaking ties.
        If mySource(1) <> "" Then
            mydt = SqlP_Table(AdoConn1, "select A01,C01,C03,C11 from TBB169 where C05=? and C06=? order by C01 desc,A01 desc", mySource(0), mySource(1))
        Else
            mydt = SqlP_Table(AdoConn1, "select A01,C01,C03,C11 from TBB169 where C04=? and C01>=? order by C01 desc,A01 desc", ComboC04.SelectedValue & "",
                              FormatDay(DateAdd(DateInterval.Month, -2, CDate(Cdays())), "yyyy/MM/dd"))
        End If
        DataGridView1.DataSource = mydt
        Dim head() As String = {"零用金單號", "日期", "申請說明", "金額"}
        For i As Integer = 0 To DataGridView1.ColumnCount - 1
            DataGridView1.Columns(i).HeaderText = fw(head(i))
        Next
    End Sub

    ''' <summary>The lines of the document shown (none for a new one) in DataGridView2, and their total in TxtC11.</summary>
    Private Sub pri_Lines(ByVal rows As DataTable)
        ' A new table on each call drops the previous document's rows and their deleted states.
        ' The comparison c < "C03" is true only for C01 and C02, so those two are strings and C03
        ' to C05 are Double.
        mydt2 = New DataTable
        For Each c As String In {"C01", "C02", "C03", "C04", "C05"}
            mydt2.Columns.Add(c, If(c < "C03", GetType(String), GetType(Double)))
        Next
        ' Merge into the prepared schema ignores any column the query adds and converts values to
        ' these types.
        If rows IsNot Nothing Then mydt2.Merge(rows, False, MissingSchemaAction.Ignore)
        DataGridView2.DataSource = mydt2
        Dim head() As String = {"項目", "說明", "數量", "單價", "金額"}
        For i As Integer = 0 To DataGridView2.ColumnCount - 1
            DataGridView2.Columns(i).HeaderText = fw(head(i))
        Next
        ' The amount is computed from quantity and price, so it cannot be typed.
        DataGridView2.Columns("C05").ReadOnly = True
        pri_Total()
    End Sub

    Private Sub pri_Total()
        ' Deleted rows are skipped because reading a field of a deleted row throws. For lines of 2
        ' × 30 and 1 × 15, TxtC11 shows 75.
        TxtC11.Text = mydt2.AsEnumerable().Where(Function(r) r.RowState <> DataRowState.Deleted).Sum(Function(r) CDBL_X(r("C05"))).ToString
    End Sub

    ''' <summary>A line's amount is its quantity times its price.</summary>
    Private Sub DataGridView2_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged
        ' Header clicks give -1, and the grid's new-row placeholder has index mydt2.Rows.Count, so
        ' both are skipped.
        If e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count Then Exit Sub
        ' The column is identified by DataPropertyName, so the check does not depend on column
        ' order.
        Dim col As String = DataGridView2.Columns(e.ColumnIndex).DataPropertyName
        If col <> "C03" AndAlso col <> "C04" Then Exit Sub
        Dim r As DataRow = mydt2.Rows(e.RowIndex)
        ' Writing C05 raises this event again for C05, and the column test above then exits, so
        ' there is no loop. For example, 3 × 12.5 gives 37.5.
        r("C05") = CDBL_X(r("C03")) * CDBL_X(r("C04"))
        pri_Total()
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.RowIndex < 0 Then Exit Sub
        Try
            Dim no As String = mydt.Rows(e.RowIndex)("A01") & ""
            Dim h As DataTable = SqlP_Table(AdoConn1, "select A01,C01,C03,C04,C19 from TBB169 where A01=?", no)
            ' If the document is no longer in TBB169, the screen is left as it was.
            If h.Rows.Count = 0 Then Exit Sub
            TxtA01.Text = Trim(h.Rows(0)("A01") & "") : TxtC01.Text = Trim(h.Rows(0)("C01") & "") : TxtC03.Text = h.Rows(0)("C03") & ""
            ComboC04.SelectedValue = Trim(h.Rows(0)("C04") & "") : ComboC19.SelectedValue = Trim(h.Rows(0)("C19") & "")
            ' The lines come back in A02 order, which is the sequence cmdUpdate numbers them in.
            pri_Lines(SqlP_Table(AdoConn1, "select C01,C02,C03,C04,C05 from TBB170 where A01=? order by A02", no))
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' The 自動編號 placeholder marks an unsaved document. cmdUpdate inserts when it sees it, and
        ' cmdDelete ignores it.
        TxtA01.Text = fw("自動編號") : TxtC01.Text = Cdays() : TxtC03.Text = "" : ComboC19.SelectedValue = PubLoginID
        pri_Lines(Nothing)
    End Sub

    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        ' EndEdit commits the cell being typed into mydt2, so it is included in the save.
        DataGridView2.EndEdit()
        If Not IsDate(TxtC01.Text) Then MsgBox_fw(fw("日期錯誤!!"), MsgBoxStyle.OkOnly, "") : Exit Sub
        Try
            Dim no As String = TxtA01.Text.Trim
            If no = "" OrElse no = fw("自動編號") Then
                ' NumberMY derives the new number from the document date. The insert stores the
                ' source link, which the update below leaves untouched.
                no = NumberMY(AdoConn1, "TBB169", "A01", TxtC01.Text, False)
                SqlP_Exec(AdoConn1, "insert into TBB169 (A01,C01,C03,C04,C05,C06,C11,C19) values (?,?,?,?,?,?,?,?)", no, TxtC01.Text.Trim, TxtC03.Text, ComboC04.SelectedValue & "", mySource(0), mySource(1), CDBL_X(TxtC11.Text), ComboC19.SelectedValue & "")
            Else
                SqlP_Exec(AdoConn1, "update TBB169 set C01=?,C03=?,C04=?,C11=?,C19=? where A01=?", TxtC01.Text.Trim, TxtC03.Text, ComboC04.SelectedValue & "", CDBL_X(TxtC11.Text), ComboC19.SelectedValue & "", no)
                ' In both branches the lines are replaced as a whole: old ones are deleted here
                ' and all current ones are inserted below.
                SqlP_Exec(AdoConn1, "delete from TBB170 where A01=?", no)
            End If
            ' A02 is renumbered from 1 in grid order, skipping deleted rows and rows without an
            ' item. For rows item, blank, item, the two items get 1 and 2.
            Dim n As Integer = 0
            For Each r As DataRow In mydt2.Rows
                If r.RowState = DataRowState.Deleted OrElse Trim(r("C01") & "") = "" Then Continue For
                n += 1
                SqlP_Exec(AdoConn1, "insert into TBB170 (A01,A02,C01,C02,C03,C04,C05,C06) values (?,?,?,?,?,?,?,'')", no, n, Trim(r("C01") & ""), r("C02") & "", CDBL_X(r("C03")), CDBL_X(r("C04")), CDBL_X(r("C05")))
            Next
            ' Putting the number in TxtA01 makes a second save update this document instead of
            ' inserting another.
            TxtA01.Text = no : lReturn = True
            pri_List()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim no As String = TxtA01.Text.Trim
        If no = "" OrElse no = fw("自動編號") Then Exit Sub
        ' The user confirms with the document number shown, and anything but OK cancels.
        If MsgBox_fw(MBastIn.LanguageText("1219") & strNewLine & no, MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then Exit Sub
        Try
            ' The lines are deleted before their header.
            SqlP_Exec(AdoConn1, "delete from TBB170 where A01=?", no)
            SqlP_Exec(AdoConn1, "delete from TBB169 where A01=?", no)
            lReturn = True
            ' After deletion the form resets to a blank new document and the list is refreshed.
            cmdAdd_Click(cmdAdd, EventArgs.Empty)
            pri_List()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
