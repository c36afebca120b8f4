''' <summary>
''' Shows a caller-supplied DataTable of charge rows in DataGridView2 as a modal dialog that is
''' either editable or read-only, depending on the mode passed to gHelp. gHelp stores the table and
''' mode in fields and calls ShowDialog, which raises Load; Load binds the grid through ShowGrid2
''' and then applies UnLocks or Locks. In editable mode, clicking or double-clicking the code or
''' name columns (which one depends on puC9001) opens a selector form. The codes it returns are
''' looked up in TBA012 or TBA140, depending on PuC836, and added as rows. Amounts are checked as
''' numeric and stored as rounded absolute values, and the first column deletes a row after
''' confirmation.
''' </summary>
Public Class frmOtherPay
   ''' <summary>
   ''' Flag that gHelp returns; the Catch in gHelp swallows errors, so the caller gets whatever
   ''' value this holds at that point.
   ''' </summary>
   Dim leOK As Boolean = False
   ''' <summary>
   ''' Table bound to the grid and shared by every handler. Handlers read
   ''' NDatatable.Rows(e.RowIndex), so grid row indices must match table row indices.
   ''' </summary>
   Dim NDatatable As New DataTable
   ''' <summary>
   ''' Dialog mode: 0 makes every grid handler exit early, and Load unlocks the grid only when this
   ''' equals 1.
   ''' </summary>
   Dim sState As Short = 0

   ''' <summary>
   ''' Grid column positions that are also used as column indexes into NDatatable, so the table's
   ''' columns must be ordered G2D, SC01, C01, SC02, SC08, SC09 for both to agree.
   ''' </summary>
   Dim G2ColDel = 0, G2ColSC01 = 1, G2ColC01 = 2, G2ColSC02 = 3, G2ColSC08 = 4, G2ColSC09 = 5

   ''' <summary>
   ''' The table is stored by reference before ShowDialog, which blocks until the form closes; any
   ''' edits made in the grid are therefore already in the caller's object.
   ''' </summary>
   Public Function gHelp(ByRef dt As DataTable, ByVal sType As Short) As Boolean
      Try
         NDatatable = dt
         sState = sType

         Me.ShowDialog()

         If leOK = True Then
            dt.Reset()
            For k = 0 To NDatatable.Rows.Count - 1
               ' Each amount is rounded to intRound places before it goes back to the caller.
               NDatatable.Rows(k)("SC02") = RoundS(NDatatable.Rows(k)("SC02"), intRound)
            Next
            dt = NDatatable
         End If
      Catch ex As Exception

      End Try
      Return leOK
   End Function

   Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
      Me.Close()
   End Sub

   Private Sub frmOtherPay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
      Me.Icon = AppFromIcon()

      SetFontSize(Me)
      Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & fw("費用處理")

      Call ShowGrid2()

      ' The Short mode is compared with the string "1" through VB's implicit conversion; every
      ' other value gives the read-only layout.
      If sState = "1" Then
         Cancel.Text = "存檔關閉"
         Call UnLocks()
      Else
         Cancel.Text = "關閉"
         Call Locks()
      End If
   End Sub


   Private Sub Locks()
      ' A white selection colour hides the highlight, so the read-only grid looks unselected.
      DataGridView2.DefaultCellStyle.SelectionBackColor = Color.White : DataGridView2.ReadOnly = True : DataGridView2.ClearSelection()

      DataGridView2.Columns(G2ColDel).Visible = False
   End Sub

   Private Sub UnLocks()
      DataGridView2.Columns(G2ColDel).Visible = True : DataGridView2.ReadOnly = False

      ' Code and name can only be filled through the selector forms, never typed.
      DataGridView2.Columns(G2ColSC01).ReadOnly = True
      DataGridView2.Columns(G2ColC01).ReadOnly = True

      grid_chcolor(DataGridView2, "SC01")
   End Sub

   Private Sub ShowGrid2()
      Dim tR As DataRow
      DataGridView2.DataSource = NDatatable

      ' An empty table gets one placeholder row with a blank code and zero amount, so there is a
      ' row to click for adding codes. The delete handler also keeps at least this one row.
      If NDatatable.Rows.Count <= 0 Then
         tR = NDatatable.NewRow()
         tR("G2D") = "DL"
         tR("SC01") = ""
         tR("C01") = ""
         tR("SC02") = 0
         tR("SC08") = ""
         tR("SC09") = ""
         NDatatable.Rows.Add(tR)
      End If


      With DataGridView2
         ' Header texts are set only while the grid's Tag is empty; a Nothing Tag also compares
         ' equal to "" in VB.
         If .Tag = "" Then
            .Columns(G2ColDel).HeaderText = "+"
            .Columns(G2ColSC01).HeaderText = fw("費用科目")
            .Columns(G2ColC01).HeaderText = fw("費用名稱")
            .Columns(G2ColSC02).HeaderText = fw("費用金額")
            .Columns(G2ColSC08).HeaderText = fw("費用說明")

            fw_gridhand(DataGridView2)
         End If

         .Columns(G2ColSC09).Visible = False

         For i = 0 To .ColumnCount - 1
            ' Sorting is disabled because sorting the grid would reorder the bound view and break
            ' the match between grid row indices and NDatatable.Rows indices.
            .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            .RowHeadersWidth = 25

            Select Case i
               Case G2ColDel : .Columns(i).Width = 50
               Case G2ColSC08 : .Columns(i).Width = 300
               Case Else
                  .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            End Select


            If i = G2ColSC02 Then
               .Columns(i).DefaultCellStyle.Format = PubNumericGrid
               .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End If
         Next
      End With
   End Sub

   Private Sub DataGridView2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
      Select Case e.ColumnIndex
         Case 0
            ' Clicking the delete column's header only shows a hint message.
            If e.RowIndex < 0 Then Call MsgBox_fw("【項目代碼】任意列點擊2下，即可選擇其他支出的折抵項目。", MsgBoxStyle.OkOnly, "")

         Case G2ColSC01, G2ColC01
            If sState = 0 Then Exit Sub
            If e.RowIndex < 0 Then Exit Sub

            Dim s() As String = Nothing
            ' A single click opens the selector only when puC9001 is "A"; the double-click handler
            ' covers the other values, so just one of the two events fires it.
            If puC9001 <> "A" Then Exit Sub
            ' When PuC836 is "B", codes come from frmACCodeSelect and TBA012; otherwise they come
            ' from frmACCodeSEL2 and TBA140.
            If PuC836 = "B" Then
               If frmACCodeSelect.gHelp(s, "0") = True Then SaleCodeAdd_整批收款用(s)
            Else
               If frmACCodeSEL2.gHelp(s, "10") = True Then SaleCodeAdd_整批收款用_會計(s)
            End If
      End Select
   End Sub

   Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
      If sState = 0 Then Exit Sub
      If e.RowIndex < 0 Then Exit Sub

      Dim s() As String = Nothing

      Select Case e.ColumnIndex
         Case G2ColSC01, G2ColC01
            If puC9001 = "A" Then Exit Select
            If PuC836 = "B" Then
               If frmACCodeSelect.gHelp(s, "0") = True Then SaleCodeAdd_整批收款用(s)
            Else
               If frmACCodeSEL2.gHelp(s, "10") = True Then SaleCodeAdd_整批收款用_會計(s)
            End If
      End Select
      grid_chcolor(DataGridView2, "SC01")
   End Sub

   Private Sub DataGridView2_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
      If sState = 0 Then Exit Sub
      If e.RowIndex < 0 Then Exit Sub

      Select Case e.ColumnIndex
         Case G2ColSC01, G2ColC01
            DataGridView2.DefaultCellStyle.SelectionBackColor = SelectColor

         ' Amount and remark cells enter edit mode at once with the unlock colour, so typing
         ' replaces the value without an extra click.
         Case G2ColSC02, G2ColSC08
            DataGridView2.DefaultCellStyle.SelectionBackColor = UnLockColor
            DataGridView2(e.ColumnIndex, e.RowIndex).Style.BackColor = UnLockColor

            DataGridView2.BeginEdit(True)

         Case Else
            DataGridView2.DefaultCellStyle.SelectionBackColor = Color.White
      End Select
   End Sub

   Private Sub DataGridView2_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellLeave
      If sState = 0 Then Exit Sub
      If e.RowIndex < 0 Then Exit Sub

      ' Clears the colours set in CellEnter, so only the current cell stays highlighted.
      DataGridView2.DefaultCellStyle.SelectionBackColor = Color.White
      DataGridView2(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White

      Select Case e.ColumnIndex
         Case G2ColSC02, G2ColSC08
            DataGridView2.BeginEdit(False)
      End Select
   End Sub

   Private Sub DataGridView2_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellValidated
      If sState = 0 Then Exit Sub
      If e.RowIndex < 0 Then Exit Sub

      ' Clears the row error that CellValidating set once the cell passes.
      DataGridView2.Rows(e.RowIndex).ErrorText = Nothing
   End Sub

   Private Sub DataGridView2_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView2.CellValidating
      Dim x As String
      If sState = 0 Then Exit Sub
      If e.RowIndex < 0 Then Exit Sub
      ' A blank entry is not checked here; CellValueChanged turns it into 0.
      If e.FormattedValue.ToString.Length = 0 Then Exit Sub

      If e.ColumnIndex = G2ColSC02 Then
         If IsNumeric_X(e.FormattedValue.ToString) = False Then
            x = fw("錯誤!!金額，請輸入數值，勿輸入全形字體。")
            DataGridView2.Rows(e.RowIndex).ErrorText = x
            ' Cancelling keeps focus on the cell, and CancelEdit restores the previous value.
            e.Cancel = True : DataGridView2.CancelEdit()
            Call MsgBox_fw(x, MsgBoxStyle.OkOnly, "")
         End If
      End If
   End Sub

   Private Sub DataGridView2_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged
      If sState = 0 OrElse e.RowIndex < 0 Then Exit Sub

      If e.ColumnIndex = G2ColSC02 Then
         ' A value that cannot be read as a number becomes 0 before rounding, so the amount column
         ' never holds text.
         If Not IsNumeric(NDatatable.Rows(e.RowIndex).Item(G2ColSC02)) Then
            NDatatable.Rows(e.RowIndex).Item(G2ColSC02) = 0
         End If
         ' The stored amount is the absolute value of the rounded input, so a negative entry such
         ' as -50 is saved as positive.
         NDatatable.Rows(e.RowIndex).Item(G2ColSC02) = Math.Abs(RoundS(NDatatable.Rows(e.RowIndex).Item(G2ColSC02), intRound))
      End If
   End Sub

   ''' <summary>
   ''' Having a handler stops the grid's default error dialog for values the bound column rejects.
   ''' </summary>
   Private Sub DataGridView2_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError
   End Sub

   Private Sub DataGridView2_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
      Dim sGo As Boolean

      If sState = 0 Then Exit Sub
      If e.RowIndex < 0 Then Exit Sub
      If DataGridView2.RowCount <= 0 Then Exit Sub
      If DataGridView2.CurrentCell.RowIndex < 0 Then Exit Sub

      ' With a single row whose code is blank, there is nothing to delete, so the click is
      ' ignored.
      sGo = NDatatable.Rows.Count = 1
      If sGo = True And NDatatable.Rows(e.RowIndex).Item(G2ColSC01).ToString.Trim = "" Then Exit Sub

      If e.ColumnIndex = 0 Then
         ' The confirmation shows the LanguageText message, then the row's code and its name in
         ' brackets.
         If MsgBox_fw(LanguageText("1219", "") & strNewLine & NDatatable.Rows(e.RowIndex).Item(G2ColSC01).ToString.Trim & "，" & "[" & NDatatable.Rows(e.RowIndex).Item(G2ColC01).ToString.Trim & "]", MsgBoxStyle.OkCancel, "") = MsgBoxResult.Ok Then
            ' The last remaining row is blanked instead of removed, keeping the one-row minimum
            ' that ShowGrid2 sets up.
            If NDatatable.Rows.Count = 1 Then
               NDatatable.Rows(DataGridView2.CurrentRow.Index).Item(G2ColSC01) = ""
               NDatatable.Rows(DataGridView2.CurrentRow.Index).Item(G2ColC01) = ""
               NDatatable.Rows(DataGridView2.CurrentRow.Index).Item(G2ColSC02) = "0"
               NDatatable.Rows(DataGridView2.CurrentRow.Index).Item(G2ColSC08) = ""

               DataGridView2.ClearSelection() : DataGridView2(1, 0).Selected = True
               Exit Sub
            Else
               NDatatable.Rows.RemoveAt(e.RowIndex)
            End If
         End If
      End If
   End Sub

   Private Sub DataGridView2_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView2.CurrentCellDirtyStateChanged
   End Sub

   ''' <summary>
   ''' Adds a row for each selected code found in TBA012, using its A01 as SC01 and its C01 as the
   ''' name with a zero amount. Codes already present in the grid are skipped.
   ''' </summary>
   Private Sub SaleCodeAdd_整批收款用(ByRef aRet() As String)
      Dim i As Integer, sSQL As String

      Dim tbm2 As New DataTable, tbd2 As New DataTable
      Dim nx = ""

      ' Builds a quoted SQL list and doubles any single quotes. For example, codes A1 and O'K give
      ' 'A1','O''K', after the trailing comma is cut off below; null or blank entries are left
      ' out.
      For i = 0 To UBound(aRet)
         If aRet(i) IsNot Nothing AndAlso aRet(i).Trim <> "" Then nx = nx + "'" & aRet(i).Replace("'", "''") & "',"
      Next i

      ' If every selected entry was blank, no query runs and the table stays as it was.
      If nx.Trim <> "" Then
         nx = Strings.Left(nx.Trim, nx.Trim.Length - 1)

         sSQL = " Select A01,C01,C03 From TBA012 "
         sSQL = sSQL & " where A01 in (" & nx & ")"

         AdoConn1.objCmd.CommandText = sSQL
         AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
         AdoConn1.objAdapt.Fill(tbm2)

         For i = 0 To tbm2.Rows.Count - 1
            ' The view is filtered to the code to see whether it is already present, and the
            ' filter is cleared right away so grid indices match table rows again.
            NDatatable.DefaultView.RowFilter = "SC01='" & CStr(tbm2.Rows(i)("A01") & "").Replace("'", "''") & "'"
            Dim tdv As DataTable = NDatatable.DefaultView.ToTable
            NDatatable.DefaultView.RowFilter = ""
            If tdv.Rows.Count <= 0 Then
               Dim drow As DataRow = NDatatable.NewRow
               drow("G2D") = "DL"
               drow("SC01") = Trim(tbm2.Rows(i)("A01") & "")
               drow("C01") = Trim(tbm2.Rows(i)("C01") & "")
               drow("SC02") = 0
               drow("SC08") = ""
               ' New rows go in at the current grid row, above the selected row.
               NDatatable.Rows.InsertAt(drow, DataGridView2.CurrentRow.Index)
            End If

            tdv.Clear()
         Next i
         tbm2.Clear()

         ' Once real codes exist, rows with a blank code, such as the placeholder, are removed.
         If NDatatable.Rows.Count >= 2 Then
            For i = 0 To NDatatable.Rows.Count - 1
               If Trim(NDatatable.Rows(i)("SC01") & "") = "" Then NDatatable.Rows.RemoveAt(i)
            Next
         End If

      End If

      tbm2.Dispose()
   End Sub


   ''' <summary>
   ''' Same steps as SaleCodeAdd_整批收款用 but reads codes from TBA140; changes to one should be matched
   ''' in the other.
   ''' </summary>
   Private Sub SaleCodeAdd_整批收款用_會計(ByRef aRet() As String)
      Dim i As Integer, sSQL As String

      Dim tbm2 As New DataTable, tbd2 As New DataTable
      Dim nx = ""

      For i = 0 To UBound(aRet)
         If aRet(i) IsNot Nothing AndAlso aRet(i).Trim <> "" Then nx = nx + "'" & aRet(i).Replace("'", "''") & "',"
      Next i

      If nx.Trim <> "" Then
         nx = Strings.Left(nx.Trim, nx.Trim.Length - 1)

         sSQL = " Select A01,C01,C03 From TBA140 "
         sSQL = sSQL & " where A01 in (" & nx & ")"

         AdoConn1.objCmd.CommandText = sSQL
         AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
         AdoConn1.objAdapt.Fill(tbm2)

         For i = 0 To tbm2.Rows.Count - 1
            NDatatable.DefaultView.RowFilter = "SC01='" & CStr(tbm2.Rows(i)("A01") & "").Replace("'", "''") & "'"
            Dim tdv As DataTable = NDatatable.DefaultView.ToTable
            NDatatable.DefaultView.RowFilter = ""
            If tdv.Rows.Count <= 0 Then
               Dim drow As DataRow = NDatatable.NewRow
               drow("G2D") = "DL"
               drow("SC01") = Trim(tbm2.Rows(i)("A01") & "")
               drow("C01") = Trim(tbm2.Rows(i)("C01") & "")
               drow("SC02") = 0
               drow("SC08") = ""
               NDatatable.Rows.InsertAt(drow, DataGridView2.CurrentRow.Index)
            End If

            tdv.Clear()
         Next i
         tbm2.Clear()

         If NDatatable.Rows.Count >= 2 Then
            For i = 0 To NDatatable.Rows.Count - 1
               If Trim(NDatatable.Rows(i)("SC01") & "") = "" Then NDatatable.Rows.RemoveAt(i)
            Next
         End If

      End If

      tbm2.Dispose()
   End Sub

End Class
