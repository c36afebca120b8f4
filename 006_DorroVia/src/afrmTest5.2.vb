' Event handlers for a Windows Forms maintenance form: they save combo selections through
' UpTBA001M, bulk-update branch prices, download a stored binary column in chunks to a .zip under
' BackUp, and fill three grids from server tables. Each combo handler keeps a Pu* field holding
' the last committed value, uses it to skip repeat writes and puts it back into the combo on
' failure. Both download handlers read the byte size with DATALENGTH, size a progress bar from it,
' then loop READTEXT queries in fixed-size chunks and append each chunk to a FileStream. ShowGrid1
' fills the shared mydt1 table, decrypts its C04 values in place, and its columns 7 and 8 become
' click targets that copy values into text boxes and switch TabControl2 to tab 3 or 4. All
' database work goes through the shared command and adapter objects of AdoConn1 and AdoConn1SER,
' so every method sets CommandText itself just before it executes.
Imports System.Text

Imports System.IO

Imports EZTdwAES

Imports System.Threading

Partial Public Class afrmTest5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Form-level table bound to DataGridView1 by ShowGrid1. It is cleared and refilled on each
    ''' call rather than replaced, so its columns from the first fill are kept.
    ''' </summary>
    Dim mydt1 As New DataTable

    ''' <summary>
    ''' Control fields declared WithEvents, so the Handles clauses below can bind to their events.
    ''' </summary>
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TxtC01L As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TxtUSER As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TL As System.Windows.Forms.Label
    Friend WithEvents TxtA05 As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents TxtA04 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents DL As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents TxtG3TxtC01 As System.Windows.Forms.TextBox
    Friend WithEvents TxtG3TxtC02 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents TxtG3SelC02 As System.Windows.Forms.TextBox
    Friend WithEvents TxtG4SelC02 As System.Windows.Forms.TextBox
    Friend WithEvents TxtG4TxtC01 As System.Windows.Forms.TextBox
    Friend WithEvents TxtG4TxtC02 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' The write runs only when the committed value differs from PuC950, and PuC950 is updated only
    ''' after UpTBA001M returns. If the write throws, the catch shows the error and resets the combo
    ''' to the previous PuC950. This is the only combo handler that also copies the new value into
    ''' AdoConn1.puC950.
    ''' </summary>
    Private Sub ComboC950_SelectionChangeCommitted(ByVal sender As Object,
                                         ByVal e As System.EventArgs
                                         ) Handles ComboC950.SelectionChangeCommitted

        Try
            Dim DA As DataTable = New DataTable

            If PuC950 <> ComboC950.SelectedValue Then
                UpTBA001M("C950", ComboC950.SelectedValue, False)

                PuC950 = ComboC950.SelectedValue
                AdoConn1.puC950 = PuC950


            End If


        Catch ex As Exception
            MsgBox(Err.Description)
            ComboC950.SelectedValue = PuC950
        End Try

    End Sub


    ''' <summary>
    ''' Same compare, write, remember pattern as ComboC950, keyed on C951 and PuC951, with no copy
    ''' into AdoConn1.
    ''' </summary>
    Private Sub ComboC951_SelectionChangeCommitted(ByVal sender As Object,
                                            ByVal e As System.EventArgs
                                            ) Handles ComboC951.SelectionChangeCommitted

        Try
            Dim DA As DataTable = New DataTable

            If PuC951 <> ComboC951.SelectedValue Then
                UpTBA001M("C951", ComboC951.SelectedValue, False)

                PuC951 = ComboC951.SelectedValue



            End If


        Catch ex As Exception
            MsgBox(Err.Description)
            ComboC951.SelectedValue = PuC951
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern for C956; on failure the combo reverts to PuC956.
    ''' </summary>
    Private Sub ComboC956_SelectionChangeCommitted(ByVal sender As Object,
                                   ByVal e As System.EventArgs
                                   ) Handles ComboC956.SelectionChangeCommitted

        Try
            Dim DA As DataTable = New DataTable

            If PuC956 <> ComboC956.SelectedValue Then
                UpTBA001M("C956", ComboC956.SelectedValue, False)

                PuC956 = ComboC956.SelectedValue



            End If


        Catch ex As Exception
            MsgBox(Err.Description)
            ComboC956.SelectedValue = PuC956
        End Try

    End Sub


    ''' <summary>
    ''' Same pattern for C953; on failure the combo reverts to PuC953.
    ''' </summary>
    Private Sub ComboC953_SelectionChangeCommitted(ByVal sender As Object,
                                        ByVal e As System.EventArgs
                                        ) Handles ComboC953.SelectionChangeCommitted

        Try
            Dim DA As DataTable = New DataTable

            If PuC953 <> ComboC953.SelectedValue Then
                UpTBA001M("C953", ComboC953.SelectedValue, False)

                PuC953 = ComboC953.SelectedValue



            End If


        Catch ex As Exception
            MsgBox(Err.Description)
            ComboC953.SelectedValue = PuC953
        End Try

    End Sub

    ''' <summary>
    ''' One combo drives two keys: the same value is written under C841 and then C842, and PuC842 is
    ''' set to follow PuC841. If the C842 write throws after the C841 write succeeded, PuC841 has
    ''' not been updated yet, so the combo reverts while C841 already holds the new value.
    ''' </summary>
    Private Sub ComboC841842_SelectionChangeCommitted(ByVal sender As Object,
                                     ByVal e As System.EventArgs
                                     ) Handles ComboC841842.SelectionChangeCommitted

        Try
            Dim DA As DataTable = New DataTable

            If PuC841 <> ComboC841842.SelectedValue Then
                UpTBA001M("C841", ComboC841842.SelectedValue, False)
                UpTBA001M("C842", ComboC841842.SelectedValue, False)

                PuC841 = ComboC841842.SelectedValue
                PuC842 = PuC841



            End If


        Catch ex As Exception
            MsgBox(Err.Description)
            ComboC841842.SelectedValue = PuC841
        End Try

    End Sub
    Private Sub Button47_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button47.Click
        Dim strSql As String = ""
        Try
            ' MsgBox_fw's result goes through CStr and then CDbl so it can be compared with vbYes.
            ' Any other answer leaves the table unchanged.
            If CDbl(CStr(MsgBox_fw("即將把【據點商品售價】" & vbCrLf2 & "全部變更為【商品檔售價】" & vbCrLf2 & "確定是否執行?", vbYesNo, PuMsgHand))) = vbYes Then
                ' A single join update copies TBA011.C09 into TBA011WH.C01 for every row whose A01
                ' matches. The C09<>C01 filter limits the write to rows whose value actually
                ' differs.
                strSql = "update a set a.C01=b.C09 from TBA011WH a inner join TBA011 b on a.A01=b.A01 where b.C09<>a.C01"
                AdoConn1.objCmd.CommandText = strSql
                AdoConn1.objCmd.ExecuteNonQuery()

                MsgBox_fw("【據點商品售價】，已全部變成為【商品檔售價】!!", vbOKOnly, "")
            End If

        Catch ex As Exception
            MsgBox_fw(Err.Description, vbOKOnly, "")
        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click

    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        ' Reloads grid 1 from the account typed in TxtC01L.
        ShowGrid1()
    End Sub
    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Dim s As String

        ' Clicks on the column header arrive with RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then Return
        Select Case e.ColumnIndex
            ' Column 7: an empty cell does nothing. Otherwise the cell value and the row's column
            ' 1 are copied into the tab-3 boxes (column 1 goes into both TxtG3TxtC02 and
            ' TxtG3SelC02), and tab 3 is selected.
            Case 7
                s = Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(7).Value)
                If s = "" Then Exit Sub
                TxtG3TxtC01.Text = Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(7).Value)
                TxtG3TxtC02.Text = Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value)
                TxtG3SelC02.Text = Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value)
                TabControl2.SelectedIndex = 3

            ' Column 8 follows the same steps into the tab-4 boxes and selects tab 4. Clicks in
            ' any other column fall through with no action.
            Case 8

                s = Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(8).Value)
                If s <> "" Then
                    TxtG4TxtC01.Text = Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(8).Value)
                    TxtG4TxtC02.Text = Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value)
                    TxtG4SelC02.Text = Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value)
                    TabControl2.SelectedIndex = 4
                End If


        End Select

    End Sub

    ''' <summary>
    ''' Flow: check that an account was typed, confirm it has at least one installation row, then
    ''' stream column C04 of the TBBAccessDB row whose A01 is that account into
    ''' BackUp\&lt;timestamp&gt;.zip. Each Err.Raise below is reached with Err.Description already
    ''' set, and the outer catch shows that text.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim sb As New StringBuilder
        Dim DT As DataTable = New DataTable

        Try
            If TxtUSER.Text = "" Then
                Err.Description = "用戶帳號必須輸入"
                Err.Raise(1)
            End If

            sb.Clear()
            sb.AppendLine("Select a.授權數量,a.申裝密碼,DBNAME from cardhome.dbo.EZ申裝資料 a ")
            sb.AppendLine(String.Format(" where 申裝帳號 = {0}", SqlInsert(TxtUSER.Text, False)))
            AdoConn1SER.objCmd.CommandText = sb.ToString()
            AdoConn1SER.objAdapt.SelectCommand = AdoConn1SER.objCmd
            AdoConn1SER.objAdapt.Fill(DT)

            ' Only the row count of this lookup is used. Its selected columns are not read
            ' afterwards.
            If DT.Rows.Count <= 0 Then
                Err.Description = "用戶帳號沒有【申裝資料】"
                Err.Raise(1)
            End If

            '基本宣告
            Dim strYYYYMMDD As String = getDayyyyyMMddHHmmssfff()

            ' The file name comes from the current timestamp, so the delete only runs when a file
            ' with exactly that name already exists.
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\BackUp\" & strYYYYMMDD & ".zip") Then
                My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\BackUp\" & strYYYYMMDD & ".zip")
            End If

            Dim strSql As String
            Dim strFileName As String
            Dim strsqlwhere As String

            Dim colB As String = "C04"      '存放備份資料的行
            Dim strTable As String = "ralsalioAccDB.dbo.TBBAccessDB"
            Dim intReadSize As Integer = 1024 * 128        '讀取時的區塊大小

            strFileName = Application.StartupPath & "\BackUp\" & strYYYYMMDD & ".zip"
            '存放檔案的完整路徑，可依實際需求自己決定如何產生
            Try
                ProgressBar1.Visible = True
                ProgressBar1.Refresh()
                Me.Refresh()

                ' Single quotes are doubled so the account text stays inside the SQL string
                ' literal.
                strsqlwhere = " A01='" & TxtUSER.Text.Replace("'", "''") & "'"

                '這要先算出來總共有多大，設定進度條的最大值
                Dim intTotalSize As Integer
                ' DATALENGTH gives the column's size in bytes. No matching row, or a NULL column,
                ' sends control to the Else branch and the "no data" error.
                strSql = "SELECT DATALENGTH(" & colB & ") FROM " & strTable & " WHERE " & strsqlwhere

                AdoConn1SER.objCmd.CommandText = strSql

                Dim objValue As Object = AdoConn1SER.objCmd.ExecuteScalar()
                If objValue IsNot Nothing AndAlso Not TypeOf objValue Is DBNull Then
                    intTotalSize = CInt(objValue)

                    ' One bar step per chunk, plus one. Example: 300,000 bytes with 131,072-byte
                    ' chunks gives Int(2.29)+1 = 3, and the loop reads 131,072, 131,072 and 37,856
                    ' bytes. For exactly 262,144 bytes the maximum is also 3 but only two reads
                    ' happen.
                    ProgressBar1.Maximum = CInt(Int(intTotalSize / intReadSize) + 1)
                    ProgressBar1.Visible = True
                    ProgressBar1.Value = 0
                    ProgressBar1.Refresh()

                    Dim strSqlBInfo As String
                    ' The batch takes the text pointer of the matching row's column, then READTEXT
                    ' returns a slice of it. The {0} offset and {1} length are filled in for each
                    ' chunk by String.Format.
                    strSqlBInfo = "DECLARE @ptrval varbinary(16) " & _
                                  "SELECT @ptrval = TEXTPTR(" & colB & ") " & _
                                  "FROM " & strTable & " " & _
                                  "WHERE " & strsqlwhere & " " & _
                                  "READTEXT " & strTable & "." & colB & " @ptrval {0} {1}"
                    '我們根據讀出來的 DATALENGTH 決定要分幾次讀出來數值
                    Dim intStartAt As Integer = 0
                    Dim fsWrite As System.IO.FileStream = New System.IO.FileStream(strFileName, System.IO.FileMode.Create)


                    Do While intStartAt < intTotalSize
                        ' Every read is a full chunk except the last, which takes only the
                        ' remaining bytes.
                        Dim intReadThis As Integer = CInt(IIf(intTotalSize - intStartAt >= intReadSize, intReadSize, intTotalSize - intStartAt))
                        '每次讀出 intReadSize 這麼大的數值，直到讀完為止

                        System.Threading.Thread.Sleep(500)
                        ' Each pass pauses half a second, then updates the status text. The
                        ' repeated Refresh/Update/DoEvents calls let the form repaint and handle
                        ' messages while the loop holds the UI thread.
                        TL.Text = fw("檔案：") & Format(intStartAt, "##,##0") & "/" & Format(intTotalSize, "##,##0")
                        ProgressBar1.Refresh()
                        ProgressBar1.Refresh() : ProgressBar1.Update() : Me.Refresh() : Me.Update() : Application.DoEvents()


                        AdoConn1SER.objCmd.CommandText = String.Format(strSqlBInfo, intStartAt, intReadThis)

                        ' ExecuteScalar returns the first column of the first result row, which
                        ' here is the chunk's byte array.
                        Dim arrB() As Byte = CType(AdoConn1SER.objCmd.ExecuteScalar(), Byte())
                        TL.Text = fw("檔案：") & Format(intStartAt, "##,##0") & "/" & Format(intTotalSize, "##,##0")
                        ProgressBar1.Refresh()
                        ProgressBar1.Update() : Me.Refresh() : Me.Update() : Application.DoEvents()
                        fsWrite.Write(arrB, 0, arrB.Length)                  '調校碼，快非常快

                        ' The offset moves forward by the requested length, so the loop ends once
                        ' intStartAt reaches the DATALENGTH total.
                        intStartAt += intReadThis
                        ProgressBar1.Value += 1
                        ProgressBar1.Refresh() : ProgressBar1.Update() : Me.Refresh() : Me.Update() : Application.DoEvents()

                    Loop
                    fsWrite.Close()


                    ' Fills the bar completely, covering sizes that are an exact multiple of the
                    ' chunk size, where one step is never taken.
                    ProgressBar1.Value = ProgressBar1.Maximum
                    ProgressBar1.Refresh() : Me.Refresh()
                Else
                    Err.Description = "無資料，可供下載。"
                    Err.Raise(1)
                End If

            Catch ex As Exception

                ' Re-raises with the same description so the outer catch shows it. The Finally
                ' below hides the bar and closes the form whether the download succeeded or
                ' failed.
                Err.Description = Err.Description
                Err.Raise(1)
            Finally
                ProgressBar1.Visible = False
                Me.Close()
            End Try
            ' This message is shown only after Me.Close in the Finally above has already run.
            MsgBox("成功下載檔案:位置" & vbCrLf2 & strFileName)


        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub ProgressBar1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProgressBar1.Click

    End Sub

    Private Sub Button6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button6.Click
        Try
            ' Fixed file name, so every run of this download replaces the previous ralsalio.zip.
            Dim strYYYYMMDD As String = "ralsalio"

            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\BackUp\" & strYYYYMMDD & ".zip") Then
                My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\BackUp\" & strYYYYMMDD & ".zip")
            End If

            ' Both A04 and A05 must be non-blank before any query runs.
            If TxtA04.Text.Trim() = "" Or TxtA05.Text.Trim() = "" Then
                Err.Description = "A04(序號)與 A05 不可以空白!!"
                Err.Raise(1)
            End If

            Dim strSql As String
            Dim strFileName As String
            Dim strwhere As String

            strFileName = Application.StartupPath & "\BackUp\" & strYYYYMMDD & ".zip"
            '存放檔案的完整路徑，可依實際需求自己決定如何產生

            Dim colB As String = "C02"      '存放備份資料的行
            Dim strTable As String = "ralsalioTooL.dbo.HAIRDBCuList"
            Dim intReadSize As Integer = 1024 * 64        '讀取時的區塊大小

            ' The row must have A01, A02 and A03 empty, and A04 and A05 equal to the typed values,
            ' with quotes doubled.
            strwhere = " A01=''"
            strwhere += " and A02=''"
            strwhere += " and A03=''"
            strwhere &= " and A04='" & TxtA04.Text.Replace("'", "''") & "'"
            strwhere &= " and A05='" & TxtA05.Text.Replace("'", "''") & "'"

            '這要先算出來總共有多大，設定進度條的最大值
            Dim intTotalSize As Integer
            strSql = "SELECT DATALENGTH(" & colB & ") FROM " & strTable & " WHERE " & strwhere

            AdoConn1SER.objCmd.CommandText = strSql
            Dim objValue As Object = AdoConn1SER.objCmd.ExecuteScalar()
            If objValue IsNot Nothing AndAlso Not TypeOf objValue Is DBNull Then
                intTotalSize = CInt(objValue)

                ' Same chunk arithmetic as Button5, with 64 KB chunks. Example: 100,000 bytes
                ' gives Int(1.53)+1 = 2 steps, with reads of 65,536 and 34,464 bytes.
                ProgressBar2.Maximum = CInt(Int(intTotalSize / intReadSize) + 1)
                ProgressBar2.Visible = True
                ProgressBar2.Value = 0
                Me.Refresh()

                Dim strSqlBInfo As String
                strSqlBInfo = "DECLARE @ptrval varbinary(16) " & _
                              "SELECT @ptrval = TEXTPTR(" & colB & ") " & _
                              "FROM " & strTable & " " & _
                              "WHERE " & strwhere & " " & _
                              "READTEXT " & strTable & "." & colB & " @ptrval {0} {1}"
                '我們根據讀出來的 DATALENGTH 決定要分幾次讀出來數值
                Dim intStartAt As Integer = 0
                Dim fsWrite As System.IO.FileStream = New System.IO.FileStream(strFileName, IO.FileMode.Create)

                Me.Refresh()

                ' Unlike Button5 there is no pause and no status text here. DoEvents after each
                ' chunk only keeps the form responsive.
                Do While intStartAt < intTotalSize
                    Dim intReadThis As Integer = CInt(IIf(intTotalSize - intStartAt >= intReadSize, intReadSize, intTotalSize - intStartAt))
                    '每次讀出 intReadSize 這麼大的數值，直到讀完為止

                    AdoConn1SER.objCmd.CommandText = String.Format(strSqlBInfo, intStartAt, intReadThis)
                    Dim arrB() As Byte = CType(AdoConn1SER.objCmd.ExecuteScalar(), Byte())
                    fsWrite.Write(arrB, 0, arrB.Length)
                    intStartAt += intReadThis
                    ' The bar is not forced to Maximum after the loop. It is hidden in Finally,
                    ' and the form stays open.
                    ProgressBar2.Value += 1
                    ProgressBar2.Refresh()
                    Application.DoEvents()
                Loop
                fsWrite.Close()
                MsgBox("成功下載檔案:位置" & vbCrLf2 & strFileName)
            Else
                ' A missing row or NULL column is reported as a message, not raised as an error.
                MsgBox("無資料，可供下載。")
            End If


        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            ProgressBar2.Visible = False
        End Try


    End Sub

    Private Sub TabControl2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabControl2.SelectedIndexChanged
        ' Only tab 2 loads data, and it calls ShowGrid2 again each time that tab is selected. Tabs
        ' 3 and 4, reached from grid 1 clicks, trigger no load here.
        Select Case TabControl2.SelectedIndex

            Case 0
            Case 1
            Case 2
                ShowGrid2()
            Case 3
            Case 4
            Case 5
            Case 6

        End Select
    End Sub

    ''' <summary>
    ''' Loads up to 30 TP106 rows for the typed account, newest first by C05, into mydt1. It then
    ''' decrypts C04 in place, sets visibility and headers by column index, and passes every
    ''' non-empty cell in columns 7 and 8 to GV_bt. The fixed indices assume TP106 returns at least
    ''' 13 columns in a stable order.
    ''' </summary>
    Private Sub ShowGrid1()

        Dim strSQL As String
        Dim myDT As DataTable = New DataTable
        Dim strOutput As String = ""

        Try
            If TxtC01L.Text.Trim() = "" Then
                Err.Description = "申裝帳號必須輸入!!"
                Err.Raise(1)
            End If

            strSQL = " select Top 30 * from ralsalioTooL.dbo.TP106"
            strSQL &= String.Format(" where C01={0}", SqlInsert(TxtC01L.Text, False))
            strSQL &= " order by c05 desc "

            ' Clear removes the rows but keeps the columns, so Fill appends new rows into the same
            ' schema.
            mydt1.Clear()

            AdoConn1SER.objCmd.CommandText = strSQL
            AdoConn1SER.objAdapt.SelectCommand = AdoConn1SER.objCmd
            AdoConn1SER.objAdapt.Fill(mydt1)

            DataGridView1.DataSource = mydt1

            ' strOutput receives a third output from each decrypt call and is not examined
            ' afterwards.
            Dim objEZTdwAES As New CsApp1
            Dim ii, jj As Integer

            For ii = 0 To mydt1.Rows.Count - 1
                ' A NULL C04 makes CStr throw, which jumps to the catch and skips the column setup
                ' below.
                Dim strTemp As String = CStr(mydt1.Rows(ii).Item("C04"))
                Dim strOutput1 As String = ""
                ' Only rows where getAES_Decrypt returns True are overwritten. Any other row keeps
                ' its stored C04 text.
                If objEZTdwAES.getAES_Decrypt(strTemp, strOutput1, pustrAES_IV, pustrAES_Key, strOutput) Then
                    mydt1.Rows(ii).Item("C04") = strOutput1
                End If
            Next

            With DataGridView1
                If .Tag = "" Then
                End If
                .RowHeadersWidth = 25                                         '列寬，行高
                .Columns(0).Visible = False                                 'AP用戶端
                .Columns(6).Visible = False                                 '授權數量
                .Columns(10).Visible = False
                .Columns(11).Visible = False
                .Columns(12).Visible = False

                .Columns(4).HeaderText = "授權碼"
                .Columns(7).HeaderText = "IP認證(WebRP)"
                .Columns(8).HeaderText = "系統ID認證(桌機)"
                .Columns(9).HeaderText = "認證成功"

                'sort by column headers
                For kk As Integer = 0 To .ColumnCount - 1
                    ' Sorting is turned off for every column, so grid row i stays in the query's
                    ' C05 order.
                    .Columns(kk).SortMode = DataGridViewColumnSortMode.NotSortable
                    .Columns(kk).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                Next kk
            End With
            DataGridView1.ReadOnly = True
            Dim row As DataGridViewRow
            Dim i As Integer
            For i = 0 To DataGridView1.Rows.Count - 1
                row = DataGridView1.Rows(i)

                'IP認證(WebRP)
                If row.Cells(7).Value IsNot Nothing AndAlso Trim(row.Cells(7).Value) <> "" Then
                    GV_bt(DataGridView1, 7, i)
                End If


                '系統ID認證(桌機)
                If row.Cells(8).Value IsNot Nothing AndAlso Trim(row.Cells(8).Value) <> "" Then
                    GV_bt(DataGridView1, 8, i)
                End If
            Next i

        Catch ex As Exception

            MsgBox(Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Lists every EZGPCust row, newest A01 first. A constant 'DL' first column sits in front of
    ''' three columns aliased to C01–C03. Headers are set through fw by position, so the select's
    ''' column order must stay as written.
    ''' </summary>
    Private Sub ShowGrid2()
        Dim DT As DataTable = New DataTable
        Dim sb As New StringBuilder

        sb.Clear()
        ' Column 0 is the constant text 'DL' on every row; its header below is set to fw("刪").
        sb.AppendLine("select 'DL' as DL,申裝帳號 as C01,指向申裝帳號 as C02,說明 as C03")
        sb.AppendLine("from cardhome.dbo.EZGPCust ")
        sb.AppendLine("order by A01 desc")

        AdoConn1SER.objCmd.CommandText = sb.ToString()
        AdoConn1SER.objAdapt.SelectCommand = AdoConn1SER.objCmd
        AdoConn1SER.objAdapt.Fill(DT)
        DataGridView2.DataSource = DT

        With DataGridView2
            .RowHeadersWidth = 25
            .DataSource = DT
            .Columns(0).HeaderText = fw("刪")
            .Columns(1).HeaderText = fw("用戶企業帳號")
            .Columns(2).HeaderText = fw("對應企業帳號")
            .Columns(3).HeaderText = fw("備註")

            fw_gridhand(DataGridView1)

            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            'sort by column headers
            For kk As Integer = 0 To .ColumnCount - 1
                ' Header-click sorting is disabled on every column of grid 2.
                .Columns(kk).SortMode = DataGridViewColumnSortMode.NotSortable
            Next kk

        End With

        DT.Dispose()
    End Sub

    ''' <summary>
    ''' A blank account returns before any query runs, leaving DataGridView3 unchanged.
    ''' </summary>
    Private Sub ShowGrid3(by_企業帳號 As String)
        If by_企業帳號.Trim = "" Then Exit Sub


        Dim DT As DataTable = New DataTable
        Dim sb As New StringBuilder

        sb.Clear()
        sb.AppendLine("select 'DL' as DL,C01,C02,C03")
        sb.AppendLine("from cardhome.dbo.tb01 ")
        ' Rows of tb01 whose C02 equals the given account, newest C01 first, shown under IP,
        ' account and creation-time headers.
        sb.AppendLine(String.Format("where C02={0}", SqlInsert(by_企業帳號, False)))
        sb.AppendLine("order by C01 desc")

        AdoConn1SER.objCmd.CommandText = sb.ToString()
        AdoConn1SER.objAdapt.SelectCommand = AdoConn1SER.objCmd
        AdoConn1SER.objAdapt.Fill(DT)
        DataGridView3.DataSource = DT

        With DataGridView3
            .RowHeadersWidth = 25
            .DataSource = DT
            .Columns(0).HeaderText = fw("刪")
            .Columns(1).HeaderText = fw("IP")
            .Columns(2).HeaderText = fw("企業帳號")
            .Columns(3).HeaderText = fw("建立時間")

            fw_gridhand(DataGridView1)

            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            'sort by column headers
            For kk As Integer = 0 To .ColumnCount - 1
                ' Header-click sorting is disabled on every column of grid 3, matching grid 2.
                .Columns(kk).SortMode = DataGridViewColumnSortMode.NotSortable
            Next kk

        End With

        DT.Dispose()
    End Sub

End Class
