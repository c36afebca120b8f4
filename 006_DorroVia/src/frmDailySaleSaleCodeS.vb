' Shows a modal picker of service items as paged toggle buttons and returns the chosen item codes
' to the caller of gHelp. gHelp loads the category list and the items, builds the first page of
' buttons, then blocks in ShowDialog until a button or Button1 closes the form. The CheckedChanged
' handler keeps the selection in sCode, so it survives paging and category changes. select1
' rebuilds the current page from lblPage and ComboBoxKD, and intCount drives the last-page limit.
' With OpFlag "qry" the first click returns one code; otherwise Button1 returns every code marked.
Option Strict Off  '設定不採用嚴謹型別

Public Class frmDailySaleSaleCodeS
    ''' <summary>
    ''' Becomes True only when the user confirms with Button1 or clicks an item in qry mode, so
    ''' closing by any other route makes gHelp return False.
    ''' </summary>
    Dim lReturn As Boolean = False
    Dim aRets() As String = Nothing
    Dim PrevResizeX As Long = 0
    Dim PrevResizeY As Long = 0
    Dim aRetValue As String = ""
    ''' <summary>
    ''' Row count of the most recent non-empty query, used by btnDP to find the last page.
    ''' </summary>
    Dim intCount As Integer = 0
    Dim PosEmp1 As New frmPosEmp
    '定義一個數值為string，目的用來儲存所傳進來的數值
    Dim sCode As String = ""
    Dim strFlag As String = "" '模式
    ''' <summary>
    ''' Returns the user's choice in aRet: all codes in multi-select mode, or one code in qry mode.
    ''' aRet is left untouched on cancel. When there are no items, it raises an error, shows it, and
    ''' returns False without opening the form.
    ''' </summary>
    Public Function gHelp(ByRef aRet() As String, ByVal cMcode As String, Optional ByVal OpFlag As String = "", Optional ByVal bolPos As Boolean = False) As Boolean
        Dim adtTemp1 As New DataTable
        Dim cSql As String
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "")
        cSql = "select A01 as cNo,rtrim(A01)+' '+C01 as cText from TBA014 "
        cSql = cSql & String.Format(" where A01 not in({0}) ", SqlInsert(PuPOS計時收費服務類別, False))
        cSql = cSql & " and C03<>'Y' and rtrim(C01) <>'' order by C02,A01 "
        ComboLists(ComboBoxKD, cSql, "AddSpace", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ComboBoxKD.BackColor = UnLockColor
        strFlag = OpFlag
        If strFlag = "qry" Then
            Button1.Visible = False '輸入
        Else
            Button1.Visible = True
        End If
        Try
            cSql = " select A01,C01,C02,left(A01,1) as KA01"
            cSql = cSql & " from TBA015 where rtrim(C01) <>'' and C11='' and C35='' order by C38,A01"
            AdoConn1.objCmd.CommandText = cSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(adtTemp1)

            ' Disposing the form in Finally means each call to gHelp needs a fresh instance of
            ' this form.
            If adtTemp1.Rows.Count > 0 Then
                '計算該筆數
                intCount = adtTemp1.Rows.Count
                subInsertChackbox(Panel2, adtTemp1, 1)
                funGroupBoxLRWH(Me)

                If bolPos = False Then
                    btnClass.Visible = False
                Else
                    btnClass.Visible = True
                End If

                '呈現主窗體
                Me.ShowDialog()
                ' ShowDialog returns only after Me.Close, so the fields set by the handlers are
                ' read here.
                If lReturn Then
                    If strFlag <> "qry" Then
                        If Not (aRets) Is Nothing Then
                            ReDim aRet(UBound(aRets))
                            For ii As Integer = 0 To UBound(aRets)
                                aRet(ii) = aRets(ii)
                            Next
                        End If
                    Else
                        ReDim aRet(0)
                        aRet(0) = aRetValue
                    End If
                End If
            Else
                ' The raised error jumps to the Catch block below, so the dialog is never shown.
                Err.Description = "無任何服務項目，請至主畫面右側【服務】建立服務項目。"
                Err.Raise(1)
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            adtTemp1.Dispose()
            Me.Dispose()
        End Try
        Return lReturn
    End Function
    ''' <summary>
    ''' Lays out one page of up to 60 buttons in columns of 10, 164 px apart and 150 px wide. Each
    ''' button is about one eleventh of GroupBox1's height. aTmp9 is sized to all rows and indexed
    ''' by absolute row number.
    ''' </summary>
    Private Sub subInsertChackbox(ByRef container As Control, ByRef rdt1 As System.Data.DataTable, ByVal rImage As String)
        Dim cTmp9クリア As New CheckBox
        Dim aTmp9() As CheckBox
        Dim ii As Short = 0
        Dim tier As Short = 3
        Dim Left As Integer = 3
        Dim nLoc1ij As Integer = 0
        ReDim aTmp9(rdt1.Rows.Count - 1)
        GroupBox1.Text = fw("第") & lblPage.Text.Trim & fw("頁")

        If lblPage.Text.Trim = "1" Then
            nLoc1ij = 0
        Else
            ' Page 2 starts at row 60, page 3 at row 120.
            nLoc1ij = (CDbl(lblPage.Text) - 1) * 60
        End If
        For ii = nLoc1ij To rdt1.Rows.Count - 1
            ' A new column starts every 10 rows, but not at the page's first row. For example, on
            ' page 2 row 70 moves to Left 167 and the top resets to 3.
            If ii <> nLoc1ij And ii Mod 10 = 0 Then
                tier = 3
                Left = Left + 164
            End If
            aTmp9(ii) = New CheckBox()
            aTmp9(ii).Name = container.Name & "Chack" & CStr(ii + 1)
            aTmp9(ii).Appearance = Appearance.Button
            aTmp9(ii).TextAlign = System.Drawing.ContentAlignment.TopCenter
            '滿版的背景
            '方法(2)設定背景的圖片與方式為-伸展
            Select Case (ii \ 10 Mod 3)
                Case 0 : aTmp9(ii).BackgroundImage = My.Resources.gray_icon
                Case 1 : aTmp9(ii).BackgroundImage = My.Resources.blue_icon01
                Case 2 : aTmp9(ii).BackgroundImage = My.Resources.black_icon2
            End Select
            aTmp9(ii).BackgroundImageLayout = ImageLayout.Stretch
            aTmp9(ii).BackColor = Color.Transparent
            aTmp9(ii).ForeColor = Color.Black
            aTmp9(ii).FlatAppearance.BorderSize = 0
            aTmp9(ii).FlatStyle = FlatStyle.Flat
            aTmp9(ii).Top = tier
            aTmp9(ii).Left = Left
            aTmp9(ii).Font = container.Font
            aTmp9(ii).Text = Trim(rdt1.Rows(ii).Item("C01")) & strNewLine &
            FormatRound(rdt1.Rows(ii).Item("C02"), False, False)
            aTmp9(ii).Tag = rdt1.Rows(ii).Item("A01")
            aTmp9(ii).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            tier = tier + (GroupBox1.Height / 11 + 3)
            aTmp9(ii).Width = 150
            aTmp9(ii).Height = GroupBox1.Height / 11
            ' The handler is attached before Checked is set below, so pre-checked buttons also
            ' receive the pressed style. Because their code is already in sCode, sCode stays
            ' unchanged.
            AddHandler aTmp9(ii).CheckedChanged, AddressOf CheckBox_CheckedChanged
            container.Controls.Add(aTmp9(ii))
            If sCode <> "" Then
                If InStr_fw(sCode, rdt1.Rows(ii).Item("A01").ToString.Trim & "|$|") <> 0 Then
                    aTmp9(ii).Checked = True
                End If
            End If
            ' Stops after the 60th button of the page, for example at row 119 on page 2.
            If (ii + 1) Mod 60 = 0 Then Exit For
        Next
    End Sub
    Private Sub subclsChackbox(ByRef container As Control)
        container.Controls.Clear()
    End Sub
    ''' <summary>
    ''' In qry mode a single click returns its Tag and closes the form. Otherwise, the click toggles
    ''' the button's style and adds the code to sCode or removes it.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        '按下後要處理的東西
        Dim Notes As String
        ' sCode is never filled in this mode, so subInsertChackbox pre-checks nothing and no click
        ' comes from setting Checked.
        If strFlag = "qry" Then
            aRetValue = sender.tag
            lReturn = True
            Me.Close()
            Exit Sub
        End If
        If Not sender Is Nothing Then
            If sender.Name = "" Then Exit Sub
            If sender.checked = True Then
                sender.FlatStyle = FlatStyle.Standard
                sender.ForeColor = Color.DarkRed
            Else
                sender.FlatStyle = FlatStyle.Flat
                sender.ForeColor = Color.Black
            End If
            If sCode <> "" Then
                If InStr_fw(sCode, sender.Tag.ToString.Trim & "|$|") <> 0 Then
                    If sender.checked = False Then
                        Notes = sender.Tag.ToString.Trim & "|$|"
                        ' Unchecking B2 turns "A1|$|B2|$|" into "A1|$|".
                        sCode = sCode.Replace(Notes, "")
                        Exit Sub
                    End If
                Else
                    If sender.checked Then
                        Notes = sender.Tag.ToString.Trim & "|$|"
                        sCode = sCode & Notes
                        Exit Sub
                    End If
                End If
            Else
                If sender.checked Then
                    Notes = sender.Tag.ToString.Trim & "|$|"
                    sCode = sCode & Notes
                    Exit Sub
                End If
            End If
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim no1 As String = ""
        If sCode.Trim <> "" Then
            ' Drops the trailing 3-character "|$|" before splitting: "A1|$|B2|$|" becomes
            ' {"A1","B2"}. With nothing selected, lReturn stays False.
            no1 = Strings.Left(sCode, Len(sCode) - 3)
            aRets = Split(no1, "|$|")
            lReturn = True
        End If
        Me.Close()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub frmDailySaleSaleCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        ' Load runs inside ShowDialog, so this text is appended after the title that gHelp set.
        Me.Text = Me.Text & fw("下列項目可多選，滑鼠請點擊1下，選取您要的項目；最後按【輸入】。")
        ms_ttf(Me, "微軟正黑體")
    End Sub
    ''' <summary>
    ''' Re-queries the items, filtered by the selected category unless index 0 is selected, then
    ''' redraws the page named in lblPage. If the query returns no rows, the panel stays empty and
    ''' intCount keeps its earlier value.
    ''' </summary>
    Private Sub select1()
        Dim adtOrgan As New System.Data.DataTable
        Dim cSql As String
        cSql = " select A01,C01,C02,left(A01,1) as KA01"
        cSql = cSql & " from TBA015 where rtrim(C01) <>'' and C11='' and C35=''"
        If ComboBoxKD.SelectedIndex <> 0 Then
            cSql = cSql & " and C04 ='" & ComboBoxKD.SelectedValue.ToString.Trim.Replace("'", "''") & "'"
        End If
        cSql = cSql & " order by C38,A01"
        AdoConn1.objCmd.CommandText = cSql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(adtOrgan)
        clspan()
        adtOrgan.DefaultView.RowFilter = ""
        If adtOrgan.Rows.Count > 0 Then
            intCount = adtOrgan.Rows.Count
            subInsertChackbox(Panel2, adtOrgan, 1)
        End If
        adtOrgan.Clear()
    End Sub
    Private Sub ComboBoxKD_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxKD.SelectedIndexChanged
        ' Skips events raised while the combo has no value.
        If ComboBoxKD.SelectedValue Is Nothing Then Exit Sub
        ' A new category always restarts at page 1.
        lblPage.Text = "1"
        select1()
    End Sub
    ''' <summary>
    ''' Empties every Panel that sits directly inside a GroupBox on the form, so select1 can redraw
    ''' the page.
    ''' </summary>
    Private Sub clspan()
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is GroupBox Then
                '清空時抓取所需刪除的物件
                FindSubControl(ctrl)
            End If
        Next
    End Sub
    Public Sub FindSubControl(ByRef Ctl As Control)

        If Ctl.Controls.Count > 0 Then
            For Each ctrl As Control In Ctl.Controls
                If TypeOf ctrl Is Panel Then
                    '清空時要刪除的東西
                    subclsChackbox(ctrl)
                End If
            Next
        End If
    End Sub
    Private Sub frmDailySaleSaleCode_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        funGroupBoxLRWH(Me)
    End Sub
    ''' <summary>
    ''' Places each GroupBox 5 px below Button1 and fills the rest of the form. For example, with
    ''' Button1 40 high, the height is Me.Height - 72.
    ''' </summary>
    Private Sub funGroupBoxLRWH(ByRef container As Control)
        With container
            For Each ctl As Object In .Controls
                If TypeOf ctl Is GroupBox Then
                    '　計算視窗時使用
                    ctl.Top = (Button1.Top + Button1.Height + 5)
                    ctl.Left = 3
                    ctl.Width = (Me.Width - 20)
                    ctl.Height = (Me.Height - (Button1.Height * 1.8))
                End If
            Next
        End With
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClass.Click
        Dim cLasCode As String = ""
        Dim cSql As String = "select A01 as cNo,C01 as cText from TBA014 " &
                                String.Format(" where A01 not in({0}) ", SqlInsert(PuPOS計時收費服務類別, False)) &
                                " and C03<>'Y' and rtrim(C01) <>'' order by C02,A01"
        ' The returned text is split on "|_|", and the code reads its first part as the category
        ' code and its second as the name. An empty result or a False return resets to all
        ' categories.
        If PosEmp1.gHelp(cLasCode, cSql,
                             "請選擇服務分類", True) Then
            If cLasCode.Trim <> "" Then
                Dim aRet() As String = Split(cLasCode, "|_|")
                ComboBoxKD.SelectedValue = aRet(0).Trim
                btnClass.Text = fw("分類 [") & aRet(0).Trim & "] " & aRet(1).Trim
            Else
                ComboBoxKD.SelectedValue = ""
                btnClass.Text = fw("全部分類")
            End If
        Else
            ComboBoxKD.SelectedValue = ""
            btnClass.Text = fw("全部分類")
        End If
        ' Called directly so the list reloads at page 1 even when the selected value did not
        ' change.
        ComboBoxKD_SelectedIndexChanged(ComboBoxKD, EventArgs.Empty)
    End Sub
    Private Sub btnUP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUP.Click
        If lblPage.Text = "1" Then Exit Sub
        ' Option Strict Off lets the label text convert to a number here and back to text.
        lblPage.Text = lblPage.Text - 1
        select1()
    End Sub

    Private Sub btnDP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDP.Click
        Dim iLastpage As Integer
        ' The last page is intCount/60 rounded up: 125 items give 2 full pages plus 1, so 3 pages.
        If intCount Mod 60 = 0 Then
            iLastpage = intCount \ 60
        Else
            iLastpage = intCount \ 60 + 1
        End If

        If lblPage.Text <> iLastpage Then
            lblPage.Text = lblPage.Text + 1
            select1()
        End If
    End Sub
End Class
