Imports System.IO

Partial Public Class frmSupplierInput

    ''' <summary>
    ''' The TBA006 column of each sheet column that the program's code names: the code (A01), name
    ''' (C01), short name (C02), phone and mobile (C05, C06, the contact prnAPLIst prints), tax ID and
    ''' address (C04, C10, as the item labels print them) and e-mail (C20, where the purchase order is
    ''' mailed). Contact, fax and remark are read into dtC but have no TBA006 column known to the code.
    ''' </summary>
    Private Function pri_ColMap() As Dictionary(Of String, String)
        Dim m As Dictionary(Of String, String) = pri_DefCols()
        pub_CustomColMap(m, Ck1_自訂, my_str_tbname)
        Return m
    End Function

    ''' <summary>The sheet's own letters of those columns (where dtC keeps them).</summary>
    Private Function pri_DefCols() As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {{"A01", Col_廠商代碼}, {"C01", Col_廠商名稱}, {"C02", Col_簡稱}, {"C05", Col_電話}, {"C06", Col_手機}, {"C04", Col_統一編號}, {"C10", Col_地址}, {"C20", Col_Email}}
    End Function

    ''' <summary>Updating (B) asks which column finds the supplier; adding (A) does not.</summary>
    Private Sub ComboBoxkind_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxkind.SelectionChangeCommitted
        Dim upd As Boolean = ComboBoxkind.SelectedValue & "" <> "A"
        ComboType.Visible = upd : LinkLabel4.Visible = upd
    End Sub

    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        Dim strpath As Object = ""
        ini_rw("EZTooL_OpenFile", Me.Name, strpath, False, True)
        OpenFileDialog1.FileName = "Supplier.xlsx"
        OpenFileDialog1.InitialDirectory = If(Trim(strpath & "") = "", Application.StartupPath & "\Excel\", Trim(strpath & "") & "\")
        OpenFileDialog1.Filter = "Excel Files(*.xls;*.csv;*.xlsx)|*.xls;*.csv;*.xlsx|All files (*.*)|*.*"
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            strpath = Path.GetDirectoryName(OpenFileDialog1.FileName)
            ini_rw("EZTooL_OpenFile", Me.Name, strpath, True, True)
            lblFile.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' 匯入: reads the sheet from row 3 until a row with no name and no code, checks every row and
    ''' writes its fault in column Col_errormsg; the rows without a fault wait in dtC for 確定匯入.
    ''' </summary>
    Private Sub btnIn_Click(sender As Object, e As EventArgs) Handles btnIn.Click
        If lblFile.Text.Trim = "" Then MsgBox_fw("請先選檔", MsgBoxStyle.OkOnly, "") : Exit Sub
        Dim kind As String = ComboBoxkind.SelectedValue & ""
        Dim m As Dictionary(Of String, String) = pri_ColMap()
        Dim keyCol As String = Choose(Math.Max(1, Val(ComboType.SelectedValue & "")), "A01", "C02", "C01", "C05")
        Dim X1 As Object = Nothing
        dtC.Clear() : List2.Items.Clear()
        intErr = 0 : intRight = 0
        btnOpen.Visible = False : btnIn.Visible = False : btnClose.Visible = False
        TL2.Text = fw("檢查EXCEL資料中，請稍後‧‧‧") : TL2.Visible = True : TL2.Refresh()
        Try
            PubOpenExcelApplication(X1)
            If Not PubOpenExcel(X1, lblFile.Text, False, strErr) Then Throw New Exception(strErr)
            Dim ws As Object = X1.Worksheets(1)
            Dim seen As New Dictionary(Of String, String)
            Y = 3
            Do
                Dim v As New Dictionary(Of String, String)
                For Each c As String In {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K"}
                    v(c) = Trim(CStr(ws.Range(c & Y).Value & ""))
                Next
                For Each k As String In m.Keys
                    v(k) = Trim(CStr(ws.Range(m(k) & Y).Value & ""))
                Next
                If v("C01") = "" AndAlso v("A01") = "" AndAlso v(keyCol) = "" Then Exit Do
                Dim msg As String = ""
                If kind = "A" Then
                    If v("C01") = "" Then msg &= fw("廠商名稱不可空白。")
                    If v("A01") <> "" AndAlso SqlValueP(AdoConn1, "select A01 from TBA006 where A01=?", v("A01")) <> "" Then msg &= fw("廠商代碼已存在。")
                Else
                    Dim id As String = If(v(keyCol) = "", "", SqlValueP(AdoConn1, "select A01 from TBA006 where " & keyCol & "=?", v(keyCol)))
                    If id = "" Then msg &= fw("找不到要更新的廠商。") Else v("A01") = id.Trim
                End If
                For Each d In {New With {.c = "C05", .cb = ComboTel, .t = fw("電話")}, New With {.c = "C06", .cb = ComboPhone, .t = fw("行動電話")}, New With {.c = "C20", .cb = ComboEmail, .t = "E-Mail"}}
                    If v(d.c) = "" OrElse d.cb.SelectedValue & "" <> "1" Then Continue For
                    If SqlValueP(AdoConn1, "select A01 from TBA006 where " & d.c & "=? and A01<>?", v(d.c), v("A01")) <> "" OrElse seen.ContainsKey(d.c & "|" & v(d.c)) Then msg &= d.t & fw(" 2筆相同。")
                    seen(d.c & "|" & v(d.c)) = v("A01")
                Next
                ws.Range(Col_errormsg & Y).Value = msg
                If msg = "" Then
                    Dim r As DataRow = dtC.NewRow
                    r("Y") = Y
                    For Each c As String In {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K"}
                        r(c) = v(c)
                    Next
                    For Each k As String In m.Keys
                        r(pri_DefCols()(k)) = v(k)
                    Next
                    dtC.Rows.Add(r)
                    List2.Items.Add(Y & " " & v("A01") & " " & v("C01"))
                    intRight += 1
                Else
                    intErr += 1
                End If
                Y += 1
                lblCount.Text = (Y - 3).ToString : lblCount.Refresh()
            Loop
            END1 = True
        Catch ex As Exception
            END1 = False
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        End Try
        lblErr.Text = intErr.ToString
        lblRt.Text = intRight.ToString
        If X1 IsNot Nothing Then
            If intErr <> 0 OrElse CheckOPEN.Checked Then
                X1.Visible = True
            Else
                X1.Workbooks.Close() : X1.Quit()
            End If
        End If
        If END1 AndAlso intErr = 0 AndAlso intRight > 0 Then
            MsgBox_fw("檢查完畢，請接著按【確定匯入】", MsgBoxStyle.OkOnly, "")
            btnAdd.Visible = True
        Else
            If END1 AndAlso intErr <> 0 Then MsgBox_fw("資料來源有誤，請先更正後，再重新匯入!!", MsgBoxStyle.OkOnly, "")
            dtC.Clear()
            btnAdd.Visible = False
        End If
        btnAgain.Visible = True : btnClose.Visible = True
        TL2.Visible = False
    End Sub

    ''' <summary>
    ''' 確定匯入: adds the checked suppliers in use (C19 A; a blank code gets the next number) or
    ''' updates the found ones with the filled cells, in one transaction.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        If dtC.Rows.Count = 0 Then Exit Sub
        Dim kind As String = ComboBoxkind.SelectedValue & ""
        Dim m As Dictionary(Of String, String) = pri_DefCols()
        Dim n As Integer = 0
        btnAdd.Visible = False : btnAgain.Visible = False
        Try
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            Try
                For Each r As DataRow In dtC.Rows
                    Dim cols As New List(Of String), vals As New List(Of Object)
                    For Each k As String In m.Keys
                        If k = "A01" OrElse (kind <> "A" AndAlso r(m(k)) & "" = "") Then Continue For
                        cols.Add(k) : vals.Add(r(m(k)) & "")
                    Next
                    Dim id As String = r(Col_廠商代碼) & ""
                    If kind = "A" Then
                        If id = "" Then id = NextSupplierCode()
                        cols.InsertRange(0, {"A01", "C19"}) : vals.InsertRange(0, {id, "A"})
                        SqlExecP(AdoConn1, "insert into TBA006 (" & String.Join(",", cols) & ") values (" & String.Join(",", cols.Select(Function(x) "?")) & ")", vals.ToArray)
                    ElseIf cols.Count > 0 Then
                        vals.Add(id)
                        SqlExecP(AdoConn1, "update TBA006 set " & String.Join(",", cols.Select(Function(x) x & "=?")) & " where A01=?", vals.ToArray)
                    End If
                    n += 1
                    lblCount2.Text = n.ToString : lblCount2.Refresh()
                Next
                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                AdoConn1.objCmd.Transaction.Rollback()
                Throw
            End Try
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

    ''' <summary>The code after the highest numeric supplier code, of the same length (00001 for the first).</summary>
    Friend Shared Function NextSupplierCode() As String
        Dim mx As String = SqlValueP(AdoConn1, "select Top 1 A01 from TBA006 where 1=1 and " & Ft_Isnumeric("A01", True) & " order by right('000000000000'+rtrim(right(A01,12)),12) desc").Trim
        Return If(mx = "", "00001", AddZero(CDbl(Strings.Right(mx, 12)) + 1, mx.Length))
    End Function

    ''' <summary>重新匯入: back to choosing a file, with the counts and the checked rows cleared.</summary>
    Private Sub btnAgain_Click(sender As Object, e As EventArgs) Handles btnAgain.Click
        dtC.Clear() : List2.Items.Clear()
        intErr = 0 : intRight = 0 : Y = 3 : END1 = False
        lblErr.Text = "0" : lblRt.Text = "0" : lblCount.Text = "0" : lblCount2.Text = "0" : lblFile.Text = ""
        btnOpen.Visible = True : btnIn.Visible = True
        btnAdd.Visible = False : btnAgain.Visible = False
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>過濾設定 opens the duplicate rules; 確認 closes them again (they are read at 匯入).</summary>
    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        panSet.Visible = True
        panSet.BringToFront()
    End Sub

    Private Sub btnset_Click(sender As Object, e As EventArgs) Handles btnset.Click
        panSet.Visible = False
    End Sub

    ''' <summary>取得匯入格式: opens the sample sheet kept in the program's Excel folder.</summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim f As String = Apppath & "\Excel\Supplier.xlsx"
        If File.Exists(f) Then
            Process.Start(f)
        Else
            MsgBox_fw("找不到檔案:" & f, MsgBoxStyle.OkOnly, "")
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        MsgBox_fw("更新廠商時，依此欄位找出要更新的廠商：" & strNewLine2 & "廠商代碼、廠商簡稱、廠商名稱或電話號碼。", MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub LinkLabel5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        MsgBox_fw("勾選後，依【自訂格式】設定的欄位位置讀取EXCEL。", MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>自訂格式: the custom column letters of the supplier sheet (TBA129).</summary>
    Private Sub LinkLabOption_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabOption.LinkClicked
        Dim frm As New frmCustOrderSet With {.Owner = Me}
        frm.gHelp(my_str_tbname, Me.Name, "")
    End Sub

End Class
