' The form reacts to edits in a bill-of-materials grid bound to mydt2, to barcode entry, and to
' two buttons that set or clear a processing state on the header record keyed by TxtA01. Cell
' edits recompute quantity and amount columns in the edited row and then call SamMoney to refresh
' prosum. A barcode typed into TxtIn goes through Sub_ItemBaCode, which either raises the quantity
' of a matching row or hands the code to SaleCodeAdd. ButtonToOther and ButtonDeLOther swap each
' other's visibility and mirror C06 and C20 into the matching mydt1 rows. ButtonDeLOther runs its
' database steps in one transaction on AdoConn1 and rolls it back when any step raises.
Partial Public Class frmBOM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The handler converts in two directions. Edits to columns 9 or 10 derive ColC05 and the
    ''' PurQty and PurQtyMod pair from column 9. Edits to columns 5 or 7 rebuild column 9 from
    ''' PurQty, UnitQty and PurQtyMod, then recompute C05.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        Dim sQty As String
        Dim sMod As String
        ' No recalculation happens while myDataFlag is 0.
        If myDataFlag = 0 Then Exit Sub
        sQty = ""
        sMod = ""
        Select Case e.ColumnIndex
            ' These columns leave exactly as Case Else does.
            Case 4, 6, 8
                Exit Sub
            Case 9, 10
                ' Non-numeric values such as text or DBNull are reset to 0, so the multiplication
                ' and RoundS below get numbers.
                If IsNumeric(mydt2.Rows(e.RowIndex).Item(9)) = False Then
                    mydt2.Rows(e.RowIndex).Item(9) = 0
                End If

                If IsNumeric(mydt2.Rows(e.RowIndex).Item(ColC04)) = False Then
                    mydt2.Rows(e.RowIndex).Item(ColC04) = 0
                End If
                ' ColC05 = column 9 × ColC04, rounded to intRound places, e.g. 27 × 1.5 = 40.5.
                mydt2.Rows(e.RowIndex).Item(ColC05) = RoundS(mydt2.Rows(e.RowIndex).Item(9) * mydt2.Rows(e.RowIndex).Item(ColC04), intRound)
                ' sQty and sMod both start empty and are read back after the call, so the row
                ' receives whatever fun_單位換算 leaves in them.
                Call fun_單位換算(mydt2.Rows(e.RowIndex).Item("C03"), mydt2.Rows(e.RowIndex).Item("UnitQty"), "", "", sQty, sMod)
                mydt2.Rows(e.RowIndex).Item("PurQty") = sQty
                mydt2.Rows(e.RowIndex).Item("PurQtyMod") = sMod
                ' The totals are refreshed and the handler leaves, so the second half below does
                ' not run for these columns.
                SamMoney(prosum, allsum)
                Exit Sub
            ' This case has no body; columns 5 and 7 fall through to the code after End Select.
            Case 5, 7
            Case Else
                Exit Sub
        End Select

        If IsNumeric(mydt2.Rows(e.RowIndex).Item("PurQty")) = False Then
            mydt2.Rows(e.RowIndex).Item("PurQty") = 0
        End If
        If IsNumeric(mydt2.Rows(e.RowIndex).Item("PurQtyMod")) = False Then
            mydt2.Rows(e.RowIndex).Item("PurQtyMod") = 0
        End If

        ' Fix truncates toward zero before CInt, so 2.7 becomes 2 and -2.7 becomes -2, and PurQty
        ' is written back as a whole number.
        sQty = CInt(Fix(mydt2.Rows(e.RowIndex).Item("PurQty")))
        mydt2.Rows(e.RowIndex).Item("PurQty") = sQty
        ' Column 9 = PurQty × UnitQty + PurQtyMod, rounded. For example, PurQty 2, UnitQty 12 and
        ' PurQtyMod 3 give 27.
        mydt2.Rows(e.RowIndex).Item(9) = RoundS(CDbl(mydt2.Rows(e.RowIndex).Item("PurQty").ToString) * CDbl(mydt2.Rows(e.RowIndex).Item("UnitQty")) + CDbl(mydt2.Rows(e.RowIndex).Item("PurQtyMod")), intRound)

        If IsNumeric(mydt2.Rows(e.RowIndex).Item("C03")) = False Then
            mydt2.Rows(e.RowIndex).Item("C03") = 0
        End If
        If IsNumeric(mydt2.Rows(e.RowIndex).Item("C04")) = False Then
            mydt2.Rows(e.RowIndex).Item("C04") = 0
        End If
        ' C05 is recomputed by column name from C03 and C04, each reset to 0 first if it is not
        ' numeric.
        mydt2.Rows(e.RowIndex).Item("C05") = RoundS(mydt2.Rows(e.RowIndex).Item("C03") * mydt2.Rows(e.RowIndex).Item("C04"), intRound)
        SamMoney(prosum, allsum)

    End Sub
    ''' <summary>
    ''' Column 0 removes a row after confirmation, and column 19 edits the row's ColFlag. Both act
    ''' on DataGridView1.CurrentRow rather than on e.RowIndex.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

        If e.RowIndex < 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case 0
                If myDataFlag = 0 Then Exit Sub
                If DataGridView1.RowCount <= 0 Then Exit Sub
                If DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub
                ' A lone row with a blank column 2 is treated as empty, so there is nothing to
                ' remove. Because And does not short-circuit, both sides are evaluated.
                If mydt2.Rows.Count = 1 And mydt2.Rows(DataGridView1.CurrentRow.Index).Item(2).ToString.Trim = "" Then Exit Sub
                ' Only a dialog result equal to 1, the value of MsgBoxResult.Ok, proceeds.
                If CDbl(CStr(MsgBox_fw(MBastIn.LanguageText("1219", "是否要移除「") & strNewLine & mydt2.Rows(DataGridView1.CurrentRow.Index).Item(3) & "，" & "[" & mydt2.Rows(DataGridView1.CurrentRow.Index).Item(2).ToString.Trim & "]", MsgBoxStyle.OkCancel, ""))) = 1 Then
                    ' The last remaining row is cleared in place instead of removed, so the grid
                    ' keeps one row.
                    If mydt2.Rows.Count = 1 Then
                        mydt2.Rows(DataGridView1.CurrentRow.Index).Item(1) = Nothing
                        mydt2.Rows(DataGridView1.CurrentRow.Index).Item(2) = ""
                        mydt2.Rows(DataGridView1.CurrentRow.Index).Item(3) = ""
                        mydt2.Rows(DataGridView1.CurrentRow.Index).Item(4) = ""
                        mydt2.Rows(DataGridView1.CurrentRow.Index).Item(5) = 0
                        mydt2.Rows(DataGridView1.CurrentRow.Index).Item(7) = 0
                        mydt2.Rows(DataGridView1.CurrentRow.Index).Item(9) = 0
                        mydt2.Rows(DataGridView1.CurrentRow.Index).Item(ColC04) = 0
                        mydt2.Rows(DataGridView1.CurrentRow.Index).Item(ColC05) = 0
                        mydt2.Rows(DataGridView1.CurrentRow.Index).Item(ColC06) = 0
                        mydt2.Rows(DataGridView1.CurrentRow.Index).Item(ColQty) = 0
                        mydt2.Rows(DataGridView1.CurrentRow.Index).Item(8) = ""
                        mydt2.Rows(DataGridView1.CurrentRow.Index).Item(Col批號) = ""
                        mydt2.Rows(DataGridView1.CurrentRow.Index).Item(Col有效日) = ""
                        mydt2.Rows(DataGridView1.CurrentRow.Index).Item(16) = ""
                        mydt2.Rows(DataGridView1.CurrentRow.Index).Item(Col_GS4) = ""
                        mydt2.Rows(DataGridView1.CurrentRow.Index).Item(6) = "" '管理庫存
                        mydt2.Rows(DataGridView1.CurrentRow.Index).Item(ColFlag) = ""
                    Else
                        mydt2.Rows.RemoveAt(DataGridView1.CurrentRow.Index)
                    End If
                End If
                ' Totals are recomputed even when the user cancels.
                SamMoney(prosum, allsum)
            Case 19
                If DataGridView1.RowCount <= 0 Then Exit Sub
                If DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub
                If mydt2.Rows.Count = 1 And mydt2.Rows(DataGridView1.CurrentRow.Index).Item(2).ToString.Trim = "" Then Exit Sub
                Dim nFrmp1 As frmQuotationFlag2
                nFrmp1 = New frmQuotationFlag2
                nFrmp1.Owner = Me
                ' new_flag1 is passed into gHelp, and its value after the call is what gets
                ' stored.
                Dim new_flag1 As String = mydt2.Rows(DataGridView1.CurrentRow.Index).Item(ColFlag)
                If nFrmp1.gHelp(mydt2.Rows(DataGridView1.CurrentRow.Index).Item(2), mydt2.Rows(DataGridView1.CurrentRow.Index).Item(3), "0", new_flag1) Then
                    ' With myDataFlag 0, the new flag is also written at once to TBB164.C07 for
                    ' the row matching A01 and A03, with single quotes doubled. Otherwise it is
                    ' stored only in mydt2.
                    If myDataFlag = 0 Then
                        mydt2.Rows(DataGridView1.CurrentRow.Index).Item(ColFlag) = new_flag1
                        Dim sqlstr As String
                        sqlstr = " Update TBB164 set C07='" & Replace(new_flag1 & "", "'", "''") & "'"
                        sqlstr = sqlstr & String.Format(" where A01={0}", SqlInsert(TxtA01.Text, False))
                        sqlstr = sqlstr & String.Format(" and A03={0}", SqlInsert(mydt2.Rows(DataGridView1.CurrentRow.Index).Item(ColA03), True))
                        AdoConn1.objCmd.CommandText = sqlstr
                        ' This runs outside any transaction and takes effect immediately.
                        AdoConn1.objCmd.ExecuteNonQuery()
                    Else
                        mydt2.Rows(DataGridView1.CurrentRow.Index).Item(ColFlag) = new_flag1
                    End If
                End If
        End Select

    End Sub
    Private Sub TxtC01_DoubleClick(sender As System.Object, e As System.EventArgs) Handles TxtC01.DoubleClick
        ' The date picker opens only when the box is editable.
        If TxtC01.ReadOnly = True Then Exit Sub
        TxtC01.Text = ShowHelp.SelectDate(TxtC01.Text, "", False, False, False)
    End Sub
    Private Sub TxtC08_DoubleClick(sender As System.Object, e As System.EventArgs) Handles TxtC08.DoubleClick
        If TxtC08.ReadOnly = True Then Exit Sub
        Dim mystr As String
        Dim asd() As String
        ' The help result is split on "|_|". The first part goes to TxtC08 and the second to
        ' LabC08. A blank result leaves both unchanged.
        mystr = ShowHelp.GetHelp("1", "COL2", "", "", "", "", True, ComboC09, "", "")
        If mystr.Trim = "" Then Exit Sub
        asd = Split(mystr, "|_|")
        TxtC08.Text = asd(0)
        LabC08.Text = asd(1)
    End Sub
    Private Sub cmdHelp_Click(sender As System.Object, e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp("frmItemBOM", "", "")
    End Sub
    Private Sub TxtIn_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtIn.KeyPress
        ' Only Enter (character 13) with non-blank text starts a lookup.
        If TxtIn.Text.Trim = "" Then Exit Sub
        If e.KeyChar = Chr(13) Then
            Sub_ItemBaCode()
        End If
    End Sub
    ''' <summary>
    ''' The barcode in TxtIn is resolved through fun_TSQL_ItemBaCode into dtVerson, and only row 0
    ''' is read. Errors are raised through Err into the Catch, which shows them with ShowMsg.
    ''' Finally clears TxtIn and returns focus to it whether or not the lookup worked.
    ''' </summary>
    Private Sub Sub_ItemBaCode()
        Dim bar(0) As String
        Dim bcode As String
        Dim gcode As String
        bcode = ""
        gcode = ""
        Try
            Dim strErr As String
            strErr = ""
            Dim dtVerson As DataTable
            dtVerson = New DataTable
            ' On failure strErr becomes the error text and Err.Raise jumps to Catch, so the Exit
            ' Sub after it is never reached.
            If fun_TSQL_ItemBaCode(CheckBox2.Tag, CheckBox2.Text, Me.Name, TxtIn.Text, dtVerson, strErr) = False Then
                Err.Description = strErr
                Err.Raise(1)
                Exit Sub
            End If
            ' Appending "" turns DBNull into an empty string.
            bar(0) = dtVerson.Rows(0).Item("A01") & ""
            bcode = dtVerson.Rows(0).Item("批號") & ""
            gcode = dtVerson.Rows(0).Item("有效日") & ""
            Dim temS As String
            temS = dtVerson.Rows(0).Item("GS") & ""

            ' When PuC203 is "A", scanning an item already in the grid adds 1 to that row instead
            ' of adding a new row. With publeB5GS true, a match must also have the same 批號 and
            ' 有效日.
            If PuC203 = "A" Then
                Dim vrows As DataRow()
                Dim vrowsINt As Integer
                Dim vdt2 As DataTable
                vdt2 = New DataTable
                vdt2 = mydt2.Copy
                If publeB5GS = False Then
                    vrows = vdt2.Select("C01='" & bar(0) & "'")
                Else
                    vrows = vdt2.Select("C01='" & bar(0) & "' and 批號='" & bcode & "' and 有效日='" & gcode & "'")
                End If
                If vrows.Length > 0 Then
                    ' The index found in the copy is used on DataGridView1, which relies on grid
                    ' rows being in the same order as mydt2 rows.
                    vrowsINt = vdt2.Rows.IndexOf(vrows(0))
                    ' Setting a cell's Value raises CellValueChanged, so the row's dependent
                    ' columns are recalculated there.
                    If PuC756 = "A" Then
                        DataGridView1.Rows(vrowsINt).Cells(5).Value = DataGridView1.Rows(vrowsINt).Cells(5).Value + 1
                    Else
                        DataGridView1.Rows(vrowsINt).Cells("C03").Value = DataGridView1.Rows(vrowsINt).Cells("C03").Value + 1
                    End If
                    DataGridView1.CurrentCell = DataGridView1.Rows(vrowsINt).Cells(3)
                Else
                    SaleCodeAdd(bar, "", "", "", "")
                End If
            Else
                SaleCodeAdd(bar, "", "", "", "")
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            TxtIn.Text = ""
            TxtIn.Focus()
            DataGridView1.CurrentCell.Selected = True
            DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor
        End Try

    End Sub
    Private Sub ButtonToOther_Click(sender As Object, e As EventArgs) Handles ButtonToOther.Click
        If TxtA01.Text.Trim = "" Then Exit Sub
        If mydt2.Rows.Count <= 0 Then Exit Sub
        ' sub_FormLoadMose(True) is paired with sub_FormLoadMose(False) in Finally, so it is
        ' undone on every exit path.
        sub_FormLoadMose(True)
        Try
            Dim newFrm As frmBOMCombi
            newFrm = New frmBOMCombi
            ' Only a True result from gHelp flips the buttons, refreshes the labels and marks the
            ' mydt1 rows.
            If newFrm.gHelp(TxtA01.Text) Then
                ButtonToOther.Visible = False
                ButtonDeLOther.Visible = True

                LabType.Text = fw("加工狀態：") & fw("已加工")
                LabEditEND.Text = fun_User最後修改者資訊(AdoConn1, "TBB163", TxtA01.Text.Trim, "")

                Dim mystr As String
                mystr = AdoConn1.GetData(AdoConn1, "select C20 from TBB163 where A01='" & Replace(TxtA01.Text, "'", "''") & "'", False)
                ' An empty C20 clears both the link text and its Tag.
                If Trim(mystr) = "" Then
                    LinkLab廠商加工費用.Text = ""
                    LinkLab廠商加工費用.Tag = ""
                Else
                    LinkLab廠商加工費用.Text = "廠商加工費用"
                    LinkLab廠商加工費用.Tag = Trim(myRS.Current("C20") & "")
                End If

                Dim FindRows As DataRow()
                ' The list rows for the same A01 get C06 = "Y" and the fetched C20, so they match
                ' the record without a requery.
                FindRows = mydt1.Select("A01='" & TxtA01.Text.Trim & "'", "")
                For Each DRow1 As DataRow In FindRows
                    DRow1.Item("C06") = "Y"
                    DRow1.Item("C20") = mystr & ""
                Next
            End If
            ' The dialog is closed and disposed whether gHelp returned True or False.
            newFrm.Close()
            newFrm.Dispose()
        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        Finally
            sub_FormLoadMose(False)
        End Try
    End Sub


    ''' <summary>
    ''' Cancelling loads the TBB163 header and refuses if it is missing or C35 is non-blank. It then
    ''' runs three reversal helpers, clears C33, C34, C21 and C06, stamps C17 and C19, and commits.
    ''' </summary>
    Private Sub ButtonDeLOther_Click(sender As Object, e As EventArgs) Handles ButtonDeLOther.Click
        If TxtA01.Text.Trim = "" Then Exit Sub
        If mydt2.Rows.Count <= 0 Then Exit Sub
        Dim mysql As String
        mysql = ""
        Dim sb1 As New System.Text.StringBuilder
        Dim mydt11 As DataTable
        mydt11 = New DataTable
        sub_FormLoadMose(True)
        Try
            ' The transaction is attached to the shared objCmd, and each helper receives AdoConn1,
            ' so their work belongs to this transaction.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            sb1.Clear()
            sb1.AppendLine("select * from TBB163")
            sb1.AppendLine(String.Format("where A01={0}", SqlInsert(TxtA01.Text, False)))
            mydt11 = AdoConn1.GetDataTable(AdoConn1, sb1.ToString, mysql)
            If mysql <> "" Then
                Err.Description = mysql
                Err.Raise(1)
            End If
            If mydt11.Rows.Count <= 0 Then
                Err.Description = "資料發生異常,請重新查詢。"
                Err.Raise(1)
                Exit Sub
            End If
            If Trim(mydt11.Rows(0).Item("C35") & "") <> "" Then
                Err.Description = "這張加工單是【系統拋轉】無法編輯或刪除與取消加工"
                Err.Raise(1)
                Exit Sub
            End If

            ' An error is raised only when a helper returns False and also sets mysql. A False
            ' result with an empty message lets processing continue.
            If fun_BOM取消領料處理(AdoConn1, mydt11.Rows(0).Item("C33") & "", mydt11.Rows(0).Item("C09") & "", mydt11.Rows(0).Item("C21") & "", mysql) = False Then
                If mysql <> "" Then
                    Err.Description = mysql
                    Err.Raise(1)
                End If
            End If

            If fun_BOM取消組裝入庫處理(AdoConn1, mydt11.Rows(0).Item("C34") & "", mydt11.Rows(0).Item("C32") & "", mydt11.Rows(0).Item("C21") & "", mysql) = False Then
                If mysql <> "" Then
                    Err.Description = mysql
                    Err.Raise(1)
                End If
            End If

            If fun_加工費用to其他支出_del(AdoConn1, TxtA01.Text, mysql) = False Then
                If mysql <> "" Then
                    Err.Description = mysql
                    Err.Raise(1)
                End If
            End If

            sb1.Clear()
            sb1.AppendLine("Update TBB163 set")
            sb1.AppendLine(String.Format("C33={0},", SqlInsert("", False)))
            sb1.AppendLine(String.Format("C34={0},", SqlInsert("", False)))
            sb1.AppendLine(String.Format("C21={0},", SqlInsert("", False)))
            sb1.AppendLine(String.Format("C06={0},", SqlInsert("", False)))
            ' InvariantCulture keeps the slashes and colons literal whatever the local date
            ' separators are.
            sb1.AppendLine(String.Format("C17={0},", SqlInsert(Now.ToString("yyyy/MM/dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture), False)))
            sb1.AppendLine(String.Format("C19={0}", SqlInsert(PubLoginID, False)))
            sb1.AppendLine(String.Format("where A01={0}", SqlInsert(TxtA01.Text, False)))
            AdoConn1.objCmd.CommandText = sb1.ToString
            AdoConn1.objCmd.ExecuteNonQuery()

            ' The commit comes before any UI update. UI errors are swallowed by the inner Try, so
            ' they cannot reach the outer Catch and roll back a committed transaction.
            AdoConn1.objCmd.Transaction.Commit()
            MsgBox_fw("取消加工完成", MsgBoxStyle.OkOnly, "")
            Try
                LabType.Text = fw("加工狀態：") & fw("未加工")
                ButtonDeLOther.Visible = False
                ButtonToOther.Visible = True
                LabEditEND.Text = fun_User最後修改者資訊(AdoConn1, "TBB163", TxtA01.Text.Trim, "")
                LinkLab廠商加工費用.Text = ""
                LinkLab廠商加工費用.Tag = ""
                Dim FindRows As DataRow()
                FindRows = mydt1.Select("A01='" & TxtA01.Text.Trim & "'", "")
                For Each DRow1 As DataRow In FindRows
                    DRow1.Item("C06") = ""
                    DRow1.Item("C20") = ""
                Next
            Catch ex As Exception

            End Try
        Catch ex As Exception
            ' Any raised step, including the guard checks, undoes every change made since
            ' BeginTransaction.
            AdoConn1.objCmd.Transaction.Rollback()
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        Finally
            sub_FormLoadMose(False)
        End Try
    End Sub
    Private Sub Cbarcode_Click(sender As Object, e As EventArgs) Handles Cbarcode.Click
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim frm As New frmBarcode2
        frm.Owner = Me
        ' The barcode dialog opens modally, seeded with the current A01.
        frm.TextBoxIN.Text = TxtA01.Text
        frm.ShowDialog()
    End Sub
    Private Sub ComboBoxPRI_SelectedValueChanged(sender As Object, e As EventArgs)
    End Sub
    Private Sub getsupinbarcode(notype As String, bar1 As String)
        Dim strSql As String
        Dim dt As DataTable
        dt = New DataTable
        strSql = ""
        ' notype "A" matches the scanned value on TBA011.A01, and any other value matches it on
        ' TBA011.C30.
        If notype = "A" Then
            strSql = "select c.A01,c.C02 from ((TBA011 a inner join TBA006Item b on a.A01 = b.A02) inner join TBA006 c on b.A01 = c.A01)" & " where a.A01 =" & SqlInsert(bar1, False) & ""
        Else
            strSql = "select c.A01,c.C02 from ((TBA011 a inner join TBA006Item b on a.A01 = b.A02) inner join TBA006 c on b.A01 = c.A01)" & " where a.C30 =" & SqlInsert(bar1, False) & ""
        End If
        If Fun_GetData(AdoConn1, strSql, dt, False) = True Then
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' prosum is rebuilt as the sum of ColC05 over all grid rows, and allsum is reset to 0. Cells
    ''' that are not numeric, including empty ones, are skipped, so 40.5, blank and 10 give 50.5.
    ''' Both parameters are ByRef, so fields passed in are updated.
    ''' </summary>
    Private Sub SamMoney(ByRef prosum As Double, ByRef allsum As Double)
        prosum = 0
        allsum = 0
        Dim i As Integer
        For i = 0 To DataGridView1.RowCount - 1
            If IsNumeric(DataGridView1.Rows(i).Cells(ColC05).Value & "") = True Then
                prosum = prosum + DataGridView1.Rows(i).Cells(ColC05).Value
            End If
        Next i
    End Sub

End Class
