' Imports customers from an Excel sheet into TBA037 in two passes, adding new customers when
' ComboBoxkind is "A" and updating existing ones otherwise. btnOpen picks the file and remembers
' its folder. btnIn opens the file through Excel automation and reads each row through the column
' map from pri_ColMap. It checks each row, writes any fault back into the sheet and keeps the
' faultless rows in dtC. btnAdd then writes those rows in one transaction. dtC, intErr, intRight,
' Y and END1 are shared by these handlers, and btnAgain resets them.
Imports System.IO

Partial Public Class frmCusomerInput2

    ''' <summary>The TBA037 column of each sheet column Col_xxx (custom letters from TBA129 when 自訂 is ticked).</summary>
    Private Function pri_ColMap() As Dictionary(Of String, String)
        ' Keys are TBA037 column names and values are sheet column letters. btnIn stores dtC
        ' values from column 1 onward in this key order, and btnAdd reads them back by the same
        ' position, so both calls must enumerate the keys in the same order.
        Dim m As New Dictionary(Of String, String) From {
            {"C02", Col_姓名中文}, {"C03", Col_姓名英文}, {"C24", Col_服務員}, {"C04", Col_生日}, {"C06", Col_性別}, {"C08", Col_行動電話1},
            {"C09", Col_行動電話2}, {"C31", Col_收件地郵遞區號}, {"C15", Col_收件地址}, {"C14", Col_Mail}, {"C07", Col_室內電話}, {"C20", Col_備註},
            {"A01", COl_顧客代碼}, {"C19", Col_傳真}, {"C43", Col_統一編號}, {"C44", Col_發票抬頭}, {"C22", Col_身份証號}, {"C46", Col_聯絡地郵遞區號},
            {"C47", Col_聯絡地址}, {"C40", Col_備註二}, {"C41", Col_備註三}, {"C36", Col_會員編號}, {"C37", Col_貴賓編號}, {"C01", Col_儲值號碼},
            {"C42", Col_身份類別}, {"PIC", Col_圖片路徑}}
        pub_CustomColMap(m, Ck1_自訂, my_str_tbname)
        Return m
    End Function

    Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Dim strpath As Object = ""
        ' Reads the folder last used by this form into strpath; the same call with a fourth
        ' argument of True, after a file is picked, saves it.
        ini_rw("EZTooL_OpenFile", Me.Name, strpath, False, True)
        OpenFileDialog1.FileName = "Cusomer.xlsx"
        ' An empty stored folder falls back to the Excel folder under the startup path; a stored
        ' "D:\data" becomes "D:\data\".
        OpenFileDialog1.InitialDirectory = If(Trim(strpath & "") = "", Application.StartupPath & "\Excel\", Trim(strpath & "") & "\")
        OpenFileDialog1.Filter = "Excel Files(*.xls;*.csv;*.xlsx)|*.xls;*.csv;*.xlsx|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' Only the folder is remembered, not the file name.
            strpath = Path.GetDirectoryName(OpenFileDialog1.FileName)
            ini_rw("EZTooL_OpenFile", Me.Name, strpath, True, True)
            ' lblFile holds the chosen path; btnIn reads it from here, and empty text means no
            ' file has been chosen.
            lblFile.Text = OpenFileDialog1.FileName
            lblFile.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' 匯入: reads the sheet from row 3 until a row with no name and no code, checks every row and
    ''' writes its fault in column Col_errormsg; the rows without a fault wait in dtC for 確定匯入.
    ''' </summary>
    Private Sub btnIn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIn.Click
        If lblFile.Text.Trim = "" Then
            MsgBox_fw("請先選檔", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        Dim kind As String = ComboBoxkind.SelectedValue & ""
        Dim m As Dictionary(Of String, String) = pri_ColMap()
        ' The lookup column is "C07" (phone) for ComboType "3", "C01" (stored-value number) for
        ' "4", "C08" (mobile) for "5", and the code "A01" otherwise. It matters for finding
        ' customers when updating and also for the end-of-sheet test.
        Dim keyCol As String = "A01"
        Select Case ComboType.SelectedValue & ""
            Case "3" : keyCol = "C07"
            Case "4" : keyCol = "C01"
            Case "5" : keyCol = "C08"
        End Select
        ' Each check starts from empty results, so a second 匯入 does not add to the rows of the
        ' first.
        dtC.Clear() : List2.Items.Clear()
        intErr = 0 : intRight = 0
        ' Hiding the buttons stops the check from being restarted or the form closed while rows
        ' are read. btnClose returns at the end, but btnOpen and btnIn return only through
        ' btnAgain.
        btnOpen.Visible = False : btnIn.Visible = False : btnClose.Visible = False
        TL2.Text = fw("檢查EXCEL資料中，請稍後‧‧‧") : TL2.Visible = True : TL2.Refresh()
        Try
            PubOpenExcelApplication(X1)
            ' A failed open turns the text left in strErr into an exception, which the Catch below
            ' reports, leaving END1 False.
            If Not PubOpenExcel(X1, lblFile.Text, False, strErr) Then Throw New Exception(strErr)
            Dim ws As Object = X1.Worksheets(1)
            ' Records each value met so far in this sheet for the duplicate-checked columns, keyed
            ' "column|value". Two rows with the same phone are caught even when neither is in the
            ' database yet.
            Dim seen As New Dictionary(Of String, String)
            ' Rows 1 and 2 are headings; data starts on row 3.
            Y = 3
            Do
                Dim v As New Dictionary(Of String, String)
                For Each k As String In m.Keys
                    ' The & "" turns an empty or null cell into "", so every mapped key has a
                    ' trimmed string value.
                    v(k) = Trim(CStr(ws.Range(m(k) & Y).Value & ""))
                Next
                ' The sheet ends at the first row whose name, code and lookup column are all
                ' blank. With the phone as key, a row holding only a phone is still read.
                If v("C02") = "" AndAlso v("A01") = "" AndAlso v(keyCol) = "" Then Exit Do
                Dim msg As String = ""
                ' The birthday is checked only when given, and the message ChackDay returns is
                ' appended.
                If v("C04") <> "" Then msg &= ChackFun.ChackDay(v("C04"), fw("生日"), False)
                If kind = "A" Then
                    If v("C02") = "" Then msg &= fw("顧客名稱不可空白。")
                    ' When adding, a given code must not exist yet; a blank code is allowed and is
                    ' numbered at 確定匯入.
                    If v("A01") <> "" AndAlso SqlValueP(AdoConn1, "select A01 from TBA037 where A01=?", v("A01")) <> "" Then msg &= fw("顧客代碼已存在。")
                Else
                    Dim id As String = If(v(keyCol) = "", "", SqlValueP(AdoConn1, "select A01 from TBA037 where " & keyCol & "=?", v(keyCol)))
                    ' The code found in the database replaces the sheet's code, so the duplicate
                    ' checks and the later update use it.
                    If id = "" Then msg &= fw("找不到要更新的顧客。") Else v("A01") = id.Trim
                End If
                ' Each rule applies only when its combo in the 過濾設定 panel is "1" and the cell is
                ' not empty.
                For Each d In {New With {.c = "C14", .cb = ComboEmail, .t = "E-Mail"}, New With {.c = "C07", .cb = ComboTel, .t = fw("電話")},
                               New With {.c = "C08", .cb = ComboPhone, .t = fw("行動電話")}}
                    If v(d.c) = "" OrElse d.cb.SelectedValue & "" <> "1" Then Continue For
                    ' Customers with the row's own code are excluded, so updating a customer with
                    ' its unchanged phone is not a duplicate.
                    Dim other As String = SqlValueP(AdoConn1, "select A01 from TBA037 where " & d.c & "=? and A01<>?", v(d.c), v("A01"))
                    If other <> "" OrElse seen.ContainsKey(d.c & "|" & v(d.c)) Then msg &= d.t & fw(" 2筆相同。")
                    ' The value is recorded even when this row already has a fault, so a later row
                    ' with the same value is flagged as well.
                    seen(d.c & "|" & v(d.c)) = v("A01")
                Next
                ' Every read row gets its message written, and an empty message clears an old one
                ' left in that cell.
                ws.Range(Col_errormsg & Y).Value = msg
                If msg = "" Then
                    Dim r As DataRow = dtC.NewRow
                    ' Yrow keeps the sheet row number; the mapped values follow from column 1 in
                    ' key order.
                    r("Yrow") = Y
                    Dim ci As Integer = 1
                    For Each k As String In m.Keys
                        r(ci) = v(k) : ci += 1
                    Next
                    dtC.Rows.Add(r)
                    List2.Items.Add(Y & " " & v("A01") & " " & v("C02"))
                    intRight += 1
                Else
                    intErr += 1
                End If
                Y += 1
                ' Shows how many rows have been read: after row 3, Y is 4 and the label shows 1.
                lblCount.Text = (Y - 3).ToString : lblCount.Refresh()
            Loop
            ' END1 is True only when the loop reached the blank end row without an exception.
            END1 = True
        Catch ex As Exception
            END1 = False
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        End Try
        lblErr.Text = intErr.ToString
        lblRt.Text = intRight.ToString
        If X1 IsNot Nothing Then
            ' With faults, or with CheckOPEN ticked, Excel is left visible so the error column can
            ' be read; otherwise the workbook is closed and Excel released.
            If intErr <> 0 OrElse CheckOPEN.Checked Then
                X1.Visible = True
            Else
                X1.Workbooks.Close()
                X1.Quit()
                X1 = Nothing
            End If
        End If
        ' Import is offered only when the whole sheet passed with at least one row. A single fault
        ' discards every good row, so the sheet goes in whole or not at all.
        If END1 AndAlso intErr = 0 AndAlso intRight > 0 Then
            MsgBox_fw("檢查完畢，請接著按【確定匯入】", MsgBoxStyle.OkOnly, "")
            btnAdd.Visible = True
        Else
            If END1 AndAlso intErr <> 0 Then MsgBox_fw("資料來源有誤，請先更正後，再重新匯入!!", MsgBoxStyle.OkOnly, "")
            dtC.Clear()
            btnAdd.Visible = False
        End If
        btnAgain.Visible = True
        btnClose.Visible = True
        TL2.Visible = False
    End Sub

    ''' <summary>
    ''' 確定匯入: adds the checked customers (a blank code gets the next number) or updates the found
    ''' ones with the filled cells (the stored-value number only for B1), in one transaction.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If dtC.Rows.Count = 0 Then Exit Sub
        Dim kind As String = ComboBoxkind.SelectedValue & ""
        ' Uses the same key order as btnIn, so r(i + 1) is the value for keys(i).
        Dim keys() As String = pri_ColMap().Keys.ToArray
        Dim nums() As String = {"C35", "C48", "C49", "C50", "C51"}
        Dim n As Integer = 0
        btnAdd.Visible = False : btnAgain.Visible = False
        Try
            ' Every row goes into one transaction. A failure rolls back all rows and is rethrown
            ' to the outer Catch, which keeps dtC and shows 確定匯入 again.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            Try
                For Each r As DataRow In dtC.Rows
                    Dim v As New Dictionary(Of String, String)
                    For i As Integer = 0 To keys.Length - 1
                        v(keys(i)) = r(i + 1) & ""
                    Next
                    If kind = "A" Then
                        If v("A01") = "" Then
                            ' Finds the highest numeric code by its last 12 characters left-padded
                            ' with zeros, so "99" sorts below "100". For "00041", CDbl gives 41,
                            ' and AddZero(42, 5) makes the new code. With no numeric code yet, the
                            ' first is "00001". Rows inserted earlier in this transaction are seen
                            ' by the next lookup, so blank codes number on in turn.
                            Dim mx As String = SqlValueP(AdoConn1, "select Top 1 A01 from TBA037 where 1=1 and " & Ft_Isnumeric("A01", True) & " order by right('000000000000'+rtrim(right(A01,12)),12) desc").Trim
                            v("A01") = If(mx = "", "00001", AddZero(CDbl(Strings.Right(mx, 12)) + 1, mx.Length))
                        End If
                        ' The insert names A01, C01 to C61 and C65, so each of these columns gets
                        ' a value from here.
                        Dim cols As New List(Of String) From {"A01"}
                        For c As Integer = 1 To 61
                            cols.Add("C" & c.ToString("00"))
                        Next
                        cols.Add("C65")
                        Dim vals As New List(Of Object)
                        For Each c As String In cols
                            If v.ContainsKey(c) Then
                                vals.Add(v(c))
                            ElseIf Array.IndexOf(nums, c) >= 0 Then
                                vals.Add(0)
                            Else
                                ' IndexOf gives -1 for an unlisted column, and Choose(1) gives "".
                                ' C26, C27 and C33 get Cdays(), C52 and C53 get ctime5(), and C54
                                ' and C55 get strUserName; for example, "C52" is index 3, which
                                ' becomes Choose(5).
                                vals.Add(Choose(Array.IndexOf({"C26", "C27", "C33", "C52", "C53", "C54", "C55"}, c) + 2, "", Cdays(), Cdays(), Cdays(), ctime5(), ctime5(), strUserName, strUserName))
                            End If
                        Next
                        ' One "?" per column, with vals in the same order as cols.
                        SqlExecP(AdoConn1, "insert into TBA037 (" & String.Join(",", cols) & ") values (" & String.Join(",", cols.Select(Function(x) "?")) & ")", vals.ToArray)
                    Else
                        Dim sets As New List(Of String), vals As New List(Of Object)
                        For Each k As String In keys
                            ' Only filled cells are written, so a blank cell keeps the stored
                            ' value. The code and picture path are never set, and C01 is set only
                            ' in mode "B1".
                            If k = "A01" OrElse k = "PIC" OrElse v(k) = "" OrElse (k = "C01" AndAlso kind <> "B1") Then Continue For
                            sets.Add(k & "=?") : vals.Add(v(k))
                        Next
                        ' Each update is stamped with the date (C27), time (C53) and user (C55).
                        ' The code is appended last to match the final "?" of the WHERE clause.
                        sets.AddRange({"C27=?", "C53=?", "C55=?"}) : vals.AddRange({Cdays(), ctime5(), strUserName})
                        vals.Add(v("A01"))
                        SqlExecP(AdoConn1, "update TBA037 set " & String.Join(",", sets) & " where A01=?", vals.ToArray)
                    End If
                    ' A stored-value number without a TBB144 row of type 'A' gets one in every
                    ' mode except "B".
                    If v("C01") <> "" AndAlso kind <> "B" AndAlso SqlValueP(AdoConn1, "select A01 from TBB144 where A01=? and A02='A'", v("C01")) = "" Then
                        SqlExecP(AdoConn1, "insert into TBB144 (A01,A02,C01,C02,C03,C04,C05,C06) values (?,'A','',0,'','',0,'')", v("C01"))
                    End If
                    ' The picture is copied to Image\Cusomer followed by the code, with no
                    ' extension, replacing any earlier copy; a missing source file is skipped.
                    If v("PIC") <> "" AndAlso File.Exists(v("PIC")) Then File.Copy(v("PIC"), Apppath & "\Image\Cusomer" & v("A01"), True)
                    If PuC41 = "Y" Then funLog(pufunLog_顧客, "", 0, 0, IIf(kind = "A", "A|", "E|") & v("C02"), "", "", "", "", Nothing, "")
                    n += 1
                    lblCount2.Text = n.ToString : lblCount2.Refresh()
                Next
                Pub_Free_Sellp(AdoConn1)
                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                AdoConn1.objCmd.Transaction.Rollback()
                Throw
            End Try
            ' dtC is cleared only after the commit, so a failed import can be retried with 確定匯入.
            dtC.Clear()
            MsgBox_fw("匯入完畢", MsgBoxStyle.OkOnly, "")
        Catch ex As Exception
            lblCount2.Text = "0"
            btnAdd.Visible = True
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        Finally
            btnAgain.Visible = True
        End Try
    End Sub

    ''' <summary>重新匯入: back to choosing a file, with the counts and the checked rows cleared.</summary>
    Private Sub btnAgain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgain.Click
        dtC.Clear() : List2.Items.Clear()
        ' Y goes back to the first data row and END1 to not checked, matching a fresh start.
        intErr = 0 : intRight = 0 : Y = 3 : END1 = False
        lblErr.Text = "0" : lblRt.Text = "0" : lblCount.Text = "0" : lblCount2.Text = "0" : lblFile.Text = ""
        btnOpen.Visible = True : btnIn.Visible = True
        btnAdd.Visible = False : btnAgain.Visible = False
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>過濾設定 opens the duplicate rules; 確認 closes them again (they are read at 匯入).</summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        panSet.Visible = True
        panSet.BringToFront()
    End Sub

    Private Sub btnset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnset.Click
        panSet.Visible = False
    End Sub

    ''' <summary>取得匯入格式: opens the sample sheet kept in the program's Excel folder.</summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim f As String = Apppath & "\Excel\Cusomer.xlsx"
        If File.Exists(f) Then
            Process.Start(f)
        Else
            MsgBox_fw("找不到檔案:" & f, MsgBoxStyle.OkOnly, "")
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        MsgBox_fw("更新顧客時，依此欄位找出要更新的顧客：" & strNewLine2 & "顧客代碼、電話、卡號(儲值號碼)或行動電話一。", MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        MsgBox_fw("勾選後，依【自訂格式】設定的欄位位置讀取EXCEL。", MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>自訂格式: the custom column letters of the customer sheet (TBA129).</summary>
    Private Sub LinkLabOption_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabOption.LinkClicked
        ' Passes this form's table name and form name to the custom-format screen.
        Dim frm As New frmCustOrderSet With {.Owner = Me}
        frm.gHelp(my_str_tbname, Me.Name, "")
    End Sub

End Class
