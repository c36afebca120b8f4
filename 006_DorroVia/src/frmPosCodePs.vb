''' <summary>
''' A modal picker for editing a one-column list of entries. gHelp copies the caller's table into
''' tb1, shows the form, and copies tb1 back only if the confirm button set lReturn. Candidates come
''' from running the caller's SQL into tb2, optionally split into one row per comma- or
''' line-separated piece. They are laid out 16 per page on buttons a01 to a16, with paging buttons
''' moving through tb2. Clicking a candidate appends it to tb1, which ListBox2 shows directly; typed
''' lines can be appended too, and an entry containing pub_服務用料 is kept at the bottom.
''' </summary>
Public Class frmPosCodePs
    Dim pub1 As Pub = New Pub()
    Dim msg1 As String
    Dim STATE As String
    Dim tb As DataTable
    ''' <summary>
    ''' Current candidate rows. showbutton11 refills it and subItemPs may replace it; the paging
    ''' handlers read it by absolute row index.
    ''' </summary>
    Dim tb2 As DataTable = New DataTable
    ''' <summary>
    ''' Working copy of the caller's list, bound to ListBox2 on load; column 0 holds the entry text.
    ''' </summary>
    Dim tb1 As DataTable = New DataTable
    Dim flg As Boolean = False
    ''' <summary>
    ''' Reset to False at each gHelp call and set True only by Button1, so any other way of closing
    ''' counts as cancel.
    ''' </summary>
    Dim lReturn As Boolean
    Dim strReturn As String
    Dim MsgBox1 As frmMsgBox = New frmMsgBox
    ''' <summary>
    ''' Set by gHelp before ShowDialog because the Load handler runs it through showbutton11.
    ''' </summary>
    Dim Sqlstring As String = "" '儲存自訂的SQL語法
    ''' <summary>
    ''' When True, subItemPs splits each candidate into pieces, and the edit buttons open frmItem or
    ''' frmItemGroup instead of frmSaleCodePsSet.
    ''' </summary>
    Dim pubSplit As Boolean = False
    ''' <summary>
    ''' pubA01 keys the C51 lookup in TBA011; pubA01 and pubC01 are both passed on to
    ''' frmSaleCodePsSet.gHelp.
    ''' </summary>
    Public pubA01 As String = ""
    Public pubC01 As String = ""
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Fields are stored before ShowDialog because Load reads them. dt is ByRef and is replaced by
    ''' a copy of tb1 only on confirm, so cancelling leaves the caller's table as passed. Exceptions
    ''' are reported through ShowMsg.
    ''' </summary>
    Public Function gHelp(ByVal strSQL As String, ByVal strTit As String, ByRef dt As DataTable, ByVal strA01 As String, ByVal strC01 As String, Optional ByVal bolSplit As Boolean = False) As Boolean
        lReturn = False
        Try
            Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & strTit
            Sqlstring = strSQL
            pubSplit = bolSplit
            pubA01 = strA01
            pubC01 = strC01
            tb1.Clear()
            ' Editing a copy keeps the caller's rows untouched until the user confirms.
            tb1 = dt.Copy
            ' Blocks until Button1 or Button5 calls Me.Hide, which ends the modal loop.
            Me.ShowDialog()
            If lReturn = True Then
                dt = tb1.Copy
            End If
        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", False)
        Finally
            tb2.Dispose()
        End Try
        Return lReturn
    End Function
    ''' <summary>
    ''' Runs on each ShowDialog, after gHelp has replaced tb1. It binds the list, clears all 16
    ''' buttons, and runs the query for page 1.
    ''' </summary>
    Private Sub frmPosCodePs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = MBastIn.AppFromIcon()
        If PubleTest = True Then '正式
            Me.WindowState = FormWindowState.Maximized
        End If
        Call SetFontSize(Me)
        flg = True
        If Not tb Is Nothing Then
            tb.Rows.Clear()
        End If
        If Not tb2 Is Nothing Then
            tb2.Rows.Clear()
        End If
        txtkeyin.BackColor = UnLockColor
        ' The caller's table must have a column named "名稱" for the binding to display entries.
        ListBox2.ValueMember = "名稱"
        ListBox2.DisplayMember = "名稱"
        ' With the list bound to tb1, row adds and removals show at once, and SelectedIndex
        ' matches the row index that Button3 removes.
        ListBox2.DataSource = tb1
        Call clrtable1()
        Call showbutton11() '調整功能鍵名稱        
        Call ms_ttf(Me, "微軟正黑體")
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Hide()
    End Sub
    Private Sub clrtable1()
        a01.Text = ""
        a02.Text = ""
        a03.Text = ""
        a04.Text = ""
        a05.Text = ""
        a06.Text = ""
        a07.Text = ""
        a08.Text = ""
        a09.Text = ""
        a10.Text = ""
        a11.Text = ""
        a12.Text = ""
        a13.Text = ""
        a14.Text = ""
        a15.Text = ""
        a16.Text = ""

    End Sub
    ''' <summary>
    ''' Same query-and-first-page steps as showbutton11, but with no error handling and the page
    ''' count taken only by rounding.
    ''' </summary>
    Private Sub showbutton1()
        lblPg.Text = "1"
        tb2.Rows.Clear()
        tb2.Columns.Clear()
        AdoConn1.objCmd.CommandText = Sqlstring
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(tb2)

        Call subItemPs()

        If tb2.Rows.Count > 0 Then
            For j As Integer = 1 To 16
                ' Absolute row for slot j; for example, page 2 and j=1 give (2-1)*16+0 = 16, the
                ' 17th row.
                Dim DRi As Integer = ((Convert.ToInt32(lblPg.Text) - 1) * 16) + (j - 1)
                If DRi <= tb2.Rows.Count - 1 Then
                    Dim strc As String = tb2.Rows(DRi)(1).ToString.Trim 'sname
                    Dim sno As String = tb2.Rows(DRi)(0).ToString.Trim + "|_|" + tb2.Rows(DRi)(1).ToString.Trim 'sno
                    Call load_table1(strc, sno, CInt(j))
                End If
            Next
            lblCount.Text = CInt((tb2.Rows.Count / 16) + 0.5)
        Else
            a01.Text = fw("編輯備註")
            lblCount.Text = "0"
            lblPg.Text = "0"
        End If

    End Sub
    ''' <summary>
    ''' Resets to page 1 and reruns Sqlstring into tb2, clearing its columns first so the query's
    ''' own schema fits. It then applies subItemPs and fills the first 16 slots.
    ''' </summary>
    Private Sub showbutton11()
        lblPg.Text = "1"
        Try
            tb2.Rows.Clear()
            tb2.Columns.Clear()
            AdoConn1.objCmd.CommandText = Sqlstring
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(tb2)

            Call subItemPs()

            If tb2.Rows.Count > 0 Then
                For j As Integer = 1 To 16
                    Dim DRi As Integer = ((Convert.ToInt32(lblPg.Text) - 1) * 16) + (j - 1)
                    If DRi <= tb2.Rows.Count - 1 Then
                        Dim strc As String = tb2.Rows(DRi)(1).ToString.Trim 'sname
                        Dim sno As String = tb2.Rows(DRi)(0).ToString.Trim + "|_|" + tb2.Rows(DRi)(1).ToString.Trim 'sno
                        Call load_table1(strc, sno, CInt(j))
                    End If
                Next
                ' Page count: an exact multiple divides evenly; otherwise 0.5 is added before
                ' CInt. For example, 20 rows give 1.25+0.5 = 1.75, which becomes 2, and 40 rows
                ' give 3.
                If tb2.Rows.Count Mod 16 = 0 Then
                    lblCount.Text = CInt(tb2.Rows.Count / 16)
                Else
                    lblCount.Text = CInt((tb2.Rows.Count / 16) + 0.5)
                End If
            Else
                ' With no candidates, a01 shows the fw("編輯備註") text, which a01_Click recognises as
                ' the way into the edit forms. Page 0 blocks the previous-page handler.
                a01.Text = fw("編輯備註")
                lblCount.Text = "0"
                lblPg.Text = "0"
            End If
        Catch ex As Exception
            MsgBox1.funMsgbox(Err.Description, "Ok", "", "", "", True, False)
        End Try

    End Sub
    '品項需再細分
    Private Sub subItemPs()

        ' Each row's column 1 is cut at commas and line breaks, and every piece becomes a row
        ' sharing the original column 0. For example, ("7","A,B") becomes ("7","A") and ("7","B").
        ' Split keeps empty pieces as rows, and tb2 is replaced only if the result has rows.
        If pubSplit = True Then
            If tb2.Rows.Count > 0 Then
                Dim tb11 As DataTable = New DataTable
                Dim tb12 As DataTable = New DataTable
                ' tb12 is a copy that is then cleared, so it keeps tb2's columns for the new rows.
                tb11 = tb2.Copy
                tb12 = tb2.Copy
                tb12.Clear()
                For j As Integer = 0 To tb11.Rows.Count - 1
                    Dim strA() As String = Split(tb11.Rows(j)(1).ToString.Replace(vbNewLine, ","), ",")
                    For i As Integer = 0 To UBound(strA)
                        Dim dr As DataRow = tb12.NewRow
                        dr(0) = tb11.Rows(j)(0).ToString
                        dr(1) = strA(i)
                        tb12.Rows.Add(dr)
                    Next
                Next
                If tb12.Rows.Count > 0 Then
                    tb2.Clear()
                    tb2 = tb12.Copy
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Maps slot 1 to 16 onto a01 to a16; any other value changes nothing. Text is column 1, and
    ''' Tag is column 0 and column 1 joined by "|_|".
    ''' </summary>
    Private Sub load_table1(ByVal strc As String, ByVal sno As String, ByVal strc1 As Integer)
        Select Case strc1
            Case 1  '商號欄1
                a01.Text = strc : a01.Tag = sno.ToString
            Case 2
                a02.Text = strc : a02.Tag = sno.ToString
            Case 3
                a03.Text = strc : a03.Tag = sno.ToString
            Case 4
                a04.Text = strc : a04.Tag = sno.ToString
            Case 5
                a05.Text = strc : a05.Tag = sno.ToString
            Case 6
                a06.Text = strc : a06.Tag = sno.ToString
            Case 7
                a07.Text = strc : a07.Tag = sno.ToString
            Case 8
                a08.Text = strc : a08.Tag = sno.ToString
            Case 9
                a09.Text = strc : a09.Tag = sno.ToString
            Case 10
                a10.Text = strc : a10.Tag = sno.ToString
            Case 11
                a11.Text = strc : a11.Tag = sno.ToString
            Case 12
                a12.Text = strc : a12.Tag = sno.ToString
            Case 13
                a13.Text = strc : a13.Tag = sno.ToString
            Case 14
                a14.Text = strc : a14.Tag = sno.ToString
            Case 15
                a15.Text = strc : a15.Tag = sno.ToString
            Case 16
                a16.Text = strc : a16.Tag = sno.ToString
        End Select
    End Sub
    ''' <summary>
    ''' Handles both Button16 and BtnPgU. It does nothing on page 1 or 0; otherwise it steps back
    ''' one page and redraws it from tb2.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click, BtnPgU.Click
        If lblPg.Text = "1" Or lblPg.Text = "0" Then

        Else
            lblPg.Text = (Convert.ToInt32(lblPg.Text) - 1).ToString
            '清空欄目
            Call clrtable1()
            If tb2.Rows.Count > 0 Then
                For j As Integer = 1 To 16
                    Dim DRi As Integer = ((Convert.ToInt32(lblPg.Text) - 1) * 16) + (j - 1)
                    If DRi <= tb2.Rows.Count - 1 Then
                        Dim strc As String = tb2.Rows(DRi)(1).ToString.Trim 'sname
                        Dim sno As String = tb2.Rows(DRi)(0).ToString.Trim + "|_|" + tb2.Rows(DRi)(1).ToString.Trim 'sno
                        Call load_table1(strc, sno, CInt(j))
                    End If
                Next

            End If
        End If
    End Sub
    ''' <summary>
    ''' Moves forward only when a16 has text, meaning the current page was full.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPgD.Click
        If a16.Text = "" Then

        Else
            lblPg.Text = (Convert.ToInt32(lblPg.Text) + 1).ToString
            '清空欄目
            Call clrtable1()
            If tb2.Rows.Count > 0 Then
                For j As Integer = 1 To 16
                    Dim DRi As Integer = ((Convert.ToInt32(lblPg.Text) - 1) * 16) + (j - 1)
                    If DRi <= tb2.Rows.Count - 1 Then
                        Dim strc As String = tb2.Rows(DRi)(1).ToString.Trim 'sname
                        Dim sno As String = tb2.Rows(DRi)(0).ToString.Trim + "|_|" + tb2.Rows(DRi)(1).ToString.Trim 'sno
                        Call load_table1(strc, sno, CInt(j))
                    End If
                Next
            End If

            ' If the new page came out empty, it steps back. For example, with 32 rows, going past
            ' page 2 shows an empty page 3 and returns to page 2.
            If a01.Text = "" Then
                Call Button16_Click(BtnPgU, System.EventArgs.Empty)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shared by all 16 candidate buttons. Blank buttons are ignored and the edit-remark button
    ''' opens the edit forms. Any other text is appended to tb1 unless an exact match is already in
    ''' column 0.
    ''' </summary>
    Private Sub a01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        a16.Click, a15.Click, a14.Click, a13.Click, _
        a12.Click, a11.Click, a10.Click, a09.Click, _
        a08.Click, a07.Click, a06.Click, a05.Click, _
        a04.Click, a03.Click, a02.Click, _
        a01.Click
        Dim strCS(2) As String
        Dim bt1 As Windows.Forms.Button = DirectCast(sender, Windows.Forms.Button)
        If bt1.Text = "" Then
            Exit Sub
        End If
        If bt1.Text = fw("編輯備註") Then
            If pubSplit = True Then
                MsgBox1.funMsgbox("請在備註欄位輸入，以逗號【,】來區隔資料" + strNewLine2 + "例: " + "摘要1,摘要2,摘要3, ...", "Ok", "", "", "", True, False)
                ' C51 is read from TBA011 for pubA01 with single quotes doubled. A value of "Y"
                ' picks frmItemGroup, and anything else picks frmItem.
                Dim YN2 As String = Fun_GetData(AdoConn1, "select C51 from TBA011 where A01='" & Replace(pubA01, "'", "''") & "'", False)
                If YN2 = "Y" Then
                    Dim FG As New frmItemGroup
                    FG.Owner = Me
                    FG.ShowDialog()
                Else
                    Dim FG As New frmItem
                    FG.Owner = Me
                    FG.ShowDialog()
                End If
            Else
                Dim frm53 As New frmSaleCodePsSet
                frm53.Owner = Me
                frm53.gHelp(pubA01, pubC01)
            End If

            ' Requerying after the edit dialog makes its changes appear and returns to page 1.
            Call clrtable1()
            Call showbutton11()
            Exit Sub
        End If

        For i As Integer = 0 To tb1.Rows.Count - 1
            If bt1.Text = tb1.Rows(i)(0).ToString Then
                MsgBox1.funMsgbox("已有該項目", "Ok", "", "", "", True, False)
                Exit Sub
            End If
        Next
        Dim s4 As String = ""
        ' A row containing pub_服務用料 is taken out and re-added after the new entry, so it stays at
        ' the bottom of the list.
        For i As Integer = 0 To tb1.Rows.Count - 1
            If InStr(tb1.Rows(i)(0).ToString, pub_服務用料) Then
                s4 = tb1.Rows(i)(0).ToString
                tb1.Rows.RemoveAt(i) '移除舊資料
            End If
        Next
        Dim dr As DataRow = tb1.NewRow()
        dr(0) = bt1.Text
        tb1.Rows.Add(dr)
        If s4 <> "" Then
            Dim dr1 As DataRow = tb1.NewRow()
            dr1(0) = s4  '新增舊資料
            tb1.Rows.Add(dr1)
            s4 = ""
        End If


    End Sub

    ''' <summary>
    ''' Confirm: setting lReturn makes gHelp copy tb1 back into the caller's table.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        lReturn = True
        txtkeyin.Text = ""
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Removes the selected entry; the index is valid for tb1 because ListBox2 is bound to it.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ListBox2.Items.Count = 0 OrElse ListBox2.SelectedIndex = -1 Then
            Exit Sub
        Else
            tb1.Rows.RemoveAt(ListBox2.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' Empties the working list; nothing reaches the caller unless Button1 follows.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        tb1.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Opens the typing panel, whose lines are added by btnInput.
    ''' </summary>
    Private Sub btnKeyin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeyin.Click
        panKey.Visible = True
        txtkeyin.Focus()
    End Sub

    Private Sub btnClosePan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClosePan.Click
        panKey.Visible = False
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtkeyin.Text = ""
    End Sub

    ''' <summary>
    ''' Each non-blank line of txtkeyin becomes its own row, stored untrimmed and with no duplicate
    ''' check, unlike button picks. Any pub_服務用料 row is again moved to the end. The text stays in
    ''' the box until Button1 or btnClear clears it.
    ''' </summary>
    Private Sub btnInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInput.Click
        Dim s4 As String = ""
        For i As Integer = 0 To tb1.Rows.Count - 1
            If InStr(tb1.Rows(i)(0).ToString, pub_服務用料) Then
                s4 = tb1.Rows(i)(0).ToString
                tb1.Rows.RemoveAt(i) '移除舊資料
            End If
        Next
        If txtkeyin.Text <> "" Then
            Dim strarr As Array
            strarr = Split(txtkeyin.Text, vbNewLine)
            For i As Integer = 0 To UBound(strarr)
                If strarr(i).ToString.Trim <> "" Then
                    Dim dr As DataRow = tb1.NewRow()
                    dr(0) = strarr(i)
                    tb1.Rows.Add(dr)
                End If
            Next
        End If
        If s4 <> "" Then
            Dim dr1 As DataRow = tb1.NewRow()
            dr1(0) = s4  '新增舊資料
            tb1.Rows.Add(dr1)
            s4 = ""
        End If
        panKey.Visible = False
    End Sub

    ''' <summary>
    ''' Double-clicking an entry removes it, just as Button3 does.
    ''' </summary>
    Private Sub ListBox2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox2.DoubleClick
        Call Button3_Click(Button3, System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Opens the same edit dialogs as the edit-remark candidate button, then rebuilds the candidate
    ''' pages from a fresh query.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If pubSplit = True Then
            MsgBox1.funMsgbox("請在備註欄位輸入，以逗號【,】來區隔資料" + strNewLine2 + "例: " + "摘要1,摘要2,摘要3, ...", "Ok", "", "", "", True, False)
            Dim YN2 As String = Fun_GetData(AdoConn1, "select C51 from TBA011 where A01='" & Replace(pubA01, "'", "''") & "'", False)
            If YN2 = "Y" Then
                Dim FG As New frmItemGroup
                FG.Owner = Me
                FG.ShowDialog()
            Else
                Dim FG As New frmItem
                FG.Owner = Me
                FG.ShowDialog()
            End If
        Else
            Dim frm53 As New frmSaleCodePsSet
            frm53.Owner = Me
            frm53.gHelp(pubA01, pubC01)
        End If

        Call clrtable1()
        Call showbutton11()
    End Sub

End Class
