' A form that lets the user pick a spreadsheet and loads its rows into TBA128Item inside one
' database transaction. btnOpen_Click remembers the chosen folder through ini_rw and puts the file
' path in lblFile, which is the only input btnIn_Click reads. btnIn_Click walks the first
' worksheet from row 4 and resolves each row to a TBA011 A01 key. It collects every later numeric
' cell as an A02 value in a schema-only DataTable. Unknown items, non-numeric values and duplicate
' A01/A02 pairs are gathered into one message that rolls everything back. Otherwise each item's
' existing TBA128Item rows are deleted and the new ones inserted.
Imports System.IO
Imports Microsoft.Office.Interop.Excel
Imports System.Text

Public Class frmItemDataIn

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Dim tStr As String = ""
        ' tStr goes in empty and is tested right after, so this call is expected to fill it with
        ' the folder saved by a previous pick. An empty result falls back to the Excel folder
        ' under the startup path.
        ini_rw("EZTooL_OpenFile", "frmItemDataIn", tStr, False, True)
        If PuC153 = "A" Then
            OpenFileDialog1.FileName = "Saletrack.xls"
        Else
            OpenFileDialog1.FileName = "Saletrack.xls"
        End If
        If tStr.Trim = "" Then
            OpenFileDialog1.InitialDirectory = Application.StartupPath & "\Excel\"
        Else
            OpenFileDialog1.InitialDirectory = tStr.Trim & "\"
        End If
        OpenFileDialog1.Filter = "Excel Files(*.xls;*.csv;*.xlsx)|*.xls;*.csv;*.xlsx|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        ' Only an OK result saves the folder and replaces lblFile. Cancelling keeps the earlier
        ' selection.
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            tStr = Path.GetDirectoryName(OpenFileDialog1.FileName)
            ini_rw("EZTooL_OpenFile", "frmItemDataIn", tStr, True, True)
            lblFile.Text = OpenFileDialog1.FileName
            lblFile.Refresh()
        End If
    End Sub

    Private Sub btnIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIn.Click
        Dim tStr As String = ""
        Dim orow As Integer = 0
        Dim strSQL As New StringBuilder
        If lblFile.Text = "" Then
            MsgBox_fw("請先選檔")
            Return
        End If
        Try

            ' The transaction is started before Excel is touched, so every delete and insert
            ' issued through objCmd belongs to it and can be undone in Catch.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            PubOpenExcelApplication(X1)
            PubOpenExcel(X1, lblFile.Text)
            X1.Visible = False
            X1.Worksheets(1).Activate()
            ' Despite its name, orow holds the used column count, while irow holds the used row
            ' count.
            orow = X1.Worksheets(1).UsedRange.Columns.Count
            Dim irow As Integer = X1.Worksheets(1).UsedRange.Rows.Count

            Dim vSO01 As String = ""
            Dim vNO01 As String = ""
            Dim vNO02 As String = ""

            Dim dt1 As New DataTable
            strSQL.Clear()
            strSQL.AppendLine("select * from TBA128Item where 1=2")
            ' The condition 1=2 returns no rows, so dt1 gets TBA128Item's columns with no data. A
            ' non-empty tStr here carries the query's error text and aborts the import.
            dt1 = AdoConn1.GetDataTable(AdoConn1, strSQL.ToString, tStr)
            If tStr <> "" Then
                Err.Description = tStr
                Err.Raise(1)
            End If


            Dim chk As String = ""
            ' Reading starts at row 4, so the first three sheet rows are skipped.
            For i As Integer = 4 To irow
                chk = ""
                For j As Integer = 1 To orow
                    ' Column 1 is matched against A01 first, then against C30. A cell that equals
                    ' no A01 but does equal some C30 yields that record's A01 in chk.
                    If j = 1 Then
                        vSO01 = IIf(String.IsNullOrWhiteSpace(X1.Cells(i, j).value), "", X1.Cells(i, j).value)
                        strSQL.Clear()
                        strSQL.AppendLine("select A01 from TBA011")
                        strSQL.AppendLine(String.Format("where  A01={0}", SqlInsert(vSO01, False)))
                        chk = Fun_GetData(AdoConn1, strSQL.ToString)
                        If chk = "" Then
                            strSQL.Clear()
                            strSQL.AppendLine("select A01 from TBA011")
                            strSQL.AppendLine(String.Format("where  C30={0}", SqlInsert(vSO01, False)))
                            chk = Fun_GetData(AdoConn1, strSQL.ToString)
                        End If
                    ElseIf j = 2 Then
                        ' Column 2 is looked up against C01 only when column 1 found no match.
                        If chk = "" Then
                            vNO01 = IIf(String.IsNullOrWhiteSpace(X1.Cells(i, j).value), "", X1.Cells(i, j).value)
                            strSQL.Clear()
                            strSQL.AppendLine("select A01 from TBA011")
                            strSQL.AppendLine(String.Format("where C01={0}", SqlInsert(vNO01, False)))
                            chk = Fun_GetData(AdoConn1, strSQL.ToString)
                        End If
                    Else
                        ' Each column from 3 on becomes one dt1 row, and the first blank cell ends
                        ' the sheet row. When the item is unknown, an error line is added for
                        ' every remaining column, so five used columns give three identical lines.
                        If chk <> "" Then
                            vNO02 = IIf(String.IsNullOrWhiteSpace(X1.Cells(i, j).value), "", X1.Cells(i, j).value)
                            If vNO02 = "" Then
                                Exit For
                            End If
                            If IsNumeric_X(vNO02) Then
                                Dim dr As DataRow = dt1.NewRow
                                dr.Item("A01") = chk
                                dr.Item("A02") = vNO02
                                dr.Item("C01") = ""
                                dr.Item("C02") = ""
                                dt1.Rows.Add(dr)
                            Else
                                tStr = tStr & "第" & i.ToString & "行  商品/條碼:" & vSO01 & " 商品名稱:" & vNO01 & " 追縱日:" & vNO02 & " 不為數字" & vbCrLf
                            End If
                        Else
                            tStr = tStr & "第" & i.ToString & "行  商品/條碼:" & vSO01 & " 商品名稱:" & vNO01 & " 不存在於商品資料" & vbCrLf
                        End If
                    End If
                Next
                ' vNO01 is reassigned only when column 1 found no match, so it can still hold an
                ' earlier row's value when this stop check runs.
                If vSO01 = "" And vNO01 = "" Then
                    Exit For
                End If
            Next

            ' Every row error is reported together, before anything is written.
            If tStr <> "" Then
                Err.Description = tStr
                Err.Raise(1)
            End If

            Dim Fields As String = ""
            Dim SQL As String = ""
            If dt1.Rows.Count > 0 Then
                ' A01 groups are split by A02, and any A02 seen more than once is reported. For
                ' example, values 5, 7, 5 for one item report 5 once.
                Dim CheckRepeat1 = dt1.AsEnumerable.GroupBy(Function(x) x.Item("A01"))
                For Each item1 In CheckRepeat1
                    Dim CheckRepeat2 = (From x In dt1
                                        Where x.Item("A01").ToString.Trim = item1.Key.ToString.Trim).GroupBy(Function(x) x.Item("A02")).Where(Function(x) x.Count > 1)

                    If CheckRepeat2.Count > 0 Then
                        For Each item2 In CheckRepeat2
                            tStr += "商品代號:" + item1.Key
                            tStr = tStr & "追縱日:" & item2.Key.ToString & " 重覆" & vbCrLf
                        Next
                    End If
                Next

                If tStr <> "" Then
                    Err.Description = tStr
                    Err.Raise(1)
                End If
                ' chkID holds the previous row's A01, and a delete is issued whenever it changes.
                ' This replaces an item's stored rows instead of appending to them.
                Dim chkID As String = ""
                For Each row As DataRow In dt1.Rows
                    If chkID <> Trim(row.Item("A01") & "") Then

                        strSQL.Clear()
                        strSQL.AppendLine("Delete from TBA128Item")
                        strSQL.AppendLine(String.Format("where A01={0}", SqlInsert(row.Item("A01") & "", False)))
                        AdoConn1.objCmd.CommandText = strSQL.ToString
                        AdoConn1.objCmd.ExecuteNonQuery()
                        chkID = Trim(row.Item("A01") & "")
                    End If

                    Fields = " A01,A02,C01,C02"
                    SQL = " insert into TBA128Item (" & Fields & ") values ("
                    SQL = SQL & String.Format("{0},", SqlInsert(row.Item("A01") & "", False))
                    ' A02 is the only value passed to SqlInsert with True. It has already passed
                    ' IsNumeric_X.
                    SQL = SQL & String.Format("{0},", SqlInsert(row.Item("A02") & "", True))
                    SQL = SQL & String.Format("{0},", SqlInsert(row.Item("C01") & "", False))
                    SQL = SQL & String.Format("{0})", SqlInsert(row.Item("C02") & "", False))
                    AdoConn1.objCmd.CommandText = SQL
                    AdoConn1.objCmd.ExecuteNonQuery()
                Next

            Else
                ' A sheet that yields no rows is treated as an error and rolled back.
                Err.Description = "無資料"
                Err.Raise(1)

            End If
            AdoConn1.objCmd.Transaction.Commit()
            MsgBox_fw("匯入完成")
        Catch ex As Exception
            ' Every failure, including the raised validation messages, rolls the transaction back.
            ' ex.Message then shows the accumulated Err.Description text.
            AdoConn1.objCmd.Transaction.Rollback()
            If Err.Number = 999 Then
                X1.ActiveWorkbook.Close()
                X1.Quit()
            End If
            MsgBox_fw(ex.Message)
        Finally
            ' The workbook is closed and Excel is quit on both the success path and the failure
            ' path.
            X1.ActiveWorkbook.Close()
            X1.Quit()
        End Try


    End Sub
End Class
