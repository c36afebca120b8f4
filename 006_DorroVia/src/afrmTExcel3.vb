''' <summary>
''' Lets the user map spreadsheet columns to order fields and then writes tracking numbers into the
''' C60 column of matching TBB009L orders. gHelp opens the form for one key (myA01). ComboA01 lists
''' that key's formats from TBA169, and GetComboData loads the selected format's start row and its
''' column mappings from TBA170 into mydt1, which the grid edits and SaveData rewrites in one
''' transaction. On import, Button3 validates, saves, and then runs checkExl, which reads and checks
''' every sheet row and updates the database only if no row failed; endshow1 then closes or shows
''' the workbook and reports the result. The fields intErr, int更新資料筆數, END1 and myleUpOK carry state
''' between these steps, and the sA–sZ fields hold the column letters that setCol resolves.
''' </summary>
Public Class afrmTExcel3

    Dim cPrnNum As String  '列印份數

    Dim mydt1 As New DataTable
    Dim mydt2 As New DataTable
    ''' <summary>
    ''' Value written to A03 for rows added by ShowGrid; it starts at 2 and grows by one per added
    ''' row, while SaveData renumbers A03 from 1 in grid order when it stores the rows.
    ''' </summary>
    Dim intG1 As Integer = 2
    Dim intG2 As Integer = 1
    ''' <summary>
    ''' Count of sheet rows that failed in checkExl; Button3 resets it to 0 before each import. Any
    ''' nonzero value skips the database update and makes endshow1 leave the workbook visible.
    ''' </summary>
    Dim intErr As Integer = 0
    ''' <summary>
    ''' Sum of rows affected by the update statements in checkExl, shown by endshow1; Button3 resets
    ''' it per import.
    ''' </summary>
    Dim int更新資料筆數 As Integer = 0
    ''' <summary>
    ''' Key passed to gHelp; every TBA169 and TBA170 query in this form filters on it as A01.
    ''' </summary>
    Dim myA01 As String = ""
    ''' <summary>
    ''' Grid column positions. They follow the select list in GetComboData (DL, A03, C02, C03, C04,
    ''' C01), so reordering that query means changing these too.
    ''' </summary>
    Const ColDel As Integer = 0
    Const ColA03 As Integer = 1
    Const ColC02 As Integer = 2
    Const ColC03 As Integer = 3
    Const ColC04 As Integer = 4
    Const ColC01 As Integer = 5

    Dim myA02 As String = ""
    ''' <summary>
    ''' Set by checkExl to tell endshow1 whether any sheet row was reached (or opening failed);
    ''' False selects the "no data" message.
    ''' </summary>
    Dim END1 As Boolean = False

    ''' <summary>
    ''' Shows the dialog modally only for a non-blank key; a blank key returns True with leupOK
    ''' False and shows nothing. leupOK then reports whether the import updated at least one order
    ''' row. The function returns False only if showing the dialog throws.
    ''' </summary>
    Public Function gHelp(ByVal bydefA01 As String, ByRef leupOK As Boolean) As Boolean
        Try
            Me.myleUpOK = False
            Me.myA01 = bydefA01

            If Me.myA01.Trim = "" Then
            Else
                Me.ShowDialog()
            End If
        Catch ex As Exception
            gHelp = False
            Exit Function
        End Try
        leupOK = Me.myleUpOK
        gHelp = True
    End Function

    Private Sub afrmTExce3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = MBastIn.AppFromIcon
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & fw("物流單號匯入")

        ' Loads the format names for myA01. Each item's value is the trimmed A02, which the later
        ' queries use as the format key.
        SetFontSize(Me)

        '顯示ComBo1 A01
        ComboLists(Me.ComboA01, " select rtrim(A02) as cNo, C01 as cText from TBA169 where A01=" & SqlInsert(myA01, False) & " order by 1 ", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

        '顯示ComBo2 C02         基本欄位
        Dim sColName(), sColText() As String
        ReDim sColName(5 - 1)
        ReDim sColText(5 - 1)
        ' These keys are the C02 values stored in TBA170; setCol maps each one back to the field
        ' of the same name, so a key must match one of the sA–sZ fields.
        sColName(0) = "sB" : sColText(0) = "本系統訂單號碼"
        sColName(1) = "sC" : sColText(1) = "收件人姓名"
        sColName(2) = "sD" : sColText(2) = "收件手機"
        sColName(3) = "sE" : sColText(3) = "收件地址"
        sColName(4) = "sF" : sColText(4) = "收件金額"
        sColName(4) = "sG" : sColText(4) = "蝦皮訂單編號"
        ComboListsNotDB(Me.ComboC02, sColName, sColText)

        DataGridView1.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False

        ' Runs after ComboA01 is filled, so the grid shows the mappings of whichever item is
        ' selected first.
        GetComboData()

        Me.TxtC04.BackColor = UnLockColor
        Me.ComboA01.BackColor = UnLockColor
        Me.ComboA01.Enabled = True
        Me.btnOut.Text = fw("第3步: ") & strNewLine & fw("開啟Excel")
        Me.Button3.Text = fw("第4步: ") & strNewLine & fw("匯入")

    End Sub

    ''' <summary>
    ''' Only the delete column reacts. A row whose C02 (column 2) is SA, the tracking-number
    ''' mapping, is refused and its caption from column 3 is shown; any other row is removed from
    ''' mydt1 and the grid is rebound.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Dim colIdx As Integer
        If DataGridView1.RowCount > 0 AndAlso e.RowIndex <> -1 Then
            colIdx = e.ColumnIndex
            Select Case colIdx

                Case ColDel '0
                    '删除
                    If mydt1.AsEnumerable()(DataGridView1.CurrentRow.Index)(2).ToString.Trim.ToUpper = "SA" Then
                        MsgBox_fw(mydt1.AsEnumerable()(DataGridView1.CurrentRow.Index)(3) & " 不可刪除", MsgBoxStyle.OkOnly, "")
                        Exit Sub
                    Else
                        mydt1.Rows.RemoveAt(e.RowIndex)
                        DataGridView1.DataSource = mydt1
                    End If
            End Select
        End If
    End Sub

    Private Sub DataGridView1_CellLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        If e.ColumnIndex >= 4 Then
            Me.DataGridView1.BeginEdit(False)
        End If

    End Sub

    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged

    End Sub

    ''' <summary>
    ''' From column 4 onward (C04, C01), entering a cell starts editing with the current text
    ''' selected, so typing a letter replaces the old column letter.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If e.ColumnIndex >= 4 Then
            Me.DataGridView1.BeginEdit(True)

        End If

    End Sub
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

    End Sub

    ''' <summary>
    ''' Commits each change to mydt1 as soon as the cell is dirty, because SaveData and chack_系統欄位
    ''' read mydt1, not the grid, and would otherwise miss a value still being edited.
    ''' </summary>
    Private Sub DataGridView1_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellDirtyStateChanged
        Me.DataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

        If Me.DataGridView1.RowCount > 0 Then
            If Me.DataGridView1.CurrentCell.RowIndex >= 0 Then
                DataGridView1.EndEdit()

            End If
        End If
    End Sub
    ''' <summary>
    ''' Changing the format reloads its start row and mappings; unsaved grid edits for the previous
    ''' format are lost.
    ''' </summary>
    Private Sub ComboA01_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles ComboA01.SelectionChangeCommitted
        GetComboData()
    End Sub

    ''' <summary>
    ''' Loads the selected format: its start row (TBA169.C04) goes into TxtC04 and its mappings
    ''' (TBA170, ordered by A03) go into mydt1, and then the grid columns are styled.
    ''' </summary>
    Public Sub GetComboData()
        Dim strSQL As New Text.StringBuilder
        Dim mydt As New DataTable
        Dim strMy As String

        Dim sCmd As String = ""
        '起始橫列
        sCmd = "select C04 from TBA169  where A01=" & SqlInsert(myA01, False)
        sCmd = sCmd & String.Format("and A02={0}", SqlInsert(ComboA01.SelectedValue & "", False))

        strMy = AdoConn1.GetData(AdoConn1, sCmd, False)
        ' An empty result keeps the text TxtC04 already shows, so a format without a stored start
        ' row displays the previous format's value.
        If strMy <> "" Then
            Me.TxtC04.Text = strMy.Trim
        End If


        strSQL.Clear()
        ' The literal 'DL' fills the delete column. C02 is the field key (sA, sB…), C03 its
        ' caption, C04 the spreadsheet column letter and C01 the required flag.
        strSQL.AppendLine("select 'DL' as DL,A03,C02,C03,C04,C01")
        strSQL.AppendLine("from TBA170")
        strSQL.AppendLine(String.Format("where A01={0}", SqlInsert(myA01, False)))
        strSQL.AppendLine(String.Format("and A02={0}", SqlInsert(ComboA01.SelectedValue & "", False)))
        strSQL.AppendLine("order by A03")


        '----------------------------------
        '建立DataTable
        '----------------------------------
        mydt1.Clear()
        AdoConn1.objCmd.CommandText = strSQL.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt1)
        DataGridView1.DataSource = mydt1
        DataGridView1.ReadOnly = False

        '----------------------------------
        'DataGridView Style
        '----------------------------------
        Dim ColCntVisible As Short = 0
        Dim i As Integer


        With DataGridView1
            .RowHeadersWidth = 25    '調整HEAD框寬度
            ColCntVisible = 1
            ' Captions and colours are applied only while the grid's Tag is empty.
            If .Tag = "" Then

                .Columns(0).HeaderText = "刪除"
                .Columns(1).HeaderText = ""
                .Columns(2).HeaderText = ""
                .Columns(3).HeaderText = "欄位名稱"

                .Columns(4).HeaderText = "Excel欄位"

                ' Column 4, the column letter, is shaded UnLockColor as the column the user edits.
                .Columns(4).DefaultCellStyle.SelectionBackColor = UnLockColor
                .Columns(4).DefaultCellStyle.BackColor = UnLockColor


                .Columns(5).HeaderText = "必須有資料"

                ' The required flag cannot be edited here; rows added through ShowGrid get an
                ' empty C01, so SaveData treats them as optional.
                .Columns(5).ReadOnly = True

                fw_gridhand(Me.DataGridView1)
            End If

            '*欄寬度
            .RowHeadersWidth = 25    '調整HEAD框寬度
            Dim ColsW As Int16 = Int(Me.DataGridView1.Width / 4)

            '*欄寬度
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            '*不能用sort
            For i = 0 To .ColumnCount - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next i

            'Style 只讀
            .Columns(ColA03).Visible = False  'A03

            .Columns(ColC02).Visible = False  'C02
            .Columns(ColC03).ReadOnly = True  'C03
            .Columns(ColC04).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter  'C04
            .Columns(ColC01).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter  'C01

        End With

        '----------------------------------
        Me.Button2.Text = Me.ComboA01.Text & strNewLine & fw("確認設定")

    End Sub

    ''' <summary>
    ''' Validates first, then saves. SaveData shows its own error message, so exceptions are not
    ''' reported again here; the Finally block re-enables the controls either way.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If chack_系統欄位() = False Then Exit Sub

        sub_FormLoadMose(True)
        Dim leErr As Boolean = True
        Me.Button2.Enabled = False
        Try

            If SaveData() Then
                MsgBox_fw("設定成功", MsgBoxStyle.OkOnly, "")
            End If
        Catch ex As Exception

        Finally
            Me.Button2.Enabled = True
            Me.ComboA01.Enabled = True
            sub_FormLoadMose(False)
        End Try


    End Sub
    '存檔
    Public Function SaveData() As Boolean
        ' Replaces the stored mappings in one transaction. It deletes all TBA170 rows for myA01
        ' and the selected format, reinserts each mydt1 row, and writes TxtC04 as the start row in
        ' TBA169. A raised validation error rolls all of this back, so a bad column letter leaves
        ' the stored format unchanged. On failure it shows the message and returns False.
        Dim strSQL As New Text.StringBuilder
        Dim Kst As Integer = 1
        Dim strMsg As String = ""
        Try
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()

            '刪除再新增
            strSQL.Clear()
            strSQL.AppendLine("Delete from TBA170")
            strSQL.AppendLine(String.Format("where A01={0}", SqlInsert(myA01, False)))
            strSQL.AppendLine(String.Format("and A02={0}", SqlInsert(ComboA01.SelectedValue, False)))
            AdoConn1.objCmd.CommandText = strSQL.ToString
            AdoConn1.objCmd.ExecuteNonQuery()

            ' Column rule: a required row (C01 = Y) must have a valid letter. An optional row may
            ' be blank, but a non-blank letter must also be valid.
            For Each dRow As System.Data.DataRow In mydt1.Rows
                Dim strCol As String
                strSQL.Clear()
                ' The letter is trimmed and uppercased before it is checked and stored; for
                ' example, " ab " becomes "AB".
                strCol = Trim(dRow.Item("C04") & "").ToUpper
                If dRow.Item("C01").ToString = "Y" Then
                    '必須有資料
                    If pri_chackCol(strCol, strMsg) = False Then
                        Err.Description = "欄位:" & Trim(dRow.Item("C03") & "") & vbCrLf2 & strMsg

                        Err.Raise(1)
                    Else
                    End If
                Else
                    If strCol = "" Then
                    Else
                        If pri_chackCol(strCol, strMsg) = False Then
                            Err.Description = "欄位:" & Trim(dRow.Item("C03") & "") & vbCrLf2 & strMsg

                            Err.Raise(1)
                        Else
                        End If
                    End If

                End If


                strSQL.AppendLine("insert into TBA170 (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08) values(")
                strSQL.AppendLine(String.Format("{0},", SqlInsert(myA01, False)))
                strSQL.AppendLine(String.Format("{0},", SqlInsert(ComboA01.SelectedValue, False)))
                ' Kst renumbers A03 consecutively from 1, so three rows left after deleting a
                ' middle one are stored as 1, 2 and 3.
                strSQL.AppendLine(String.Format("{0},", SqlInsert(Kst, True)))
                strSQL.AppendLine(String.Format("{0},", SqlInsert(dRow.Item("C01"), False)))
                strSQL.AppendLine(String.Format("{0},", SqlInsert(dRow.Item("C02"), False)))
                strSQL.AppendLine(String.Format("{0},", SqlInsert(dRow.Item("C03"), False)))
                strSQL.AppendLine(String.Format("{0},", SqlInsert(Trim(dRow.Item("C04")).ToUpper, False)))
                ' C05 to C08 are always written as fixed defaults: 0, two empty strings, 0.
                strSQL.AppendLine(String.Format("{0},", 0)) 'C05
                strSQL.AppendLine(String.Format("'{0}',", "")) 'C06
                strSQL.AppendLine(String.Format("'{0}',", "")) 'C07
                strSQL.AppendLine(String.Format("{0})", 0)) 'C08

                AdoConn1.objCmd.CommandText = strSQL.ToString
                AdoConn1.objCmd.ExecuteNonQuery()
                Kst = Kst + 1
            Next

            '更新檔頭
            strSQL.Clear()
            strSQL.AppendLine("Update TBA169 set")
            strSQL.AppendLine(String.Format("C04={0}", SqlInsert(TxtC04.Text, True)))
            strSQL.AppendLine(String.Format("where A01={0}", SqlInsert(myA01, False)))
            strSQL.AppendLine(String.Format("and A02={0}", SqlInsert(ComboA01.SelectedValue, False)))
            AdoConn1.objCmd.CommandText = strSQL.ToString
            AdoConn1.objCmd.ExecuteNonQuery()

            AdoConn1.objCmd.Transaction.Commit()
        Catch ex As Exception

            ' Undoes the delete and any inserts already run, so the previous mappings remain.
            AdoConn1.objCmd.Transaction.Rollback()
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
            Return False
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Accepts one or two characters whose first and last characters each fall in the "A" To "Z"
    ''' range. "A" (first and last are the same), "AB" and "ZZ" pass; "", "ABC" and "A1" fail. On
    ''' failure the message is returned through errMessage and the result is False.
    ''' </summary>
    Private Function pri_chackCol(ByVal byCol As String, ByRef errMessage As String) As Boolean
        Try

            If byCol.Length > 2 Or byCol.Length <= 0 Then
                Err.Description = "Excel欄位，請輸入" & vbCrLf2 & "A~ZZ"
                Err.Raise(1)

            Else
                Dim strClo, strClo1 As String
                strClo = Strings.Left(byCol, 1)
                strClo1 = Strings.Right(byCol, 1)
                Select Case strClo
                    Case "A" To "Z"
                    Case Else
                        Err.Description = "Excel欄位，請輸入" & vbCrLf2 & "A~ZZ"
                        Err.Raise(1)

                End Select
                Select Case strClo1
                    Case "A" To "Z"
                    Case Else
                        Err.Description = "Excel欄位，請輸入" & vbCrLf2 & "A~ZZ"
                        Err.Raise(1)

                End Select

            End If
        Catch ex As Exception
            errMessage = Err.Description
            Return False
        End Try
        Return True
    End Function
    Private Sub afrmTExcel_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

    End Sub

    '新增 / 編輯 格式名稱
    Private Sub LinkLabel5_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked

        ' Opens the format-name editor for the same key; names may be added or removed there, so
        ' the list is rebuilt afterwards.
        Dim openPage As New afrmTExcel3Input()
        openPage.gHelp(Me.myA01)
        openPage.Close()
        openPage.Dispose()

        '--載入Combolist1
        Me.ComboA01.DataSource = Nothing
        ' The data source is cleared first so the rebinding starts from an empty list.
        ComboLists(Me.ComboA01, " select rtrim(A02) as cNo, C01 as cText from TBA169 where A01=" & SqlInsert(myA01, False) & " order by 1 ", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

        ' Both branches reload the grid; only when formats exist is the first one selected
        ' explicitly.
        If Me.ComboA01.Items.Count > 0 Then
            Me.ComboA01.SelectedIndex = 0
            GetComboData()   '顯示資料
        Else
            GetComboData()   '顯示資料

        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '關閉視窗

        Me.Close()
    End Sub

    ''' <summary>
    ''' Only picks the file: the path goes into lblFile and nothing is opened here. The last folder
    ''' is read from and saved back through ini_rw under this form's name. When no folder is stored,
    ''' the dialog starts in the Excel folder under the startup path.
    ''' </summary>
    Private Sub btnOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOut.Click
        Dim sFile As String = ""


        ini_rw("DorroVia_OpenFile", "afrmTExcel3", sFile, False, True)
        ' Runs after the stored folder is read, so a failed check ends before any dialog opens.
        If chack_系統欄位() = False Then Exit Sub

        If sFile.Trim = "" Then
            OpenFileDialog1.InitialDirectory = Application.StartupPath & "\Excel\"
        Else
            OpenFileDialog1.InitialDirectory = sFile.Trim & "\"

        End If

        OpenFileDialog1.Filter = "Excel Files(*.xls;*.csv;*.xlsx)|*.xls;*.csv;*.xlsx|All files (*.*)|*.*"  '設置可以打開檔案的類型
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            sFile = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
            ini_rw("DorroVia_OpenFile", "afrmTExcel3", sFile, True, True)

            Me.lblFile.Text = OpenFileDialog1.FileName
            Me.lblFile.Refresh()

        End If


    End Sub

#Region "--新增對話框--NEW--"
    ''' <summary>
    ''' Column letters for each field key, filled by setCol; an empty value means the field is not
    ''' mapped and checkExl skips it. checkExl reads only sA through sG. sA is the tracking-number
    ''' column, matching the SA row that the grid refuses to delete.
    ''' </summary>
    Dim sA As String = "", sB As String = "", sC As String = "", sD As String = "", sE As String = "", sF As String = "", sG As String = "", sH As String = "", sI As String = "", sJ As String = "", sK As String = "", sL As String = "", sM As String = "", sN As String = "", sO As String = "", sP As String = "", sQ As String = "", sR As String = "", sS As String = "", sT As String = "", sU As String = "", sV As String = "", sW As String = "", sX As String = "", sY As String = "", sZ As String = "" '賦值
    ''' <summary>
    ''' Column where checkExl writes each row's error text. It defaults to the column setCol
    ''' receives and is replaced if the format stores a MaxColMsgErr key.
    ''' </summary>
    Dim MaxColMsgErr As String = ""
    ''' <summary>
    ''' Set True when at least one order row is updated; gHelp resets it and returns it to the
    ''' caller.
    ''' </summary>
    Dim myleUpOK As Boolean = False

    ''' <summary>
    ''' Clears every letter and then reads the format's C02/C04 pairs from the database, not from
    ''' mydt1. Each C04 is uppercased and assigned to the field whose name matches C02 without
    ''' regard to case; unknown keys are ignored, and with duplicate keys the last row wins. A query
    ''' error message or an empty result makes it return False with the message.
    ''' </summary>
    Private Function setCol(ByRef refMessage As String, ByVal strColMax As String) As Boolean
        Dim strSQL As String
        Dim myDt As New DataTable
        Try
            sA = "" : sB = "" : sC = "" : sD = "" : sE = "" : sF = ""
            sG = "" : sH = "" : sI = "" : sJ = "" : sK = "" : sL = ""
            sM = "" : sN = "" : sO = "" : sP = "" : sQ = "" : sR = ""
            sS = "" : sT = "" : sU = "" : sV = "" : sW = "" : sX = ""
            sY = "" : sZ = ""

            ' Default error column; it stays in force unless a stored MaxColMsgErr row overrides
            ' it.
            MaxColMsgErr = strColMax

            strSQL = String.Format(" select C02,C04 from TBA170 where A01={0} and A02={1}", SqlInsert(Me.myA01, False), SqlInsert(ComboA01.SelectedValue, False))
            myDt = AdoConn1.GetDataTable(AdoConn1, strSQL, refMessage)

            If refMessage.Trim <> "" Then
                Err.Description = refMessage
                Err.Raise(1)

            End If

            If myDt.Rows.Count > 0 Then
                Dim strName As String
                For i1 As Integer = 0 To myDt.Rows.Count - 1
                    strName = Trim(myDt.Rows(i1)("C02") & "").ToLower

                    'C02 的內容找對應的Excel 欄位=C04
                    If strName = "MaxColMsgErr".ToLower Then
                        MaxColMsgErr = Trim(myDt.Rows(i1)("C04") & "").ToUpper

                    ElseIf strName = "sA".ToLower Then
                        sA = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sB".ToLower Then
                        sB = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sC".ToLower Then
                        sC = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sD".ToLower Then
                        sD = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sE".ToLower Then
                        sE = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sF".ToLower Then
                        sF = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sG".ToLower Then
                        sG = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sH".ToLower Then
                        sH = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sI".ToLower Then
                        sI = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sJ".ToLower Then
                        sJ = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sK".ToLower Then
                        sK = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sL".ToLower Then
                        sL = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sM".ToLower Then
                        sM = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sN".ToLower Then
                        sN = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sO".ToLower Then
                        sO = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sP".ToLower Then
                        sP = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sQ".ToLower Then
                        sQ = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sR".ToLower Then
                        sR = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sS".ToLower Then
                        sS = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sT".ToLower Then
                        sT = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sU".ToLower Then
                        sU = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sV".ToLower Then
                        sV = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sW".ToLower Then
                        sW = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sX".ToLower Then
                        sX = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sY".ToLower Then
                        sY = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    ElseIf strName = "sZ".ToLower Then
                        sZ = Trim(myDt.Rows(i1)("C04") & "").ToUpper
                    End If
                Next
            Else
                Err.Description = fw("自訂格式請定義")
                Err.Raise(1)
            End If

        Catch ex As Exception
            refMessage = Err.Description
            setCol = False
            Exit Function

        End Try

        setCol = True

    End Function
    ''' <summary>
    ''' With errors, the workbook is left visible so the user can see the marked rows. Otherwise the
    ''' workbooks are closed and the application is quit and released; if that throws, every running
    ''' process named EXCEL is killed. The final message then depends on END1 and intErr.
    ''' </summary>
    Private Sub endshow1()
        If intErr <> 0 Then
            X1.Visible = True
        Else
            Try
                X1.Visible = False
                X1.Workbooks.Close()
                X1.Quit()
                System.Runtime.InteropServices.Marshal.ReleaseComObject(X1)
                GC.Collect()
                X1 = Nothing
            Catch ex As Exception
                Dim myProcesses() As Process

                myProcesses = Process.GetProcesses()
                For Each mProcess As Process In myProcesses
                    If mProcess.ProcessName.ToUpper = "EXCEL" Then
                        mProcess.Kill()

                    End If
                Next
            End Try
        End If


        If END1 = True Then
            If intErr = 0 Then
                MsgBox_fw("匯入完畢" & vbCrLf2 & "更新訂單資料 " & int更新資料筆數.ToString & " 筆", MsgBoxStyle.OkOnly, "")
            Else
                MsgBox_fw("資料來源有誤，請先更正後，再重新匯入!!", MsgBoxStyle.OkOnly, "")
            End If
        Else
            MsgBox_fw("EXCEL無資料可匯入，匯入檢查中止!!", MsgBoxStyle.OkOnly, "")
        End If
    End Sub
    ''' <summary>
    ''' The sheet row being processed; checkExl uses it as its loop variable and in its error
    ''' messages.
    ''' </summary>
    Dim Y As Integer = 0
    '-Start(1)
    Private Sub checkExl(ByVal filename As String)
        '讀檔--判斷來源檔--開始檢查
        Y = TxtC04.Text.Trim
        ' Works in two passes. First, every row from the start row to the used-range row count is
        ' read, checked and looked up, and failures are written into the sheet itself. Then, only
        ' if no row failed, the buffered rows update TBB009L in one transaction.
        Dim myTxtC04 = Fun_App.CINT_X(TxtC04.Text.Trim)
        Dim strSQL As String
        Dim strErr As String = ""
        Dim strMessage As String = ""
        Dim strMaxColName As String = ""
        ' A start row of 0 or below stops before any workbook is opened; chack_系統欄位 lets a
        ' negative number through, and this check catches it.
        If Fun_App.CDBL_X(TxtC04.Text.Trim) <= 0 Then
            MsgBox_fw("Excel 不可設定第 0 橫列開始讀取。", MsgBoxStyle.OkOnly, "")
            '設置起始行數需大於0
            Return
        End If

        Dim leOK As Boolean
        Try
            ' If opening fails, the message is shown and END1 is set True, and endshow1 then runs
            ' its cleanup and the completion message.
            PubOpenExcelApplication(X1)
            PubOpenExcel(X1, filename, False, "")

            X1.Visible = False
            X1.Worksheets(1).Activate()

            '-自動抓到Colnum
            strMaxColName = GetExcelCol(X1.Worksheets(1).UsedRange.Columns.Count + 3)

            X1.Cells.Select()

        Catch ex As Exception
            Err.Description = Err.Description
            ShowMsg(Me, ex, Err, "", False)
            END1 = True
            Return
        End Try
        '-End

        '-檢查來源檔---是否有誤
        If setCol(strMessage, strMaxColName) = False Then
            Err.Description = strMessage
            Err.Raise(1)

        End If

        Dim dt As New DataTable
        '-定義檔案欄位格式
        dt.Columns.Add("sA", GetType(String))
        dt.Columns.Add("sB", GetType(String))
        dt.Columns.Add("sC", GetType(String))
        dt.Columns.Add("sD", GetType(String))
        dt.Columns.Add("sE", GetType(String))
        dt.Columns.Add("sF", GetType(String))
        dt.Columns.Add("sG", GetType(String))

        Dim dtX2 As New DataTable
        leOK = False
        With X1.Worksheets(1)
            For Y = myTxtC04 To X1.Worksheets(1).UsedRange.Rows.Count
                '判斷是否--有取得資料
                leOK = True
                strErr = ""
                Try
                    Dim strA As String = ""
                    Dim strB As String = ""
                    Dim strC As String = ""
                    Dim strD As String = ""
                    Dim strE As String = ""
                    Dim strF As String = ""
                    Dim strG As String = ""

                    'A 物流單號
                    If sA <> "" Then
                        strA = Trim(.Range(sA & Y).Value & "")
                        If strA.Trim = "" Then
                            If Trim(.Range("A" & Y).Value & "") = "" And Trim(.Range("B" & Y).Value & "") = "" And Trim(.Range("C" & Y).Value & "") = "" Then
                                Exit For
                            End If

                            Err.Description = "欄位設置【" & sA & "】物流單號,資料不可空白!!"
                            Err.Raise(1)
                        Else
                            ' Removes non-breaking spaces and line breaks that Trim leaves inside
                            ' a cell; for example, "AB12" & vbLf & "34" becomes "AB1234".
                            strA = strA.Replace(ChrW(160), "")
                            strA = strA.Replace(vbLf, "")
                            strA = strA.Replace(vbCr, "")
                            strA = strA.Replace(vbCrLf, "")
                        End If
                    End If

                    'B 本系統訂單號碼
                    If sB <> "" Then
                        strB = Trim(.Range(sB & Y).Value & "")
                        If strB.Trim = "" Then
                            Err.Description = "欄位設置【" & sB & "】本系統訂單號碼,不可空白!!"
                            Err.Raise(1)
                        Else
                            strB = strB.Replace(ChrW(160), "")
                            strB = strB.Replace(vbLf, "")
                            strB = strB.Replace(vbCr, "")
                            strB = strB.Replace(vbCrLf, "")
                        End If
                    End If

                    'C 收件人姓名
                    If sC <> "" Then
                        strC = Trim(.Range(sC & Y).Value & "")
                        If strC.Trim = "" Then
                            Err.Description = "欄位設置【" & sC & "】收件人姓名,不可空白!!"
                            Err.Raise(1)
                        End If
                    End If

                    'D 收件手機
                    If sD <> "" Then
                        strD = Trim(.Range(sD & Y).Value & "")
                        If strD.Trim = "" Then
                            Err.Description = "欄位設置【" & sD & "】收件手機,不可空白!!"
                            Err.Raise(1)
                        End If
                    End If

                    'E 收件地址
                    If sE <> "" Then
                        strE = Trim(.Range(sE & Y).Value & "")
                        If strE.Trim = "" Then
                            Err.Description = "欄位設置【" & sE & "】收件地址,不可空白!!"
                            Err.Raise(1)
                        End If
                    End If

                    'F 收件金額
                    If sF <> "" Then
                        strF = Trim(.Range(sF & Y).Value & "")
                        If strF.Trim = "" Then
                            Err.Description = "欄位設置【" & sF & "】收件金額,不可空白!!"
                            Err.Raise(1)
                        End If
                    End If

                    'G 蝦皮訂單編號
                    If sG <> "" Then
                        strG = Trim(.Range(sG & Y).Value & "")
                        If strG.Trim = "" Then
                            Err.Description = "欄位設置【" & sG & "】蝦皮訂單編號,不可空白!!"
                            Err.Raise(1)
                        End If
                    End If

                    Dim sCmd As String = ""

                    ' Lookup priority: own order number, then marketplace order number restricted
                    ' to C86 values starting "(shopee_)", then orders still without a tracking
                    ' number (C60 empty) that match whichever recipient fields are present. The
                    ' update pass follows the same priority.
                    If strB <> "" Then
                        '本系統訂單號碼
                        sCmd = "select top 5 A01 from TBB009L "
                        sCmd = sCmd & String.Format(" where A01={0}", SqlInsert(strB, False))    '本系統訂單號碼
                    ElseIf strG <> "" Then
                        '蝦皮訂單編號
                        sCmd = "select top 1 A01 from TBB009L "
                        sCmd = sCmd & String.Format(" where C89={0}", SqlInsert(strG, False))    '蝦皮訂單編號
                        sCmd = sCmd & String.Format(" and C86 like {0}", SqlInsert("(shopee_)".Trim & "%", False))
                    Else
                        sCmd = "select top 5 A01 from TBB009L where C60='' "
                        If strC <> "" Then
                            sCmd = sCmd & String.Format(" and C37={0}", SqlInsert(strC, False))
                        End If
                        If strD <> "" Then
                            sCmd = sCmd & String.Format(" and C40={0}", SqlInsert(strD, False))
                        End If
                        If strE <> "" Then
                            sCmd = sCmd & String.Format(" and C39={0}", SqlInsert(strE, False))
                        End If
                        If strF <> "" Then
                            ' The amount is compared as a number against C31+C32; for example,
                            ' "1,200" is compared with the sum of those two columns after CDBL_X
                            ' conversion.
                            sCmd = sCmd & " and C31+C32=" & Fun_App.CDBL_X(strF)

                        End If
                    End If

                    Dim myDt1 As DataTable = AdoConn1.GetDataTable(AdoConn1, sCmd, strMessage)

                    ' Five or more candidate orders make the row an error. With "top 5" the count
                    ' can reach only 5, and zero matches is not an error, so such a row is
                    ' buffered and its update later affects nothing.
                    If myDt1.Rows.Count >= 5 Then
                        Err.Description = "條件可以更新的,訂單筆數超過 5 筆.請檢查"
                        Err.Raise(1)
                    End If
                    myDt1.Clear()

                    Dim drx2 As System.Data.DataRow     '新增
                    drx2 = dt.NewRow()

                    drx2.Item("sA") = strA '物流單號
                    drx2.Item("sB") = strB
                    drx2.Item("sC") = strC
                    drx2.Item("sD") = strD
                    drx2.Item("sE") = strE
                    drx2.Item("sF") = strF
                    drx2.Item("sG") = strG

                    dt.Rows.Add(drx2)
                Catch ex As Exception
                    ' A failure inside one row is caught and its message kept, so the loop goes on
                    ' to the next row and reports every bad row in one run.
                    strErr = Err.Description
                End Try


                ' Progress is refreshed on every second row; DoEvents lets the label repaint
                ' during the long loop.
                If Y Mod 2 = 0 Then
                    AA03.Text = fw("請稍後...檢查資料...") & Y.ToString & "/" & X1.Worksheets(1).UsedRange.Rows.Count & " 列"
                    Application.DoEvents()
                End If

                If strErr.Trim <> "" Then
                    ' Writes a header one row above the start row when there is room; for example,
                    ' a start row of 3 puts the header in row 2 of the error column.
                    If Fun_App.CDBL_X(TxtC04.Text.Trim) >= 2 Then
                        .Range(MaxColMsgErr & Fun_App.CDBL_X(TxtC04.Text.Trim) - 1).Value = fw("檢查結果")
                    End If

                    ' Writes the message with the time in the error column, counts the failure,
                    ' and colours the row from column A to the error column.
                    .Range(MaxColMsgErr & Y).Value = fw(strErr) & "【" & FormatDay(Now, "HH:mm") & "】"
                    intErr = intErr + 1
                    .Range("A" & Y & ":" & MaxColMsgErr & Y).Interior.Color = RGB(200, 160, 35)
                    Dim strY As String = fw("Excel行號 " & Y & "：" & strErr) & "【" & FormatDay(Now, "HH:mm") & "】"

                End If

            Next

            '開始更新
            If intErr = 0 Then
                Try
                    AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
                    For li1 As Integer = 0 To dt.Rows.Count - 1
                        If li1 Mod 2 = 0 Then
                            AA03.Text = fw("請稍後...更新資料...") & (li1 + 1).ToString & "/" & dt.Rows.Count & " 筆"
                            Application.DoEvents()
                        End If

                        Dim strA, strB, strC, strD, strE, strF, strG As String '數字與文字
                        strA = Trim(dt.Rows(li1)("sA")) '物流單號
                        strB = Trim(dt.Rows(li1)("sB")) '本系統訂單號碼
                        strC = Trim(dt.Rows(li1)("sC")) '收件人
                        strD = Trim(dt.Rows(li1)("sD")) '電話
                        strE = Trim(dt.Rows(li1)("sE")) '郵件地址
                        strF = Trim(dt.Rows(li1)("sF")) '總金額--前台
                        strG = Trim(dt.Rows(li1)("sG")) '蝦皮訂單編號

                        strSQL = ""
                        ' Same order as the lookup. In the fallback, at least two of name, phone,
                        ' address and amount must be present; for example, name and phone give a
                        ' count of 2 and update, while name alone gives 1, leaves strSQL empty,
                        ' and skips the row.
                        If strB <> "" Then
                            strSQL = " Update TBB009L set "
                            strSQL = strSQL & " C60=" & SqlInsert(strA, False)
                            strSQL = strSQL & String.Format(" where A01={0}", SqlInsert(strB, False))            '訂單號

                        ElseIf strG <> "" Then
                            strSQL = " Update TBB009L set "
                            strSQL = strSQL & " C60=" & SqlInsert(strA, False)
                            strSQL = strSQL & String.Format(" where C89={0}", SqlInsert(strG, False))            '蝦皮訂單編號
                            strSQL = strSQL + String.Format(MLogin.Ft_Like(" and ", "C86", "(shopee_)".Trim))
                        Else
                            Dim liCntCol As Int16 = 0      '欄位總計
                            If strC.Trim <> "" Then liCntCol = liCntCol + 1
                            If strD.Trim <> "" Then liCntCol = liCntCol + 1
                            If strE.Trim <> "" Then liCntCol = liCntCol + 1
                            If strF.Trim <> "" Then liCntCol = liCntCol + 1
                            If liCntCol >= 2 Then      '必須兩個以上欄位相同

                                strSQL = " Update TBB009L set "
                                strSQL = strSQL & " C60=" & SqlInsert(strA, False)
                                ' In the fallback, only orders with an empty C60 are updated. The
                                ' order-number and marketplace paths set C60 whatever value it
                                ' holds.
                                strSQL = strSQL & " where C60=''"
                                If strC <> "" Then
                                    strSQL = strSQL & String.Format(" and C37={0}", SqlInsert(strC, False))
                                End If
                                If strD <> "" Then
                                    strSQL = strSQL & String.Format(" and C40={0}", SqlInsert(strD, False))
                                End If
                                If strE <> "" Then
                                    strSQL = strSQL & String.Format(" and C39={0}", SqlInsert(strE, False))
                                End If
                                If strF <> "" Then
                                    strSQL = strSQL & " and C31+C32=" & Fun_App.CDBL_X(strF)
                                End If

                            End If
                        End If
                        Dim lngGot As Int32 = 0

                        If strSQL.Length > 0 Then
                            AdoConn1.objCmd.CommandText = strSQL
                            lngGot = AdoConn1.objCmd.ExecuteNonQuery()
                            ' ExecuteNonQuery returns the affected row count, so one sheet row can
                            ' add more than 1 when several orders match.
                            If lngGot >= 1 Then
                                int更新資料筆數 += lngGot
                                Me.myleUpOK = True
                            End If
                        End If

                    Next
                    AdoConn1.objCmd.Transaction.Commit()
                Catch ex As Exception
                    ' Any failing statement undoes every update in this pass.
                    AdoConn1.objCmd.Transaction.Rollback()
                    MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")

                End Try

            End If

            ' leOK becomes True as soon as the loop body runs once, that is, whenever the start
            ' row is not past the used-range row count.
            If leOK = True Then
                END1 = True
            Else
                END1 = False
            End If

        End With

    End Sub
    ''' <summary>
    ''' Points every field letter and the error column at the same column and always returns True.
    ''' </summary>
    Private Function setdefCol(ByVal strColMax As String) As Boolean
        sA = strColMax : sB = strColMax : sC = strColMax : sD = strColMax : sE = strColMax : sF = strColMax : sG = strColMax : sH = strColMax : sI = strColMax : sJ = strColMax : sK = strColMax : sL = strColMax : sM = strColMax : sN = strColMax : sO = strColMax : sP = strColMax
        sQ = strColMax : sR = strColMax : sS = strColMax : sT = strColMax : sU = strColMax : sV = strColMax : sW = strColMax : sX = strColMax : sY = strColMax : sZ = strColMax : MaxColMsgErr = strColMax : Return True

    End Function
#End Region

    ''' <summary>
    ''' Needs at least one format. After ShowGrid appends a row, the C02 cell of the last grid row
    ''' is selected; failures of that selection are ignored.
    ''' </summary>
    Private Sub BtnAddM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddM.Click
        If Me.ComboA01.Items.Count = 0 Then
            MsgBox_fw("請先新增格式名稱資料", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        ShowGrid()
        Try
            DataGridView1.ClearSelection()
            DataGridView1.Item("C02", DataGridView1.Rows.Count - 1).Selected = True
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Appends a mapping row for the field chosen in ComboC02, unless a row with the same caption
    ''' (C03) already exists. The new row gets the DL marker, intG1 as A03, the field key and
    ''' caption, and a blank letter and required flag.
    ''' </summary>
    Private Sub ShowGrid()
        Dim strSql As New Text.StringBuilder
        Dim StrData As String
        Dim myDt As New DataTable

        If mydt1.AsEnumerable().Where(Function(x) x("C03").ToString.Trim = Me.ComboC02.Text.Trim).Count = "0" Then

        Else
            MsgBox_fw("資料重覆", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        Dim dRow As System.Data.DataRow
        dRow = mydt1.NewRow

        dRow(0) = "DL"
        dRow(1) = intG1  '"A03"
        dRow(2) = Me.ComboC02.SelectedValue
        dRow(3) = Me.ComboC02.Text

        dRow(4) = ""
        dRow(5) = ""
        intG1 += 1
        mydt1.Rows.Add(dRow)
        DataGridView1.DataSource = mydt1

    End Sub

    ''' <summary>
    ''' Order matters here. The mappings are saved before reading because setCol reads them from
    ''' TBA170, not from mydt1, so unsaved grid edits would otherwise be ignored. The counters are
    ''' reset before checkExl, and endshow1 reports from them.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '匯入
        If Me.lblFile.Text = "" Then
            MsgBox_fw("請先選檔", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        If mydt1.Rows.Count = 0 Then
            MsgBox_fw("請先新增匯入格式名稱資料", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        If chack_系統欄位() = False Then Exit Sub

        If SaveData() = False Then Exit Sub '先存檔

        sub_FormLoadMose(True)
        AA03.Visible = True
        AA03.Text = fw("請稍後......")

        ' The buttons and group box stay disabled while DoEvents runs inside checkExl, so the user
        ' cannot start a second import or close the form mid-run.
        Me.Button1.Enabled = False
        Me.Button2.Enabled = False
        Me.GroupBox1.Enabled = False

        Application.DoEvents()
        Try
            intErr = 0

            int更新資料筆數 = 0
            checkExl(Me.lblFile.Text)
            endshow1()

        Catch ex As Exception

        Finally
            sub_FormLoadMose(False)
            Me.Button1.Enabled = True
            Me.Button2.Enabled = True
            Me.GroupBox1.Enabled = True

            AA03.Visible = False
            Application.DoEvents()

        End Try

    End Sub
    ''' <summary>
    ''' Requires at least one format and a numeric, nonzero start row. At least one matching key
    ''' must also be mapped with a letter: sG or sB, or else at least two of sC, sD, sE and sF. For
    ''' example, sC with sF passes, while sC alone fails. On failure it shows the message and
    ''' returns False.
    ''' </summary>
    Public Function chack_系統欄位() As Boolean
        Try

            If ComboA01.Items.Count = 0 Then
                Err.Description = "請先新增格式名稱資料"
                Err.Raise(1)
            End If

            If Not IsNumeric(TxtC04.Text) Then
                Err.Description = "起始行數需為數字"
                Err.Raise(1)
            ElseIf Fun_App.CINT_X(TxtC04.Text) = 0 Then
                Err.Description = "Excel開始列印橫列需大於0"
                Err.Raise(1)
            End If

            If mydt1.AsEnumerable().Where(Function(x) x("C02").ToString.ToUpper.Trim = "SG" And x("C04").ToString.Trim <> "").Count = 0 Then
                If mydt1.AsEnumerable().Where(Function(x) x("C02").ToString.ToUpper.Trim = "SB" And x("C04").ToString.Trim <> "").Count = 0 Then

                    ' In VB, And binds tighter than Or, so each key/letter pair is tested as one
                    ' term, and the rows matching any of the four terms are counted.
                    If mydt1.AsEnumerable().Where(Function(x) x("C02").ToString.ToUpper.Trim = "SC" And x("C04").ToString.Trim <> "" = True Or x("C02").ToString.ToUpper.Trim = "SD" And x("C04").ToString.Trim <> "" = True Or x("C02").ToString.ToUpper.Trim = "SE" And x("C04").ToString.Trim <> "" = True Or x("C02").ToString.ToUpper.Trim = "SF" And x("C04").ToString.Trim <> "" = True).Count < 2 Then
                        Err.Description = "無定義【本系統訂單號碼】欄位" & vbCrLf2 & "需 收件人姓名、電話、地址、金額欄位至少定義二個以上"
                        Err.Raise(1)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
            Return False
        End Try
        Return True


    End Function

End Class
