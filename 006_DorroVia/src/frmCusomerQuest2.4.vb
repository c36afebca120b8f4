' Loads a customer result table into a grid on one tab and lets the user remove rows, map columns
' for an Excel export, record report criteria and collect customer codes from orders. Selecting
' TabPage4, directly or through Button5, runs ShowGrid, which fills the form-level table tbx
' through create_tb, binds it to DataGridView1 and formats it with fix_datagrid. Row removals,
' EXCEL_SHOT and LinkLabel3 all work on that same tbx, so they see whatever ShowGrid last loaded
' minus removed rows. The two subGetCid functions build SQL text with quote-doubled literals and
' return "" when inputs are missing or the query fails.
Imports DorroVia.Fun_Days
Imports DorroVia.MLogin
Imports DorroVia.Fun_App
Imports DorroVia.Fun_App9
Imports DorroVia.Fun_App10
Imports DorroVia.Fun_frmAuto

Partial Public Class frmCusomerQuest2
	Inherits System.Windows.Forms.Form



	''' <summary>
	''' Only TabPage4 triggers a reload. The wait label is shown and DoEvents runs before ShowGrid
	''' so the label paints before the possibly slow load; the label is hidden again afterwards.
	''' </summary>
	Private Sub TabControl2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl2.SelectedIndexChanged
		If TabControl2.SelectedTab.Name = "TabPage4" Then
			Fun_App.Show_Label(Me.lblSend2, "請稍後...", True)
			Application.DoEvents()
			ShowGrid()
			Application.DoEvents()
			Fun_App.Show_Label(Me.lblSend2, "", False)
		End If
	End Sub

	''' <summary>
	''' The grid is hidden while it is rebound and restyled, and Finally shows it again even after
	''' an error. When create_tb fails, the count label is cleared and hidden, and the grid keeps
	''' its previous DataSource.
	''' </summary>
	Private Sub ShowGrid()
		Dim msg As String = ""
		Try
			DataGridView1.Visible = False
			If Me.create_tb(tbx, msg) Then
				Application.DoEvents()
				DataGridView1.DataSource = tbx
				DataGridView1.Refresh()
				Application.DoEvents()
				fix_datagrid()
				' For example, a table of 12 rows gives "共" + "12" + "筆資料", with each literal
				' passed through fw.
				Labelmail_msg.Text = fw("共") + CStr(tbx.Rows.Count) + fw("筆資料") '顯示筆數
				Labelmail_msg.Visible = True
			Else
				Labelmail_msg.Text = ""
				Labelmail_msg.Visible = False
			End If

		Catch ex As Exception
			' Any failure in loading, binding or fix_datagrid, such as a missing column name, ends
			' here as a message box.
			Fun_Days.MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
		Finally
			DataGridView1.Visible = True
		End Try
	End Sub


	''' <summary>
	''' Selecting TabPage4 raises SelectedIndexChanged and so reloads the grid. If TabPage4 is
	''' already selected, no event fires and nothing reloads.
	''' </summary>
	Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
		TabControl2.SelectedTab = TabPage4
		Application.DoEvents()

	End Sub

	''' <summary>
	''' Renaming the A01 header and calling fw_gridhand run only while the grid's Tag is empty. The
	''' column steps below run on every load.
	''' </summary>
	Private Sub fix_datagrid()
		With DataGridView1
			If DataGridView1.Tag = "" Then
				DataGridView1.Columns("A01").HeaderText = fw("顧客編號")
				fw_gridhand(DataGridView1)
			End If
			' Freezing 室內電話 also keeps every column to its left fixed while scrolling sideways.
			' Both column names must exist in tbx, or the lookup returns Nothing and ShowGrid's
			' handler reports the error.
			DataGridView1.Columns("室內電話").Frozen = True
			DataGridView1.Columns("儲值號碼F").Visible = False
			For i As Integer = 0 To DataGridView1.ColumnCount - 1
				' Turning off sorting keeps grid row positions equal to tbx row positions. The row
				' removal in CellContentClick relies on this.
				DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
				DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
				' Column names are compared with the fw form of each label, so only the three
				' money and count columns get the numeric format and right alignment.
				If DataGridView1.Columns(i).Name.Trim = fw("累計消費") Or DataGridView1.Columns(i).Name.Trim = fw("累計消費次") Or DataGridView1.Columns(i).Name.Trim = fw("應收帳款到期金額總計") Then
					DataGridView1.Columns(i).DefaultCellStyle.Format = PubNumericGrid
					DataGridView1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
				End If
			Next
		End With
	End Sub

	''' <summary>
	''' A click in the first column deletes that row from tbx itself, not only from the view. The
	''' deletion uses e.RowIndex, which matches tbx because sorting is disabled. The count label is
	''' then rewritten, so it drops by one with each removal.
	''' </summary>
	Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
		If e.ColumnIndex = 0 AndAlso DataGridView1.RowCount > 0 AndAlso DataGridView1.CurrentCell.RowIndex >= 0 Then
			SyncLock tbx
				tbx.Rows.RemoveAt(e.RowIndex)
				DataGridView1.Refresh()
			End SyncLock
			Labelmail_msg.Text = fw("共") + CStr(tbx.Rows.Count) + fw("筆資料") '顯示筆數
			Labelmail_msg.Visible = True
		End If
	End Sub


	''' <summary>
	''' Fills parallel EX_ (heading), DEX_ (tbx column name) and FEX_ (flag) variables for one
	''' export. "A" uses a fixed set of 25 columns, A through Y. In it the heading can differ from
	''' the source column: 行動電話一 reads 手機, and 顧客代碼 reads A01. Any other TYPE copies the first 33
	''' tbx columns (indexes 0–32) with their grid headers, so tbx must have at least 33 columns
	''' there.
	''' </summary>
	Private Sub EXCEL_SHOT(ByVal TYPE As String)
		Select Case TYPE
			Case "A"
				EX_A = fw("顧客名稱")
				EX_B = fw("英文姓名")
				EX_C = fw("服務員")
				EX_D = fw("生日")
				EX_E = fw("性別")
				EX_F = fw("行動電話一")
				EX_G = fw("行動電話二")
				EX_H = fw("收件郵遞區號")
				EX_I = fw("收件地址")
				EX_J = fw("電子郵件")
				EX_K = fw("住宅電話")
				EX_L = fw("備註一")
				EX_M = fw("顧客代碼")
				EX_N = fw("傳真")
				EX_O = fw("統一編號")
				EX_P = fw("發票抬頭")
				EX_Q = fw("身份證號")
				EX_R = fw("郵遞區號")
				EX_S = fw("聯絡地址")
				EX_T = fw("備註二")
				EX_U = fw("備註三")
				EX_V = fw("會員卡號")
				EX_W = fw("貴賓卡號")
				EX_X = fw("儲值號碼")
				EX_Y = fw("身份類別")

				DEX_A = "顧客名稱"
				DEX_B = "英文姓名"
				DEX_C = "服務員"
				DEX_D = "生日"
				DEX_E = "性別"
				DEX_F = "手機"
				DEX_G = "行動電話二"
				DEX_H = "收件郵遞區號"
				DEX_I = "收件地址"
				DEX_J = "電子郵件"
				DEX_K = "室內電話"
				DEX_L = "備註一"
				DEX_M = "A01"
				DEX_N = "傳真"
				DEX_O = "統一編號"
				DEX_P = "發票抬頭"
				DEX_Q = "身份證號"
				DEX_R = "郵遞區號"
				DEX_S = "聯絡地址"
				DEX_T = "備註二"
				DEX_U = "備註三"
				DEX_V = "會員卡號"
				DEX_W = "貴賓卡號"
				DEX_X = "儲值號碼"
				DEX_Y = "身份類別"

				FEX_A = ""
				FEX_B = ""
				FEX_C = ""
				FEX_D = ""
				FEX_E = ""
				FEX_F = ""
				FEX_G = ""
				FEX_H = ""
				FEX_I = ""
				FEX_J = ""
				FEX_K = ""
				FEX_L = ""
				FEX_M = ""
				FEX_N = ""
				FEX_O = ""
				FEX_P = ""
				FEX_Q = ""
				FEX_R = ""
				FEX_S = ""
				FEX_T = ""
				FEX_U = ""
				FEX_V = ""
				FEX_W = ""
				FEX_X = ""
				FEX_Y = ""

				' In the "A" layout these three flags are set although no EX_Z, EX_AA or EX_AB
				' heading is assigned in this case.
				FEX_Z = "I"
				FEX_AA = "I"
				FEX_AB = "I"

			Case Else
				EX_A = fw(DataGridView1.Columns(tbx.Columns.Item(0).ColumnName).HeaderText.Trim) '顯示名稱
				EX_B = fw(DataGridView1.Columns(tbx.Columns.Item(1).ColumnName).HeaderText.Trim)
				EX_C = fw(DataGridView1.Columns(tbx.Columns.Item(2).ColumnName).HeaderText.Trim)
				EX_D = fw(DataGridView1.Columns(tbx.Columns.Item(3).ColumnName).HeaderText.Trim)
				EX_E = fw(DataGridView1.Columns(tbx.Columns.Item(4).ColumnName).HeaderText.Trim)
				EX_F = fw(DataGridView1.Columns(tbx.Columns.Item(5).ColumnName).HeaderText.Trim)
				EX_G = fw(DataGridView1.Columns(tbx.Columns.Item(6).ColumnName).HeaderText.Trim)
				EX_H = fw(DataGridView1.Columns(tbx.Columns.Item(7).ColumnName).HeaderText.Trim)
				EX_I = fw(DataGridView1.Columns(tbx.Columns.Item(8).ColumnName).HeaderText.Trim)
				EX_J = fw(DataGridView1.Columns(tbx.Columns.Item(9).ColumnName).HeaderText.Trim)
				EX_K = fw(DataGridView1.Columns(tbx.Columns.Item(10).ColumnName).HeaderText.Trim)
				EX_L = fw(DataGridView1.Columns(tbx.Columns.Item(11).ColumnName).HeaderText.Trim)
				EX_M = fw(DataGridView1.Columns(tbx.Columns.Item(12).ColumnName).HeaderText.Trim)
				EX_N = fw(DataGridView1.Columns(tbx.Columns.Item(13).ColumnName).HeaderText.Trim)
				EX_O = fw(DataGridView1.Columns(tbx.Columns.Item(14).ColumnName).HeaderText.Trim)
				EX_P = fw(DataGridView1.Columns(tbx.Columns.Item(15).ColumnName).HeaderText.Trim)
				EX_Q = fw(DataGridView1.Columns(tbx.Columns.Item(16).ColumnName).HeaderText.Trim)
				EX_R = fw(DataGridView1.Columns(tbx.Columns.Item(17).ColumnName).HeaderText.Trim)
				EX_S = fw(DataGridView1.Columns(tbx.Columns.Item(18).ColumnName).HeaderText.Trim)
				EX_T = fw(DataGridView1.Columns(tbx.Columns.Item(19).ColumnName).HeaderText.Trim)
				EX_U = fw(DataGridView1.Columns(tbx.Columns.Item(20).ColumnName).HeaderText.Trim)
				EX_V = fw(DataGridView1.Columns(tbx.Columns.Item(21).ColumnName).HeaderText.Trim)
				EX_W = fw(DataGridView1.Columns(tbx.Columns.Item(22).ColumnName).HeaderText.Trim)
				EX_X = fw(DataGridView1.Columns(tbx.Columns.Item(23).ColumnName).HeaderText.Trim)
				EX_Y = fw(DataGridView1.Columns(tbx.Columns.Item(24).ColumnName).HeaderText.Trim)
				EX_Z = fw(DataGridView1.Columns(tbx.Columns.Item(25).ColumnName).HeaderText.Trim)
				EX_AA = fw(DataGridView1.Columns(tbx.Columns.Item(26).ColumnName).HeaderText.Trim)
				EX_AB = fw(DataGridView1.Columns(tbx.Columns.Item(27).ColumnName).HeaderText.Trim)
				EX_AC = fw(DataGridView1.Columns(tbx.Columns.Item(28).ColumnName).HeaderText.Trim)
				EX_AD = fw(DataGridView1.Columns(tbx.Columns.Item(29).ColumnName).HeaderText.Trim)
				EX_AE = fw(DataGridView1.Columns(tbx.Columns.Item(30).ColumnName).HeaderText.Trim)
				EX_AF = fw(DataGridView1.Columns(tbx.Columns.Item(31).ColumnName).HeaderText.Trim)
				EX_AG = fw(DataGridView1.Columns(tbx.Columns.Item(32).ColumnName).HeaderText.Trim)

				DEX_A = tbx.Columns(0).ColumnName
				DEX_B = tbx.Columns(1).ColumnName
				DEX_C = tbx.Columns(2).ColumnName
				DEX_D = tbx.Columns(3).ColumnName
				DEX_E = tbx.Columns(4).ColumnName
				DEX_F = tbx.Columns(5).ColumnName
				DEX_G = tbx.Columns(6).ColumnName
				DEX_H = tbx.Columns(7).ColumnName
				DEX_I = tbx.Columns(8).ColumnName
				DEX_J = tbx.Columns(9).ColumnName
				DEX_K = tbx.Columns(10).ColumnName
				DEX_L = tbx.Columns(11).ColumnName
				DEX_M = tbx.Columns(12).ColumnName
				DEX_N = tbx.Columns(13).ColumnName
				DEX_O = tbx.Columns(14).ColumnName
				DEX_P = tbx.Columns(15).ColumnName
				DEX_Q = tbx.Columns(16).ColumnName
				DEX_R = tbx.Columns(17).ColumnName
				DEX_S = tbx.Columns(18).ColumnName
				DEX_T = tbx.Columns(19).ColumnName
				DEX_U = tbx.Columns(20).ColumnName
				DEX_V = tbx.Columns(21).ColumnName
				DEX_W = tbx.Columns(22).ColumnName
				DEX_X = tbx.Columns(23).ColumnName
				DEX_Y = tbx.Columns(24).ColumnName
				DEX_Z = tbx.Columns(25).ColumnName
				DEX_AA = tbx.Columns(26).ColumnName
				DEX_AB = tbx.Columns(27).ColumnName
				DEX_AC = tbx.Columns(28).ColumnName
				DEX_AD = tbx.Columns(29).ColumnName
				DEX_AE = tbx.Columns(30).ColumnName
				DEX_AF = tbx.Columns(31).ColumnName
				DEX_AG = tbx.Columns(32).ColumnName

				FEX_A = ""
				FEX_B = ""
				FEX_C = ""
				FEX_D = ""
				FEX_E = ""
				FEX_F = ""
				FEX_G = ""
				FEX_H = ""
				' In the generic layout "I" is set only on column I (index 8) and on AD–AF
				' (indexes 29–31).
				FEX_I = "I"
				FEX_J = ""
				FEX_K = ""
				FEX_L = ""
				FEX_M = ""
				FEX_N = ""
				FEX_O = ""
				FEX_P = ""
				FEX_Q = ""
				FEX_R = ""
				FEX_S = ""
				FEX_T = ""
				FEX_U = ""
				FEX_V = ""
				FEX_W = ""
				FEX_X = ""
				FEX_Y = ""

				FEX_Z = ""
				FEX_AA = ""
				FEX_AB = ""
				FEX_AC = ""
				FEX_AD = "I"
				FEX_AE = "I"
				FEX_AF = "I"
				FEX_AG = ""

		End Select

	End Sub

	Private Sub BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker.DoWork
	End Sub

	''' <summary>
	''' An empty selected value hides the day picker and its label. Any card choice shows them.
	''' </summary>
	Private Sub ComboCard_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles ComboCard.SelectionChangeCommitted
		If ComboCard.SelectedValue = "" Then
			Label25.Visible = False
			ComboDay.Visible = False
		Else
			Label25.Visible = True
			ComboDay.Visible = True
		End If
	End Sub

	''' <summary>
	''' Records the current criteria under this form's name plus "02", then hands tbx to afrmTExcel1
	''' under "TBA037_OUT". The helper form is closed and disposed at once and is never shown here.
	''' </summary>
	Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked '紀錄報表

		Dim savestr As String = ""


		savestr = fun_紀錄報表條件()
		ReportSearch(Me.Name & "02", "顧客自訂匯出", savestr)


		Dim frmTmp1 As New afrmTExcel1
		frmTmp1.gHelpref_dt("TBA037_OUT", tbx)
		frmTmp1.Close()
		frmTmp1.Dispose()

	End Sub

	''' <summary>
	''' Each row's first column holds a one-letter category followed by a code. C and D feed the
	''' TBB010/TBA015 query (str1), while A and B feed the TBB011 and TBB011GR queries with TBA011
	''' (str2). Other leading letters are ignored. For example, rows "AP1" and "BQ2" give byInS1 =
	''' "'P1'," and byInS2 = "'Q2',". str2 then gains " and (d.C04 in ('P1') or b.C01 in ('Q2'))"
	''' after the trailing commas are cut.
	''' </summary>
	Private Function subGetCid行銷印出專用(ByRef tb1 As DataTable, _
										ByVal timeL As String _
									  , ByVal timeR As String _
									  , ByVal by訂單備註 As String) As String '取得訂單顧客代號 2019.09.25
		If tb1.Rows.Count = 0 Then Return ""

		Dim ckStr1 As String = ""
		Dim ckStr2 As String = ""
		Dim ckStr3 As String = ""
		Dim ckStr4 As String = ""
		Dim byInS1 As String = ""
		Dim byInS2 As String = ""
		Dim byInS3 As String = ""
		Dim byInS4 As String = ""


		For i As Integer = 0 To tb1.Rows.Count - 1
			ckStr1 = Microsoft.VisualBasic.Left(tb1.Rows(i).Item(0).ToString.Trim, 1) '代表類別
			' Everything after the first character becomes the code, with single quotes doubled
			' for the SQL literal. A one-character value yields an empty code ''.
			ckStr2 = Microsoft.VisualBasic.Right(tb1.Rows(i).Item(0).ToString.Trim, tb1.Rows(i).Item(0).ToString.Trim.Length - 1).Replace("'", "''")
			Select Case ckStr1
				Case "A"
					byInS1 += "'" & ckStr2 & "',"
				Case "B"
					byInS2 += "'" & ckStr2 & "',"
				Case "C"
					byInS3 += "'" & ckStr2 & "',"
				Case "D"
					byInS4 += "'" & ckStr2 & "',"
			End Select
		Next

		Dim str1 As String = ""
		Dim str2 As String = ""

		' Both bounds are required. If either is empty, no date filter is added to either branch.
		If timeL <> "" And timeR <> "" Then
			str1 = "and a.C01 between '" & timeL.Replace("'", "''") & "' and '" & timeR.Replace("'", "''") & "'"
			str2 = "and a.C01 between '" & timeL.Replace("'", "''") & "' and '" & timeR.Replace("'", "''") & "'"
		End If

		If by訂單備註.Trim <> "" Then
			str1 += " and (" & Ft_Like("", "a.C03", by訂單備註) & ")"
			str2 += " and (" & Ft_Like("", "a.C03", by訂單備註) & ")"
		End If

		' The first letter of a pair matches d.C04 and the second matches b.C01. They are ORed
		' only when both are present.
		If byInS3.Trim <> "" And byInS4.Trim <> "" Then
			str1 += " and (d.C04 in (" & Microsoft.VisualBasic.Left(byInS3.Trim, byInS3.Trim.Length - 1) & ") or b.C01 in (" & Microsoft.VisualBasic.Left(byInS4.Trim, byInS4.Trim.Length - 1) & "))"
		ElseIf byInS3.Trim <> "" And byInS4.Trim = "" Then
			str1 += " and d.C04 in (" & Microsoft.VisualBasic.Left(byInS3.Trim, byInS3.Trim.Length - 1) & ") "
		ElseIf byInS3.Trim = "" And byInS4.Trim <> "" Then
			str1 += " and b.C01 in (" & Microsoft.VisualBasic.Left(byInS4.Trim, byInS4.Trim.Length - 1) & ") "
		End If

		If byInS1.Trim <> "" And byInS2.Trim <> "" Then
			str2 += " and (d.C04 in (" & Microsoft.VisualBasic.Left(byInS1.Trim, byInS1.Trim.Length - 1) & ") or b.C01 in (" & Microsoft.VisualBasic.Left(byInS2.Trim, byInS2.Trim.Length - 1) & "))"
		ElseIf byInS1.Trim <> "" And byInS2.Trim = "" Then
			str2 += " and d.C04 in (" & Microsoft.VisualBasic.Left(byInS1.Trim, byInS1.Trim.Length - 1) & ") "
		ElseIf byInS1.Trim = "" And byInS2.Trim <> "" Then
			str2 += " and b.C01 in (" & Microsoft.VisualBasic.Left(byInS2.Trim, byInS2.Trim.Length - 1) & ") "
		End If

		Dim sSQL As String = ""
		' A branch's query is added only when its categories produced codes. If none did, sSQL
		' stays empty.
		If str1.Trim <> "" And (byInS3.Trim <> "" Or byInS4.Trim <> "") Then

			sSQL += " select distinct a.C04 as 顧客代碼 from (TBB009 a inner join TBB010 b on a.A01=b.A01) "
			sSQL += " inner join TBA015 d on b.C01 = d.A01 where rtrim(a.C04)<>'' " & str1
		End If

		If str2.Trim <> "" And (byInS1.Trim <> "" Or byInS2.Trim <> "") Then
			If str1.Trim <> "" And (byInS3.Trim <> "" Or byInS4.Trim <> "") Then
				' UNION ALL keeps duplicates between the selects. DISTINCT removes them only
				' within each select.
				sSQL += " union all"
			End If
			sSQL += " select distinct a.C04 as 顧客代碼 from (TBB009 a  inner join TBB011 b on a.A01=b.A01) "
			sSQL += " inner join TBA011 d on b.C01 = d.A01 "
			sSQL += " where b.C17='' and rtrim(a.C04)<>'' " & str2

			' TBB011 rows must have an empty C17, but TBB011GR rows are not filtered on C17.
			sSQL += " union all"
			sSQL += " select distinct a.C04 as 顧客代碼 from (TBB009 a  inner join TBB011GR b on a.A01=b.A01) "
			sSQL += " inner join TBA011 d on b.C01 = d.A01 "
			sSQL += " where rtrim(a.C04)<>'' " & str2
		End If

		Dim tb As New DataTable
		Dim rtnStr As String = ""
		' The 顧客代碼 column is turned into one string by tb_to_colstr. A failed query returns "".
		If Fun_GetData(AdoConn1, sSQL, tb, False) = True Then
			rtnStr = tb_to_colstr(tb, "顧客代碼", True)
		Else
			rtnStr = ""
		End If

		Return rtnStr
	End Function

	''' <summary>
	''' Same order-based customer lookup as above but without categories, reading TBB009 alone. Both
	''' time bounds must be non-blank or the result is "". The remark filter is always appended, and
	''' any exception also returns "".
	''' </summary>
	Private Function subGetCid行銷印出專用Not類別(ByVal timeL As String _
									  , ByVal timeR As String _
									  , ByVal by訂單備註 As String) As String '取得訂單顧客代號 2019.09.25
		Try
			Dim str1 As String = ""
			If Trim(timeL) <> "" And Trim(timeR) <> "" Then
				str1 = " select distinct C04 as 顧客代碼 from TBB009 where rtrim(C04)<>'' "
				str1 += " and C01 between '" & timeL.Replace("'", "''") & "' and '" & timeR.Replace("'", "''") & "'"
				str1 += " and (" & Ft_Like("", "C03", by訂單備註.Trim) & ")"

				Dim tb As New DataTable
				Dim rtnStr As String = ""
				If Fun_GetData(AdoConn1, str1, tb, False) = True Then
					rtnStr = tb_to_colstr(tb, "顧客代碼", True)
				Else
					rtnStr = ""
				End If

				Return rtnStr
			Else
				Return ""
			End If
		Catch ex As Exception
			Return ""
		End Try
	End Function

End Class
