' A modal dialog that sums reminder rows per 身份類別 and opens a detail query when a count is
' clicked. gHelp copies the caller's table into mydt2 and shows the form. Load then builds the
' four columns of mydt1 and calls ShowGrid, which adds a summary row holding each category's
' counts of rows with a positive 餘額提醒 and a positive 到期提醒. Clicking a count cell in column 2 or 3
' gathers the matching 預收單號 values from mydt2 into an SQL IN filter and hands it to
' frmAdvanceRecQuest.
Imports System.Data.SqlClient

Public Class frmACMainPay

	Private myInfileFlag As String = ""
	Private myFromName As String = ""
	Private mydt1 As New DataTable
	Private mydt2 As New DataTable
	''' <summary>
	''' These indexes follow the order in which Load adds columns to mydt1, so columns 2 and 3 in
	''' CellContentClick are the two count columns.
	''' </summary>
	Private Const Col身份類別 As Integer = 0
	Private Const Col身份名稱 As Integer = 1
	Private Const Col餘額提醒 As Integer = 2
	Private Const Col到期提醒 As Integer = 3

	''' <summary>
	''' The copy must be made before ShowDialog, because ShowDialog raises Load, which reads mydt2;
	''' the caller's table is not touched afterwards.
	''' </summary>
	Function gHelp(ByVal dtRemind As DataTable) As Boolean

		Try
			mydt2 = dtRemind.Copy()

			Me.ShowDialog()
			Return True
		Catch ex As Exception
			Return False
		End Try
	End Function

	Private Sub frmCustOrderSet_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
		Me.Text = ""
		Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & fw("預收貨款提醒")
		Me.Icon = AppFromIcon()
		SetFontSize(Me)
		Try
			ms_ttf(Me, "微軟正黑體")

			' Columns added without a type default to String, so the counts are stored as text.
			mydt1.Columns.Add("身份類別")
			mydt1.Columns.Add("身份名稱")
			mydt1.Columns.Add("餘額提醒")
			mydt1.Columns.Add("到期提醒")


			ShowGrid()
		Catch ex As Exception
			Fun_Days.MsgBox_fw(Err.Description)
		End Try
	End Sub

	Private Sub ShowGrid()

		' Grouping yields each distinct category once, in sorted order; the inner query then
		' rescans mydt2 with trimmed comparison.
		Dim QryRows = From x In mydt2
				Group By Key = x("身份類別") Into Group
				Order By Key
			  Select Key, Group

		Dim row As DataRow
		Dim intI As Integer = 0
		For Each MyRowz In QryRows
			Dim QryRowsd = From x In mydt2
				Where x("身份類別").ToString.Trim = MyRowz.Key.ToString.Trim
							 Select x


			' myString resets for every group, so the first row of a non-blank category takes the
			' first branch. A blank category equals the empty myString and goes to the Else branch
			' instead.
			Dim myString As String = ""

			For Each MyRowdz In QryRowsd

				If myString <> Trim(MyRowdz.Item("身份類別").ToString) Then



					myString = Trim(MyRowdz.Item("身份類別").ToString)

					' Example: category A with three rows whose 餘額提醒 values are 0, 5 and 2 and
					' whose 到期提醒 values are all 0 gives counts 2 and 0. If both counts are 0, no
					' row is added.
					Dim QryStatus1 = From x In mydt2
						Where x("身份類別").ToString.Trim = myString And Convert.ToDecimal(x("餘額提醒")) > 0
					  Select x

					Dim QryStatus2 = From x In mydt2
						Where x("身份類別").ToString.Trim = myString And Convert.ToDecimal(x("到期提醒")) > 0
						Select x

					If QryStatus1.Count > 0 Or QryStatus2.Count > 0 Then
						row = mydt1.NewRow
						row.Item("身份類別") = MyRowdz.Item("身份類別")
						' IIf evaluates both branches, and a blank name is shown as 無身份顧客.
						row.Item("身份名稱") = IIf(Trim(MyRowdz.Item("身份名稱")) = "", "無身份顧客", Trim(MyRowdz.Item("身份名稱")))

						row.Item("餘額提醒") = QryStatus1.Count
						row.Item("到期提醒") = QryStatus2.Count

						mydt1.Rows.Add(row)

					End If
				Else
					If intI = 0 Then
					Dim QryStatus1 = From x In mydt2
						 Where x("身份類別").ToString.Trim = myString And Convert.ToDecimal(x("餘額提醒")) > 0
					   Select x

					Dim QryStatus2 = From x In mydt2
						 Where x("身份類別").ToString.Trim = myString And Convert.ToDecimal(x("到期提醒")) > 0
						 Select x

					If QryStatus1.Count > 0 Or QryStatus2.Count > 0 Then
						row = mydt1.NewRow
						row.Item("身份類別") = MyRowdz.Item("身份類別")
							row.Item("身份名稱") = IIf(Trim(MyRowdz.Item("身份名稱")) = "", "無身份顧客", Trim(MyRowdz.Item("身份名稱")))
						row.Item("餘額提醒") = QryStatus1.Count
						row.Item("到期提醒") = QryStatus2.Count

						mydt1.Rows.Add(row)

					End If

						intI = intI + 1
					End If
				End If

			Next
		Next

		Me.DataGridView1.DataSource = mydt1

		Me.DataGridView1.ReadOnly = True

		With Me.DataGridView1
			.RowHeadersWidth = 25
			.ColumnHeadersHeight = 30
			.RowHeadersWidth = 25

			Dim DgColumnWth0 As Int16 = Int((Me.DataGridView1.Width) / 4)

			For intC As Integer = 0 To .ColumnCount - 1
				.Columns(intC).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
				' NotSortable keeps the grid rows in the same order as mydt1, which
				' CellContentClick relies on when it indexes mydt1 with e.RowIndex.
				.Columns(intC).SortMode = DataGridViewColumnSortMode.NotSortable
			Next

			' The category code stays in the data at index 0 for the click lookup, but it is
			' hidden from view.
			.Columns(0).Visible = False
		End With
	End Sub


	Private Sub DataGridView1_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
		Dim intRow As Integer = e.RowIndex
	End Sub

	Private Sub DataGridView1_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
	End Sub

	Private Sub DataGridView1_CellLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
	End Sub

	Private Sub DataGridView1_CellValidated(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
		' Clears any error text on the row once the cell has validated.
		DataGridView1.Rows(e.RowIndex).ErrorText = Nothing
	End Sub

	Private Sub DataGridView1_CellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
		If (e.FormattedValue.ToString.Length = 0) Then Exit Sub
		Dim intCol As Integer = e.ColumnIndex

	End Sub

	Private Sub DataGridView1_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged

		If e.RowIndex < 0 Then Exit Sub

		Dim intRow As Integer = e.RowIndex
		Dim intCol As Integer = e.ColumnIndex

	End Sub

	Private Sub DataGridView1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridView1.KeyPress
		Dim intCol As Integer = DataGridView1.CurrentCell.ColumnIndex

	End Sub

	Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

	End Sub

	Private Sub DataGridView1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
		If e.RowIndex >= 0 Then
			If Me.DataGridView1.RowCount > 0 Then
				If Me.DataGridView1.CurrentCell.RowIndex >= 0 Then
					Dim myFilter As String = ""
					Dim str_A02() As String = Nothing
					Dim str_A03() As String = Nothing
					Dim str_str_A05() As String = Nothing
					Dim Fld_SrhR As String = ""
					' Only the two count columns open a detail query; clicks on other columns do
					' nothing.
					Select Case e.ColumnIndex
						Case 2
							Dim myQs_status1 = From x In mydt2
									Where x("身份類別").ToString.Trim = Me.mydt1.Rows(e.RowIndex).Item("身份類別").ToString.Trim And Convert.ToDecimal(x("餘額提醒").ToString.Trim) > 0
								  Select x

							If myQs_status1.Count > 0 Then
								Dim myRows_status1 As DataRow
								For Each myRows_status1 In myQs_status1

									' Doubling apostrophes keeps each number a valid SQL string
									' literal.
									myFilter = myFilter & "'" & myRows_status1.Item("預收單號").ToString.Trim.Replace("'", "''") & "',"
								Next

								If myFilter.Length > 0 Then
									' Drops the trailing comma. Example: numbers P1 and P2 give "
									' and a.A01 in('P1','P2')  and a.C10<>0 ".
									myFilter = myFilter.Substring(0, myFilter.Length - 1)
									myFilter = " and a.A01 in(" & myFilter & ") "
									myFilter = myFilter & " and a.C10<>0 "
								End If
								' The outer count check guarantees at least one number, so the
								' filter passed here is never empty.
								Dim frmHelp As New frmAdvanceRecQuest()
								frmHelp.Owner = Me
								frmHelp.gHelp("預收貨款餘額提醒", str_A02, str_A03, str_str_A05, "", myFilter, Fld_SrhR)
							End If

						Case 3

							Dim myQs_status1 = From x In mydt2
								Where x("身份類別").ToString.Trim = Me.mydt1.Rows(e.RowIndex).Item("身份類別").ToString.Trim And Convert.ToDecimal(x("到期提醒").ToString.Trim) > 0
									Select x

							If myQs_status1.Count > 0 Then
								For Each myRows_status1 In myQs_status1

									myFilter += "'" + myRows_status1.Item("預收單號").ToString.Replace("'", "''") + "',"
								Next

								If myFilter.Length > 0 Then
									myFilter = myFilter.Substring(0, myFilter.Length - 1)
									myFilter = " and a.A01 in(" & myFilter & ") "
									' Due-date reminders filter on a non-empty C26 rather than the
									' non-zero C10 used for balance reminders.
									myFilter = myFilter & " and a.C26<>'' "
								End If
								Dim frmHelp As New frmAdvanceRecQuest()
								frmHelp.Owner = Me
								frmHelp.gHelp("預收貨款到期提醒", str_A02, str_A03, str_str_A05, "", myFilter, Fld_SrhR)
							End If


					End Select


				End If
			End If
		End If
	End Sub
End Class
