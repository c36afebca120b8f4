' Shared helpers for string checks and padding, for filling ComboBox controls and DataGridView
' combo columns or cells, for reading the server clock and for reformatting a date TextBox. Every
' list filler puts rows with a cNo column and a cText column into a DataTable and binds it with
' cText as DisplayMember and cNo as ValueMember, so any query passed in must alias its columns to
' those two names. The database-backed fillers run their SELECT through AdoConn1, and each call
' overwrites its CommandText and SelectCommand. The warehouse variants read module-level flags
' such as PuWarehouseInLock, PuWarehouseNoLock, Pu_main_acc, PuC109 and PuWarehouse. These flags
' decide which extra rows appear, which value is preselected and whether the combo is shown or
' enabled.
Partial Module Fun_Days

    ''' <summary>
    ''' VB 處理中文字串
    ''' Chr(x) x(-32768~65535) -> ASCII code
    ''' <para>Chr2(x) x(0~255) -> ANSI code</para>
    ''' <para>Asc(x) Chr(x)  逆向回數值</para>
    ''' </summary>
    ''' <param name="str"></param>
    ''' <returns>True/False</returns>
    Public Function ContainsChtString(ByVal str) As Boolean
        ' Returns True at the first character whose Asc code is negative, which is what a
        ' double-byte character with a lead byte of 128 or more gives under a double-byte system
        ' code page; plain ASCII gives False, and an empty string gives False because the loop
        ' never runs.
        ContainsChtString = False
        Dim chrcnt As Integer = Len(str)
        For i As Integer = 1 To chrcnt
            If Asc(Mid(str, i, 1)) < 0 Then
                ContainsChtString = True
                Exit For
            End If
        Next
    End Function

    '設定是否顯示,和強制更新^^
    Public Sub Ch_VIS(ByRef ctl1 As Control, ByVal torf As Boolean)
        ctl1.Visible = torf
        ' Refresh repaints at once, so the change shows even while a long operation keeps the
        ' message loop busy.
        ctl1.Refresh()
    End Sub

    ''' <summary>
    ''' 補0
    ''' </summary>
    ''' <param name="AAA">目前字串</param>
    ''' <param name="Lens">總數不足補 0 若大於相同回傳原值</param>
    ''' <returns>補0後字串</returns>
    ''' <remarks></remarks>
    Public Function AddZero(ByVal AAA As String, ByVal Lens As Integer) As String
        Dim xStr As String = AAA
        ' A string already at or over Lens comes back unchanged, so this never truncates; a zero
        ' or negative Lens also lands here for any input.
        If Len(xStr) > Lens Then
            AddZero = xStr
            Exit Function
        ElseIf Len(xStr) = Lens Then
            AddZero = xStr
            Exit Function
        End If

        ' One zero is prepended per pass until the length matches, e.g. "42" with Lens 5 becomes
        ' "042", then "0042", then "00042".
        While Len(xStr) <> Lens
            xStr = "0" & xStr
        End While

        AddZero = xStr
    End Function

    Public Sub ComboLists(ByRef xCombo As DataGridViewComboBoxColumn, ByVal rStr As String _
                          , Optional ByVal rAddRowSpace As String = "" _
                          , Optional ByRef rRetNo As String() = Nothing _
                          , Optional ByRef rRetText As String() = Nothing)

        Dim xDt As New DataTable       '儲下拉詮釋資料之DataTable物件
        Dim xR As DataRow                  '儲一筆資料之DataRow物件
        ' The query must return columns named cNo and cText, because the rows added below and the
        ' binding both use those names.
        AdoConn1.objCmd.CommandText = rStr       '設定SELECT陳述式
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd  ' 若 AdoConn1.objCmd.Connection 設定 和autor.adoConnDesign.Connection屬性異動 所以用
        AdoConn1.objAdapt.Fill(xDt)

        ' Any non-blank rAddRowSpace, whatever its content, puts a row with empty value and text
        ' at index 0 so the user can pick nothing.
        If rAddRowSpace.Trim() <> "" Then
            xR = xDt.NewRow
            xR("cNo") = ""                  '下拉清單之values值
            xR("cText") = ""                 '下拉清單之text值
            xDt.Rows.InsertAt(xR, 0) '插入下拉清單的第一筆為空白(此指令也可換成如下之指令:add_Item "")
        End If

        ' Fixed rows are appended after the query rows; rRetText needs at least as many elements
        ' as rRetNo, since both are read with the same index.
        If rRetNo IsNot Nothing Then
            For i As Integer = 0 To UBound(rRetNo)
                xR = xDt.NewRow
                xR("cNo") = rRetNo(i)                  '下拉清單之values值
                xR("cText") = rRetText(i)               '下拉清單之text值
                xDt.Rows.Add(xR)
            Next
        End If

        ' A query naming both TBA013 and TBA014 sorts the view by cNo, so appended fixed rows are
        ' merged into code order rather than staying at the end.
        If InStr_fw(rStr, "TBA013") <> 0 And InStr_fw(rStr, "TBA014") <> 0 Then
            xDt.DefaultView.Sort = "cNo"
        End If

        ' Binding to DefaultView lets the sort set above decide the order the column shows.
        xCombo.DataSource = xDt.DefaultView                             ' xDt  前者是厂商代号 , 后者是厂商简称 ,不要搞反
        xCombo.DisplayMember = "cText"
        xCombo.ValueMember = "cNo"
        xDt.Dispose()

    End Sub

    ''' <summary>
    ''' 據點帳 有特別處理
    ''' </summary>
    ''' <param name="xCombo"></param>
    ''' <param name="rStr"></param>
    ''' <param name="rAddRowSpace"></param>
    ''' <param name="rRetNo"></param>
    ''' <param name="rRetText"></param>
    ''' <remarks>AdoConn1 請同時 傳入 局變</remarks>
    Public Sub ComboLists(ByRef xCombo As ComboBox, ByVal rStr As String _
                         , Optional ByVal rAddRowSpace As String = "" _
                         , Optional ByRef rRetNo As String() = Nothing _
                         , Optional ByRef rRetText As String() = Nothing _
                         , Optional ByRef lab_顯示 As Label = Nothing _
                         , Optional ByRef re_dt As DataTable = Nothing _
                         , Optional ByRef opL_RetNo As String() = Nothing _
                         , Optional ByRef opL_RetText As String() = Nothing)

        Dim xDt As New DataTable       '儲下拉詮釋資料之DataTable物件
        Dim xR As DataRow                  '儲一筆資料之DataRow物件
        AdoConn1.objCmd.CommandText = rStr       '設定SELECT陳述式
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd  ' 若 AdoConn1.objCmd.Connection 設定 和autor.adoConnDesign.Connection屬性異動 所以用
        ' Same query path as the column overload; the result must again carry cNo and cText.
        AdoConn1.objAdapt.Fill(xDt)

        Dim NotTotalWH As Boolean = False

        ' NotTotalWH suppresses the blank row below when InStr_fw finds TBA106, TBA002WH and
        ' TBA002 in the query and the warehouse lock flag is on.
        If (InStr_fw(rStr, "TBA106") <> 0 And InStr_fw(rStr, "TBA002WH") <> 0 And InStr_fw(rStr, "TBA002") <> 0) AndAlso PuWarehouseInLock Then
            NotTotalWH = True
        End If

        ' Each opL row is inserted at index 0, so they end up reversed above the query rows:
        ' opL_RetNo {"A","B"} gives B, A, then the query rows. When the first text is an all-site
        ' marker, they are only added while PuWarehouseInLock is False.
        If opL_RetNo IsNot Nothing Then  '加入一般庫別
            If opL_RetText(0) = pub_全據點 Or opL_RetText(0) = pub_全據點def Then
                If Not PuWarehouseInLock Then
                    For i As Integer = 0 To UBound(opL_RetNo)
                        xR = xDt.NewRow
                        xR("cNo") = opL_RetNo(i)                  '下拉清單之values值
                        xR("cText") = opL_RetText(i)               '下拉清單之text值
                        xDt.Rows.InsertAt(xR, 0)        '插入該筆作為第一筆 優點，有時需要先加入固定庫別 再加入其他， text  全據點 某些地方不顯示
                    Next
                End If

            Else
                For i As Integer = 0 To UBound(opL_RetNo)
                    xR = xDt.NewRow
                    xR("cNo") = opL_RetNo(i)                  '下拉清單之values值
                    xR("cText") = opL_RetText(i)               '下拉清單之text值
                    xDt.Rows.InsertAt(xR, 0)        '插入該筆作為第一筆 優點，有時需要先加入固定庫別 再加入其他， text  全據點 某些地方不顯示
                Next
            End If

        End If

        ' Runs after the opL rows, so the blank row lands above them at index 0.
        If (rAddRowSpace.Trim() <> "") AndAlso (Not NotTotalWH) Then
            xR = xDt.NewRow
            xR("cNo") = ""                  '下拉清單之values值
            ' "TextClear" gives an empty caption. Otherwise, a first character that CLEN counts as
            ' 2 (code above 255) makes the trimmed argument itself the caption through fw. Any
            ' other input falls back to fw("不區分"). For example, " X" trims to "X", which CLEN
            ' counts as 1, so the caption is fw("不區分").
            If rAddRowSpace.Trim() = "TextClear" Then
                xR("cText") = ""
            Else
                If CLEN(Left(rAddRowSpace.Trim(), 1)) = 2 Then '解決 如日文  來區分 是全據點 指定據點 不區分
                    xR("cText") = fw(rAddRowSpace.Trim())
                Else
                    xR("cText") = fw("不區分")
                End If
            End If

            xDt.Rows.InsertAt(xR, 0) '插入下拉清單的第一筆為空白(此指令也可換成如下之指令:add_Item "")
        End If

        ' Fixed rows are appended after the query rows, with the same all-site gating on
        ' PuWarehouseInLock as the opL rows.
        If rRetNo IsNot Nothing Then
            If rRetText(0) = pub_全據點 Or rRetText(0) = pub_全據點def Then
                If Not PuWarehouseInLock Then '未鎖庫別
                    For i As Integer = 0 To UBound(rRetNo)
                        xR = xDt.NewRow
                        xR("cNo") = rRetNo(i)                  '下拉清單之values值
                        xR("cText") = rRetText(i)               '下拉清單之text值
                        xDt.Rows.Add(xR)
                    Next
                End If
            Else
                For i As Integer = 0 To UBound(rRetNo)
                    xR = xDt.NewRow
                    xR("cNo") = rRetNo(i)                  '下拉清單之values值
                    xR("cText") = rRetText(i)               '下拉清單之text值
                    xDt.Rows.Add(xR)
                Next
            End If

        End If

        If InStr_fw(rStr, "TBA013") <> 0 And InStr_fw(rStr, "TBA014") <> 0 Then
            xDt.DefaultView.Sort = "cNo"
        End If

        Dim dt_r = New DataTable
        ' ToTable copies the rows in the view's sorted order into a separate table, so the display
        ' rewrite below does not touch xDt.
        dt_r = xDt.DefaultView.ToTable().Copy

        ' With PuC153 "A", every caption in the bound copy is passed through fw; the values in cNo
        ' stay as loaded.
        If PuC153 = "A" Then
            For i As Integer = 0 To dt_r.Rows.Count - 1
                dt_r.Rows(i).Item("cText") = fw(dt_r.Rows(i).Item("cText").ToString())
            Next
        End If


        xCombo.DataSource = dt_r                         ' xDt  前者是厂商代号 , 后者是厂商简称 ,不要搞反
        xCombo.DisplayMember = "cText"
        xCombo.ValueMember = "cNo"

        ' re_dt is replaced only when the caller passes a table; it gets xDt in table order,
        ' without the view sort and without the PuC153 caption rewrite.
        If re_dt IsNot Nothing Then
            re_dt = xDt.Copy   'copy
        End If
        xDt.Dispose()


        '再自動帶庫別 
        Try
            ' Preselection only happens when rRetText's first element is an all-site marker:
            ' Pu_main_acc selects the blank value "", anyone else gets PuWarehouse.
            If rRetText IsNot Nothing Then
                If rRetText(0) = pub_全據點 Or rRetText(0) = pub_全據點def Then
                    xCombo.BackColor = UnLockColor
                    If Pu_main_acc Then
                        xCombo.SelectedValue = ""
                    Else
                        xCombo.SelectedValue = PuWarehouse
                    End If
                    ' PuC109 "B" hides both the combo and its label. Otherwise both are shown, and
                    ' Enabled follows PuWarehouseNoLock.
                    If PuC109 = "B" Then '提醒  
                        If lab_顯示 IsNot Nothing Then
                            lab_顯示.Visible = False
                        End If

                        xCombo.Visible = False
                    Else
                        If lab_顯示 IsNot Nothing Then
                            lab_顯示.Visible = True
                        End If

                        xCombo.Visible = True
                        xCombo.Enabled = PuWarehouseNoLock '庫別此動態處 1035訂贈500-7-1-1
                    End If
                End If
            End If

        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>依權限 單一庫別參數 A   顯示 再鎖 B 不顯示
    ''' 據點帳 有特別處理
    ''' </summary>
    ''' <param name="xCombo"></param>
    ''' <param name="rStr"></param>
    ''' <param name="rAddRowSpace"></param>
    ''' <param name="rRetNo"></param>
    ''' <param name="rRetText"></param>
    ''' <remarks>AdoConn1 請同時 傳入 局變</remarks>
    ''' <example> ComboLists(ComboBox1, " SELECT cno cText " & chr(13) & " FROM tba001 ", "","","","","", True)  </example>

    Public Sub Combo_Warehouse(ByRef xCombo As ComboBox, ByVal rStr As String _
                         , Optional ByVal rAddRowSpace As String = "" _
                         , Optional ByRef rRetNo As String() = Nothing _
                         , Optional ByRef rRetText As String() = Nothing _
                         , Optional ByRef lab_顯示 As Label = Nothing _
                         , Optional combo_lock_ctrl As Boolean = True)

        ' Same flow as the ComboBox ComboLists but with no prepended rows, sorting, caption
        ' rewrite or re_dt, and with pub_全據點不區分 accepted as a third all-site marker.
        Dim xDt As New DataTable       '儲下拉詮釋資料之DataTable物件
        Dim xR As DataRow                  '儲一筆資料之DataRow物件
        AdoConn1.objCmd.CommandText = rStr       '設定SELECT陳述式
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd  ' 若 AdoConn1.objCmd.Connection 設定 和autor.adoConnDesign.Connection屬性異動 所以用
        AdoConn1.objAdapt.Fill(xDt)

        Dim NotTotalWH As Boolean = False

        ' As in ComboLists, a locked warehouse with a query naming TBA106, TBA002WH and TBA002
        ' drops the blank row.
        If (InStr_fw(rStr, "TBA106") <> 0 And InStr_fw(rStr, "TBA002WH") <> 0 And InStr_fw(rStr, "TBA002") <> 0) AndAlso PuWarehouseInLock Then
            NotTotalWH = True
        End If

        If (rAddRowSpace.Trim() <> "") AndAlso (Not NotTotalWH) Then
            xR = xDt.NewRow
            xR("cNo") = ""                  '下拉清單之values值
            If rAddRowSpace.Trim() = "TextClear" Then
                xR("cText") = ""
            Else
                If CLEN(Left(rAddRowSpace.Trim(), 1)) = 2 Then '解決 如日文  來區分 是全據點 指定據點 不區分
                    xR("cText") = fw(rAddRowSpace.Trim())
                Else
                    xR("cText") = fw("不區分")
                End If
            End If

            xDt.Rows.InsertAt(xR, 0) '插入下拉清單的第一筆為空白(此指令也可換成如下之指令:add_Item "")
        End If

        If rRetNo IsNot Nothing Then
            ' Fixed rows for an all-site marker are skipped while the warehouse is locked; any
            ' other first text always appends them after the query rows.
            If rRetText(0) = pub_全據點 Or rRetText(0) = pub_全據點def Or rRetText(0) = pub_全據點不區分 Then
                If Not PuWarehouseInLock Then '未鎖庫別
                    For i As Integer = 0 To UBound(rRetNo)
                        xR = xDt.NewRow
                        xR("cNo") = rRetNo(i)                  '下拉清單之values值
                        xR("cText") = rRetText(i)               '下拉清單之text值
                        xDt.Rows.Add(xR)
                    Next
                End If
            Else
                For i As Integer = 0 To UBound(rRetNo)
                    xR = xDt.NewRow
                    xR("cNo") = rRetNo(i)                  '下拉清單之values值
                    xR("cText") = rRetText(i)               '下拉清單之text值
                    xDt.Rows.Add(xR)
                Next
            End If

        End If

        xCombo.DataSource = xDt.DefaultView      '    xDt  前者是厂商代号 , 后者是厂商简称 ,不要搞反
        xCombo.DisplayMember = "cText"
        xCombo.ValueMember = "cNo"
        xDt.Dispose()

        '再自動帶庫別     全據點 不指定據點 指定據點
        Try
            ' Any exception in this block is caught and ignored, so the bound list stays even when
            ' preselection or the visibility changes fail.
            If rRetText IsNot Nothing Then
                If rRetText(0) = pub_全據點 Or rRetText(0) = pub_全據點def Or rRetText(0) = pub_全據點不區分 Then
                    xCombo.BackColor = UnLockColor
                    ' Selection order: Pu_main_acc picks "". Otherwise, without Pub指定據點, an
                    ' unlocked warehouse picks "" and a locked one picks PuWarehouse. With Pub指定據點
                    ' set, PuWarehouse is picked.
                    If Pu_main_acc Then
                        xCombo.SelectedValue = ""
                    ElseIf Not Pub指定據點 Then
                        If Not PuWarehouseInLock Then
                            xCombo.SelectedValue = ""
                        Else
                            xCombo.SelectedValue = PuWarehouse
                        End If
                    Else
                        xCombo.SelectedValue = PuWarehouse
                    End If

                    If PuC109 = "B" Then '提醒或警示 直接不顯示 或顯示
                        If lab_顯示 IsNot Nothing Then
                            lab_顯示.Visible = False
                        End If

                        xCombo.Visible = False
                    Else
                        If lab_顯示 IsNot Nothing Then
                            lab_顯示.Visible = True
                        End If

                        xCombo.Visible = True
                        ' Passing combo_lock_ctrl False leaves Enabled as the caller set it.
                        If combo_lock_ctrl Then
                            xCombo.Enabled = PuWarehouseNoLock '庫別此動態處 1035訂贈500-7-1-1
                        End If

                    End If
                End If
            End If

        Catch ex As Exception

        End Try


    End Sub

    Public Sub ComboLists_dt(ByRef xCombo As ComboBox, ByVal bydt As DataTable)

        Dim xDt As New DataTable       '儲下拉詮釋資料之DataTable物件
        ' ToTable copies the rows bydt's view currently shows, in its sort and filter order, into
        ' a new table; bydt must have cNo and cText columns.
        xDt = bydt.DefaultView.ToTable


        xCombo.DataSource = xDt.DefaultView                             ' xDt  前者是厂商代号 , 后者是厂商简称 ,不要搞反
        xCombo.DisplayMember = "cText"
        xCombo.ValueMember = "cNo"
        xDt.Dispose()

    End Sub

    ''' <summary>
    ''' 計算字串 某一個字 次數
    ''' </summary>
    ''' <param name="str"></param>
    ''' <param name="find"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function sCount(str As String, find As Char) As Integer
        ' Counts exact, case-sensitive matches of one character, e.g. "a,b,,c" with "," gives 3;
        ' an empty string gives 0.
        sCount = 0
        For Each c As Char In str
            If c = find Then sCount = sCount + 1
        Next
    End Function

    Public Sub ComboListsNotDB_From_DataTable(ByRef combo1 As ComboBox, ByVal tbx As DataTable, VAL_COL As String, TXT_COL As String)
        ' An empty table gives upper bound -1, meaning zero-length arrays, and ComboListsNotDB
        ' then binds an empty list.
        Dim XNo(tbx.Rows.Count - 1) As String
        Dim XTe(tbx.Rows.Count - 1) As String

        For i As Integer = 0 To tbx.Rows.Count - 1
            ' ToString turns DBNull cells into "", so null codes or texts become empty strings.
            XNo(i) = tbx.Rows(i)(VAL_COL).ToString() & ""
            XTe(i) = tbx.Rows(i)(TXT_COL).ToString() & ""
        Next

        ComboListsNotDB(combo1, XNo, XTe)
    End Sub
    ''' <summary>
    ''' 無DB 來源
    ''' </summary>
    ''' <param name="xCombo"></param>
    ''' <param name="rRetNo"></param>
    ''' <param name="rRetText"></param>
    ''' <remarks></remarks>
    Public Sub ComboListsNotDB(ByRef xCombo As ComboBox, ByRef rRetNo As String(), ByRef rRetText As String())
        Dim xDt As New DataTable
        Dim xDCNo As New DataColumn
        Dim xDCTe As New DataColumn
        Dim xR As DataRow
        ' DataSource is cleared before Items.Clear, because WinForms rejects changes to Items
        ' while a DataSource is bound.
        xCombo.DataSource = Nothing
        xCombo.DisplayMember = ""
        xCombo.ValueMember = ""
        xCombo.Items.Clear()
        xDCNo.DataType = Type.GetType("System.String")
        xDCNo.ColumnName = "cNo"
        xDt.Columns.Add(xDCNo)

        xDCTe.DataType = Type.GetType("System.String")
        xDCTe.ColumnName = "cText"
        xDt.Columns.Add(xDCTe)

        ' rRetText must be at least as long as rRetNo; captions go through fw while the values are
        ' kept as given.
        For i As Int16 = 0 To UBound(rRetNo)
            xR = xDt.NewRow
            xR("cNo") = rRetNo(i)                  '下拉清單之values值
            xR("cText") = fw(rRetText(i))                   '下拉清單之text值
            xDt.Rows.Add(xR)                '自 Dt 以 2行复制资料到 dr (Add method) 
        Next

        xCombo.DataSource = xDt.DefaultView      '    xDt 前者是厂商代号 , 后者是厂商简称 ,不要搞反
        xCombo.DisplayMember = "cText"
        xCombo.ValueMember = "cNo"

        xDt.Dispose()
    End Sub

    ''' <summary>無DB 來源</summary>
    '''  Dim  combo_PA011() As String = {"", fw("倍重")} : Dim combo_PA011_no() As String = {"", "X"}
    '''  Call ComboListsNotDB(PuDGV31.Columns("pa011"), combo_PA011_no, combo_PA011)
    ''' 
    Public Sub ComboListsNotDB(ByRef xCombo As DataGridViewComboBoxColumn, ByRef rRetNo As String(), ByRef rRetText As String())
        Dim xDt As New DataTable
        Dim xDCNo As New DataColumn
        Dim xDCTe As New DataColumn
        Dim xR As DataRow
        ' Same steps as the ComboBox overload, applied to a whole grid column.
        xCombo.DataSource = Nothing
        xCombo.DisplayMember = ""
        xCombo.ValueMember = ""
        xCombo.Items.Clear()

        xDCNo.DataType = Type.GetType("System.String")
        xDCNo.ColumnName = "cNo"
        xDt.Columns.Add(xDCNo)

        xDCTe.DataType = Type.GetType("System.String")
        xDCTe.ColumnName = "cText"
        xDt.Columns.Add(xDCTe)

        For i As Int16 = 0 To UBound(rRetNo)
            xR = xDt.NewRow
            xR("cNo") = rRetNo(i)                  '下拉清單之values值
            xR("cText") = fw(rRetText(i))                   '下拉清單之text值
            xDt.Rows.Add(xR)                '自 Dt 以 2行复制资料到 dr (Add method) 
        Next

        xCombo.DataSource = xDt.DefaultView      '    xDt 前者是厂商代号 , 后者是厂商简称 ,不要搞反
        xCombo.DisplayMember = "cText"
        xCombo.ValueMember = "cNo"

        xDt.Dispose()
    End Sub
    ''' <summary>無DB 來源 DataGridViewComboBoxCell 再繼承DataGridViewComboBoxColumn </summary>
    ''' <param name="xCombo">  Dim combo_PA011() As String = {"", "倍重"}
    ''' Dim combo_PA011_no() As String = {"", "X"}
    ''' Call ComboListsNotDB(PuDGV31.Columns("pa011"), combo_PA011_no, combo_PA011)</param>
    ''' <param name="rRetNo"></param>
    ''' <param name="rRetText"></param>
    ''' <remarks></remarks>
    Public Sub ComboListsNotDB(ByRef xCombo As DataGridViewComboBoxCell, ByRef rRetNo As String(), ByRef rRetText As String())
        Dim xDt As New DataTable
        Dim xDCNo As New DataColumn
        Dim xDCTe As New DataColumn
        Dim xR As DataRow
        ' Same as the other array overloads, except captions are stored without fw.
        xCombo.DataSource = Nothing
        xCombo.DisplayMember = ""
        xCombo.ValueMember = ""
        xCombo.Items.Clear()

        xDCNo.DataType = Type.GetType("System.String")
        xDCNo.ColumnName = "cNo"
        xDt.Columns.Add(xDCNo)

        xDCTe.DataType = Type.GetType("System.String")
        xDCTe.ColumnName = "cText"
        xDt.Columns.Add(xDCTe)

        For i As Int16 = 0 To UBound(rRetNo)
            xR = xDt.NewRow
            xR("cNo") = rRetNo(i)                  '下拉清單之values值
            xR("cText") = rRetText(i)                   '下拉清單之text值
            xDt.Rows.Add(xR)                '自 Dt 以 2行复制资料到 dr (Add method) 
        Next

        xCombo.DataSource = xDt.DefaultView      '    xDt 前者是厂商代号 , 后者是厂商简称 ,不要搞反
        xCombo.DisplayMember = "cText"
        xCombo.ValueMember = "cNo"

        xDt.Dispose()
    End Sub

    Public Sub CompCdaysSER(ByRef DB As ClassMSDB)
        Dim AdapCS As New DataTable
        Dim strSQL As String
        Dim LockCS As New Object
        ' CONVERT style 111 gives the server date as yyyy/mm/dd and style 108 gives hh:mi:ss, so
        ' the times come from the database server rather than the local machine.
        strSQL = " Select CONVERT(varchar(10), getdate(), 111) as a1,CONVERT(varchar(50), getdate(), 108) as a2"
        DB.objCmd.CommandText = strSQL
        DB.objAdapt.SelectCommand = DB.objCmd
        DB.objAdapt.Fill(AdapCS)
        SyncLock LockCS
            ' The query always returns one row, so row 0 holds the date in column 0 and the time
            ' in column 1.
            CDays_sys = AdapCS(0)(0).ToString() & ""     '当前日期
            Ctimes_sys = AdapCS(0)(1).ToString() & ""    '当前时间
        End SyncLock
    End Sub

    ''' <summary>
    ''' Version:1.0
    ''' 1.計算字串字元數(每個字元算1)
    ''' </summary>
    ''' <param name="rStr">傳入的字串</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CLEN_W(ByVal rStr As String) As Integer
        Dim strChar() As Char
        strChar = rStr.ToCharArray()
        CLEN_W = 0
        ' Counts UTF-16 code units, the same as Length, so a surrogate pair counts 2.
        For i As Integer = 0 To strChar.Length() - 1
            CLEN_W = CLEN_W + 1
        Next
    End Function

    '判斷中英文字串長度
    Public Function CLEN(ByVal rStr As String) As Integer
        Dim strChar() As Char
        strChar = rStr.ToCharArray()
        CLEN = 0
        For i As Integer = 0 To strChar.Length() - 1
            ' Characters with a code above 255 count 2, others 1, e.g. "ab中" gives 1+1+2 = 4.
            CLEN = CLEN + IIf(AscW(strChar(i)) > 255, 2, 1)
        Next
    End Function

    ''' <summary>
    ''' '計算Byte:
    ''' </summary>
    ''' <param name="rStr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CLENByte(ByVal rStr As String) As Integer
        ' The count depends on the runtime's Encoding.Default; under a double-byte ANSI code page
        ' "ab中" is 4 bytes.
        Return System.Text.Encoding.Default.GetBytes(rStr).Length
    End Function

    ''' <summary>
    ''' 日期 時間 內含 mask 可強制格式
    ''' </summary>
    ''' <param name="TX1"></param>
    ''' <param name="cBFormatstr">("yyyy/MM", "yyyy")</param>
    ''' <remarks>Ex: FormatDay_TX(txt1, "HH:mm")</remarks>
    Public Sub FormatDay_TX(ByRef TX1 As TextBox, ByVal cBFormatstr As String)
        Dim xMask As New MaskedTextBox
        ' In a mask, "/" and ":" are culture separators, so this culture fixes which characters
        ' the mask shows.
        Dim twnfo As New Globalization.CultureInfo("zh-HK")
        xMask.Culture = twnfo
        Select Case cBFormatstr
            ' A format not listed here leaves the mask empty, so the formatted text is kept as is.
            Case "mm", "dd"
                xMask.Mask = "00"
            Case "yyyy"
                xMask.Mask = "0000"
            Case "HH:mm:ss", "HH:mm:00", "HH:mm:59", "HH:mm:01"
                xMask.Mask = "00:00:00"
            Case "HH:mm", "mm:ss", "MM/dd"
                ' "HH:mm" and "mm:ss" contain ":" and get a time mask; "MM/dd" gets the date mask.
                If InStr_fw(cBFormatstr, ":") <> 0 Then
                    xMask.Mask = "00:00"
                Else
                    xMask.Mask = "00/00"
                End If
            Case "yyyy/MM"
                xMask.Mask = "0000/00"
            Case "yyyy/MM/dd"
                xMask.Mask = "0000/00/00"
            Case "yyyy/MM/dd HH:mm:ss"
                xMask.Mask = "0000/00/00 00:00:00"
            Case "yyyy/MM/dd HH:mm", "yyyy/MM/dd 24:00", "yyyy/MM/dd 00:00", "yyyy/MM/dd HH:00"
                xMask.Mask = "0000/00/00 00:00"
        End Select
        ' IncludePromptAndLiterals makes Text return the separators, plus prompt characters in any
        ' digit positions left unfilled.
        xMask.TextMaskFormat = MaskFormat.IncludePromptAndLiterals
        ' CDate parses the box text under the current culture and throws on text it cannot read.
        ' For example, "HH:mm" on 9:05 formats to "09:05", which fits the "00:00" mask unchanged.
        xMask.Text = Format(CDate(TX1.Text), cBFormatstr)
        TX1.Text = xMask.Text
    End Sub
End Module
