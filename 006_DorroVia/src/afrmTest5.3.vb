' Handles two events of a form that shows customer point figures and lets a date on grid 5 be
' edited. Button2 refreshes grid 5, then, if a customer ID is entered, builds a label text from
' two fun_get紅利積點 results and the C48 value read from TBA037. Clicking column 4 of DataGridView5
' opens SelectDate seeded with the row's C04 value and writes the chosen date to mydt5, the grid
' cell and TBB152. mydt5 is indexed by grid row, so its rows must stay in the same order as the
' grid's.
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.SS.UserModel
Imports NPOI.HPSF
Imports NPOI.POIFS
Imports NPOI.Util

Partial Public Class afrmTest5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Backing table for DataGridView5; the click handler reads and writes it using the grid's row
    ''' index.
    ''' </summary>
    Dim mydt5 As DataTable

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ShowGrid5()

        ' A blank or whitespace-only ID clears the label instead.
        If TxtCustID.Text.Trim <> "" Then
            Dim strSQL As String = ""
            Dim tmp99 As String = ""
            Dim n99 As String = ""
            fun_get紅利積點(TxtCustID.Text, Cdays, False, tmp99)
            fun_get紅利積點(TxtCustID.Text, "", True, n99)

            strSQL = String.Format("今日可用積點:{0}", tmp99)
            strSQL = strSQL + String.Format("，【異動積點總額】{0}", n99)
            strSQL += vbCrLf
            ' Doubling single quotes keeps the ID inside the SQL literal, so O'Neil is sent as
            ' O''Neil.
            strSQL = strSQL + "【顧客紀錄積點總額】" + AdoConn1.GetData(AdoConn1, "select C48 from TBA037 where A01='" + TxtCustID.Text.Replace("'", "''") + "'", False)
            strSQL += vbCrLf2
            strSQL += "【異動積點總額】不等於【顧客紀錄積點總額】請通知 amy.chen"
            Lab積點資訊.Text = strSQL
        Else
            Lab積點資訊.Text = ""
        End If


    End Sub

    Private Sub DataGridView5_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView5.CellContentClick
        ' Header clicks have RowIndex -1 and are ignored.
        If e.RowIndex >= 0 Then
            If DataGridView5.Rows.Count > 0 Then
                Dim strSQL As String = ""
                Dim tmpCol As Integer = e.ColumnIndex

                Select Case tmpCol
                    Case 4
                        Dim tmpstr9 As String = ""
                        Dim tmpstr8 As String = mydt5.Rows(e.RowIndex)("C04") & ""
                        Dim tmpstr7 As String = ""
                        Dim tmpBol4 As Boolean = False
                        ' Nothing assigned to a Boolean is False, the same as tmpBol4.
                        Dim tmpBol5 As Boolean = Nothing
                        Dim tmpBol6 As Boolean = Nothing
                        tmpstr9 = SelectDate(tmpstr8, tmpstr7, tmpBol4, tmpBol5, tmpBol6)
                        ' The row is changed only when ChackDay returns an empty string for the
                        ' chosen value.
                        If ChackDay(tmpstr9, "日期", True) = "" Then
                            Try
                                Dim strID As String = Trim(mydt5.Rows(e.RowIndex)("A01"))

                                ' The data table and the grid cell are both set so the display
                                ' matches without reloading the grid.
                                mydt5.Rows(e.RowIndex)("C04") = tmpstr9
                                DataGridView5.Rows(e.RowIndex).Cells("G5C04").Value = tmpstr9

                                strSQL = String.Format(" update TBB152 set C04={0}", SqlInsert(tmpstr9, False))
                                strSQL += String.Format(" where A01={0}", SqlInsert(strID, False))

                                AdoConn1.objCmd.CommandText = strSQL
                                AdoConn1.objCmd.ExecuteScalar()

                            Catch ex As Exception
                                ' Err.Description carries the message of the exception just
                                ' caught.
                                MsgBox(Err.Description)
                            End Try

                        End If
                End Select
            End If
        End If
    End Sub
End Class
