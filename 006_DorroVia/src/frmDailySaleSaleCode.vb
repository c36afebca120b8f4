''' <summary>
''' Modal picker that shows service items from TBA015 as toggle-style check boxes, 60 per page in
''' columns of ten, optionally filtered by a category from TBA014. gHelp loads the data, builds the
''' buttons, shows the dialog, then copies the result into the caller's array. In normal mode each
''' toggle adds or removes an item code in sCode, joined by "|$|", and Button1 splits that string
''' into the result. In "qry" mode a single click returns that one code and closes the form. Paging
''' and category changes go through select1, which clears the panels and rebuilds the buttons; sCode
''' survives the rebuild, so earlier picks show as checked again.
''' </summary>
Public Class frmDailySaleSaleCode
    ''' <summary>
    ''' Set to True only by a confirmed pick (Button1 with something selected, or a click in "qry"
    ''' mode); gHelp returns it.
    ''' </summary>
    Dim lReturn As Boolean = False
    Dim aRets() As String = Nothing
    Private PrevResizeX As Long = 0
    Private PrevResizeY As Long = 0
    Dim aRetValue As String = ""
    ''' <summary>
    ''' Row count of the last query that returned rows; btnDP uses it to find the last page.
    ''' </summary>
    Dim intCount As Integer = 0
    Dim PosEmp1 As New frmPosEmp
    '符合條件的項目Tag + |$|
    Dim sCode As String = ""
    Dim strFlag As String = ""
    ''' <summary>
    ''' Blocks until the dialog closes and disposes the form in Finally, so each instance serves one
    ''' call. In "qry" mode aRet gets one code; otherwise it gets the codes in the order they were
    ''' checked.
    ''' </summary>
    Public Function gHelp(ByRef aRet() As String, ByVal cMcode As String, Optional ByVal OpFlag As String = "", Optional ByVal bolPos As Boolean = False) As Boolean
        Dim adt1 As New DataTable, Sql As String
        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "")
        Sql = "select A01 as cNo,rtrim(A01)+' '+C01 as cText from TBA014 "
        ' Categories listed in PuPOS計時收費服務類別 are left out of the filter list.
        Sql = Sql & String.Format(" where A01 not in({0}) ", SqlInsert(PuPOS計時收費服務類別, False))
        Sql = Sql & " and C03<>'Y' and rtrim(C01) <>'' order by C02,A01 "

        ' select1 treats index 0 of this combo as "no category filter".
        Call ComboLists(ComboBoxKD, Sql, "AddSpace", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ComboBoxKD.BackColor = UnLockColor

        strFlag = OpFlag
        If strFlag = "qry" Then
            Button1.Visible = False
        Else
            Button1.Visible = True
        End If


        Try
            Sql = " select A01,C01,C02,left(A01,1) as KA01"
            Sql = Sql & " from TBA015 where rtrim(C01) <>'' and C11='' and C35='' order by C38,A01"
            AdoConn1.objCmd.CommandText = Sql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(adt1)

            ' With no rows, the raised error goes to the Catch, the dialog is never shown and
            ' False is returned.
            If adt1.Rows.Count > 0 Then
                intCount = adt1.Rows.Count
                subInsertChackbox(Panel2, adt1, 1)
                funGroupBoxLRWH(Me)
                If bolPos = False Then
                    btnClass.Visible = False
                Else
                    btnClass.Visible = True
                End If
                Me.ShowDialog()
                If lReturn Then
                    If strFlag <> "qry" Then
                        If Not aRets Is Nothing Then
                            ' The caller's array is resized to exactly the number of chosen codes.
                            ReDim aRet(UBound(aRets))
                            Dim z As Integer
                            For z = 0 To UBound(aRets)
                                aRet(z) = aRets(z)
                            Next z
                        End If
                    Else

                        ReDim aRet(0)
                        aRet(0) = aRetValue
                    End If
                End If

            Else
                Err.Description = "無任何服務項目，請至主畫面右側【服務】建立服務項目。"
                Err.Raise(1)
            End If

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            adt1.Dispose()
            Me.Dispose()
        End Try
        Return lReturn
    End Function
    ''' <summary>
    ''' Fills one page of the container starting at row (page-1)*60; for page 3 that is row 120, and
    ''' the loop stops after row 179, where (i+1) Mod 60 = 0.
    ''' </summary>
    Private Sub subInsertChackbox(ByRef container As Control, ByRef rdt1 As DataTable, ByVal rImage As String)
        Dim aButton As New CheckBox
        Dim i As Int16 = 0, j As Int16 = 3, intX As Int32 = 3
        Dim intAddx As Int32 = 0
        ' Sized for every row, though only the current page's slots are filled.
        Dim aButtons(rdt1.Rows.Count - 1) As CheckBox
        Me.GroupBox1.Text = fw("第") & lblPage.Text.Trim & fw("頁")
        If lblPage.Text.Trim = "1" Then
            intAddx = 0
        Else
            intAddx = ((lblPage.Text - 1) * 60)
        End If
        For i = intAddx To rdt1.Rows.Count - 1
            ' Every tenth row after the first starts a new column: the top resets to 3 and the
            ' left moves 164 px (150 width plus a 14 px gap).
            If Not (i = intAddx) And (i Mod 10 = 0) Then
                j = 3
                intX = intX + 164
            End If

            aButtons(i) = New CheckBox
            aButtons(i).Name = container.Name & "Chack" & CStr((i + 1))
            aButtons(i).Appearance = Windows.Forms.Appearance.Button
            aButtons(i).TextAlign = ContentAlignment.TopCenter
            ' The background cycles by column; row 25 gives (25\10) Mod 3 = 2, the black icon.
            Select Case ((i \ 10) Mod 3)
                Case Is = 0
                    aButtons(i).BackgroundImage = My.Resources.gray_icon
                Case Is = 1
                    aButtons(i).BackgroundImage = My.Resources.blue_icon01
                Case Is = 2
                    aButtons(i).BackgroundImage = My.Resources.black_icon2
            End Select
            aButtons(i).BackgroundImageLayout = ImageLayout.Stretch
            aButtons(i).BackColor = Color.Transparent
            aButtons(i).ForeColor = Color.Black
            aButtons(i).FlatAppearance.BorderSize = 0
            aButtons(i).FlatStyle = FlatStyle.Flat
            aButtons(i).Top = j
            aButtons(i).Left = intX
            aButtons(i).Font = container.Font
            aButtons(i).Text = Trim(rdt1.Rows(i).Item("C01")) & strNewLine & FormatRound(rdt1.Rows(i).Item("C02"), False, False)
            aButtons(i).Tag = rdt1.Rows(i).Item("A01")
            aButtons(i).TextAlign = ContentAlignment.MiddleCenter
            ' Each button is one-eleventh of the group box height, with 3 px between rows, so ten
            ' fit in a column.
            j += (GroupBox1.Height / 11) + 3
            aButtons(i).Width = 150
            aButtons(i).Height = GroupBox1.Height / 11
            AddHandler aButtons(i).CheckedChanged, AddressOf Me.CheckBox_CheckedChanged
            container.Controls.Add(aButtons(i))
            ' Re-checks codes already in sCode after a page or filter change; the CheckedChanged
            ' this raises only restyles the button, because the code is already present and is not
            ' added twice.
            If sCode <> "" Then
                If InStr_fw(sCode, rdt1.Rows(i).Item("A01").ToString.Trim & "|$|") <> 0 Then
                    aButtons(i).Checked = True
                End If
            End If

            If (((i + 1) Mod 60) = 0) Then Exit For
        Next
    End Sub
    Private Sub subclsChackbox(ByRef container As Control)
        container.Controls.Clear()
    End Sub
    ''' <summary>
    ''' In normal mode this restyles the button and keeps sCode in step with its state; in "qry"
    ''' mode any change returns that button's Tag and closes.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        If strFlag <> "qry" Then
            If Not sender Is Nothing Then
                If sender.Name = "" Then
                    Exit Sub
                End If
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
                            ' Replace removes every occurrence of the code plus delimiter.
                            sCode = sCode.Replace(sender.Tag.ToString.Trim & "|$|", "")
                        End If
                    Else
                        If sender.checked Then
                            sCode &= sender.Tag.ToString.Trim & "|$|"
                        End If
                    End If
                Else
                    If sender.checked Then
                        sCode &= sender.Tag.ToString.Trim & "|$|"
                    End If
                End If
            End If
        Else
            aRetValue = sender.tag
            lReturn = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Drops the trailing 3-character delimiter before splitting; "A01|$|B02|$|" becomes
    ''' "A01|$|B02" and then {"A01","B02"}. With nothing selected, lReturn stays False.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim tmp As String = ""
        If sCode.Trim <> "" Then
            tmp = Microsoft.VisualBasic.Left(sCode, Len(sCode) - 3)
            aRets = Split(tmp, "|$|")
            lReturn = True
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel: closes without setting lReturn, so gHelp returns False.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmDailySaleSaleCode_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = MBastIn.AppFromIcon
        SetFontSize(Me)
        Me.Text &= fw("下列項目可多選，滑鼠請點擊1下，選取您要的項目；最後按【輸入】。")
        '限定要用TTF字形的元件
        ms_ttf(Me, "微軟正黑體")
    End Sub

    ''' <summary>
    ''' Re-queries with the current category and page, rebuilds the buttons, and doubles single
    ''' quotes in the category value before putting it into the SQL.
    ''' </summary>
    Private Sub select1()
        Dim Sql As String
        '先清空
        Dim adt1 As New DataTable
        Sql = " select A01,C01,C02,left(A01,1) as KA01"
        Sql = Sql & " from TBA015 where rtrim(C01) <>'' and C11='' and C35=''"
        If ComboBoxKD.SelectedIndex <> 0 Then
            Sql &= " and C04 ='" & ComboBoxKD.SelectedValue.ToString.Trim.Replace("'", "''") & "'"
        End If
        Sql &= " order by C38,A01"
        AdoConn1.objCmd.CommandText = Sql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(adt1)
        '先清除按鈕
        clspan()
        adt1.DefaultView.RowFilter = ""

        ' With no rows, the panels stay cleared and no buttons are drawn.
        If adt1.Rows.Count > 0 Then
            intCount = adt1.Rows.Count
            subInsertChackbox(Panel2, adt1, 1)
        End If
        adt1.Clear()
    End Sub

    Private Sub ComboBoxKD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxKD.SelectedIndexChanged
        ' SelectedValue can be Nothing while the combo is being filled; no reload is done then.
        If ComboBoxKD.SelectedValue Is Nothing Then
            Exit Sub
        End If
        Call select1()

    End Sub
    ''' <summary>
    ''' Clears the buttons from every Panel held directly inside a top-level GroupBox, which makes
    ''' way for subInsertChackbox.
    ''' </summary>
    Private Sub clspan()
        Dim ctl As Control
        For Each ctl In Me.Controls
            If TypeOf ctl Is GroupBox Then
                Call FindSubControl(ctl)
            End If
        Next
    End Sub
    Sub FindSubControl(ByRef Ctl As Windows.Forms.Control)
        '此Sub用來找出指定容器內的所有子控制項
        '判斷是否有子項目
        If Ctl.Controls.Count > 0 Then
            '如果有，則開啟檢視迴圈
            For Each Item As Windows.Forms.Control In Ctl.Controls
                If TypeOf Item Is Panel Then
                    Call subclsChackbox(Item)
                End If
            Next
        End If
    End Sub

    Private Sub frmDailySaleSaleCode_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        Call funGroupBoxLRWH(Me)
    End Sub
    ''' <summary>
    ''' Places each group box under Button1, filling the form width less 20 and the height less 1.8
    ''' button heights.
    ''' </summary>
    Private Sub funGroupBoxLRWH(ByRef container As Control)
        Dim aGroupbox As Object

        For Each aButton As Object In container.Controls
            aGroupbox = aButton
            If TypeOf (aButton) Is GroupBox Then
                aGroupbox.Top = Button1.Top + Button1.Height + 5
                aGroupbox.Left = 3
                aGroupbox.Width = Me.Width - 20
                aGroupbox.Height = Me.Height - (Button1.Height * 1.8)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Uses the frmPosEmp picker, whose result is "code|_|name". An empty result or a cancel falls
    ''' back to all categories.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles btnClass.Click
        Dim aRet As String = "", sql As String
        sql = "select A01 as cNo,C01 as cText from TBA014 "
        sql = sql & String.Format(" where A01 not in({0}) ", SqlInsert(PuPOS計時收費服務類別, False)) & " and C03<>'Y' and rtrim(C01) <>'' order by C02,A01"


        If PosEmp1.gHelp(aRet, sql, "請選擇服務分類", True) Then
            If aRet.Trim <> "" Then
                Dim sSp() As String = Split(aRet, "|_|")
                Me.ComboBoxKD.SelectedValue = sSp(0).Trim
                Me.btnClass.Text = fw("分類 [") & sSp(0).Trim & "] " & sSp(1).Trim
            Else
                Me.ComboBoxKD.SelectedValue = ""
                Me.btnClass.Text = fw("全部分類")
            End If
        Else
            Me.ComboBoxKD.SelectedValue = ""
            Me.btnClass.Text = fw("全部分類")
        End If
        ' Called directly so the list reloads even if assigning SelectedValue did not raise the
        ' event.
        ComboBoxKD_SelectedIndexChanged(ComboBoxKD, System.EventArgs.Empty)
    End Sub

    Private Sub btnUP_Click(sender As Object, e As EventArgs) Handles btnUP.Click
        ' "1" is the first page, so there is nothing before it.
        If lblPage.Text = "1" Then Exit Sub
        lblPage.Text = lblPage.Text - 1
        select1()
    End Sub

    Private Sub btnDP_Click(sender As Object, e As EventArgs) Handles btnDP.Click
        Dim PlusLess As Int32
        ' Page count is a ceiling division: 125 items gives 2 full pages plus a remainder, so 3
        ' pages; 120 gives exactly 2.
        If intCount Mod 60 = 0 Then
            PlusLess = intCount \ 60
        Else
            PlusLess = ((intCount \ 60) + 1)
        End If
        If CDbl(lblPage.Text) = PlusLess Then Exit Sub
        lblPage.Text = CDbl(lblPage.Text) + 1
        select1()
    End Sub
End Class
