' Lists the shortcut-key settings stored in TBA179 for one category and lets the user delete them.
' gHelp fills the category combo, selects the requested code, loads the grid through ShowGrid, and
' shows the form modally only if rows came back; otherwise it reports that no shortcut is set and
' closes. ShowGrid reruns whenever the user picks another category or a row is deleted. After each
' grid click, key_tb is refilled from TBA179.
Imports System
Imports System.Drawing
Imports System.Drawing.Printing
Partial Public Class prnPOSset1
    Dim cPrnNum As String
    Dim nMaxLine As Integer = 46
    Dim bolTLCler = True
    Dim prWhID As String
    Dim strClass As String
    Dim ColC63 As Int16 = 0
    Dim Col據點 As Int16 = 1
    Dim Col訂單未出 As Int16 = 2
    Dim Col缺貨商品數 As Int16 = 3
    Dim Col可出貨 As Int16 = 4
    Dim Col缺貨 As Int16 = 5
    Dim Col已列印 As Int16 = 6
    Dim Col訂單狀況 As Int16 = 7


    Private Sub prnItemList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Public Function gHelp(ByVal KeyArea As String) As Boolean

        Dim values(2) As String
		Dim names(2) As String
		values(0) = "C" : names(0) = "POS功能"
		values(1) = "A" : names(1) = "商品"
		values(2) = "B" : names(2) = "服務"
        ' The codes C, A and B are the values ShowGrid switches on, so the combo must be filled
        ' before SelectedValue is set.
        Fun_Days.ComboListsNotDB(Combomonth, values, names)

		Combomonth.SelectedValue = KeyArea
		ShowGrid()
        If DataGridView1.Rows.Count >= 1 Then
            DataGridView1.Visible = True
            Me.ShowDialog()
        Else
            DataGridView1.Visible = False
            Me.Width = Me.Width - DataGridView1.Width
            Fun_Days.MsgBox_fw("目前尚無設定快捷鍵", MsgBoxStyle.OkOnly, "")
            Me.Close()
        End If
        Return True
    End Function


	Private Sub prnItemList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
		Me.Icon = MBastIn.AppFromIcon
        ' When titletype is true, the form name is shown in brackets ahead of the caption.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Fun_frmAuto.SetFontSize(Me)

		Combomonth.BackColor = Fun_Days.UnLockColor
		Fun_Days.ms_ttf(Me, "微軟正黑體")
	End Sub

    Private Sub ShowGrid()

        Dim strSQL As String = ""
        Dim dt0 As New DataTable
        ' A and B prefix the C10 text with C03 or C04 in brackets; any other value queries the
        ' C02='C' rows with C10 alone. The empty DL column becomes grid column 0, which the click
        ' handler uses as the delete column.
        Select Case Combomonth.SelectedValue
            Case "A"
				strSQL = "select '' as DL,A01,C01 AS KEY1,'['+rtrim(C03)+']'+rtrim(C10) AS SET1 from TBA179 Where C02='A'"
			Case "B"
				strSQL = "select '' as DL,A01,C01 AS KEY1,'['+rtrim(C04)+']'+rtrim(C10) AS SET1 from TBA179 Where C02='B'"
			Case Else
				strSQL = "select '' as DL,A01,C01 AS KEY1,C10 AS SET1 from TBA179 Where C02='C'"
		End Select
        Try
            If Fun_Days.Fun_GetData(AdoConn1, strSQL, dt0, False) Then
                Dim R As String
                For I As Integer = 0 To dt0.Rows.Count - 1
                    ' A numeric KEY1 is turned into display text by key_word. Any other non-blank
                    ' value gets the "(設置異常請刪除)" marker. The Replace strips an existing marker
                    ' first, so a value already ending in the marker keeps exactly one copy.
                    If dt0.Rows(I).Item("KEY1").ToString.Trim <> "" Then
                        If IsNumeric_X(dt0.Rows(I).Item("KEY1") & "") Then
                            dt0.Rows(I).Item("KEY1") = key_word(CInt(dt0.Rows(I).Item("KEY1").ToString))
                        Else
                            R = Trim(dt0.Rows(I).Item("KEY1") & "")
                            R = R.Replace("(設置異常請刪除)", "")
                            dt0.Rows(I).Item("KEY1") = R & "(設置異常請刪除)"

                        End If
                    End If
                Next
                DataGridView1.DataSource = dt0
                DataGridView1.Refresh()
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Try
            Dim strSQL As String = ""
            With DataGridView1
                ' Cells(1) holds A01, and rows with a blank id are ignored.
                If .Rows(e.RowIndex).Cells(1).Value.ToString.Trim = "" Then Exit Sub
                Select Case e.ColumnIndex
                    Case 0  '刪
                        Dim nA01 As Long
                        ' Only an id that parses as a Long is concatenated into the DELETE, so
                        ' non-numeric text never reaches the SQL; the grid is reloaded either way.
                        If Long.TryParse(.Rows(e.RowIndex).Cells(1).Value.ToString.Trim, nA01) Then
                            strSQL = "delete from TBA179 where A01=" & nA01.ToString
                            AdoConn1.objCmd.CommandText = strSQL
                            AdoConn1.objCmd.ExecuteNonQuery()
                        End If
                        ShowGrid()
                    Case Else

                End Select
                ' key_tb is emptied and reloaded with every TBA179 row after any content click, so
                ' it reflects a deletion made just before.
                key_tb.Clear()
                If key_tb.Rows.Count = 0 Then
                    strSQL = "select * from TBA179 Where 1=1"
                    Fun_GetData(AdoConn1, strSQL, key_tb, False)
                End If

            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This fires only on user selection, not when gHelp sets SelectedValue, which is why gHelp
    ''' calls ShowGrid itself.
    ''' </summary>
    Private Sub Combomonth_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combomonth.SelectionChangeCommitted
		ShowGrid()
	End Sub


End Class
