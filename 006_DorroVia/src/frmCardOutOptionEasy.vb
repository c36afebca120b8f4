''' <summary>
''' Lets a user define one new prepaid ticket, either a count ticket tied to service codes (type W)
''' or a pickup ticket tied to one item (type T), whose lines are kept in the DataTable mydt bound
''' to DataGridView2. Callers use gHelp, which binds the lines with ShowGrid, shows the form modally
''' and hands back the new ticket code only if saving succeeded. Load assigns the next free code and
''' may seed a pickup line from an owning frmItemWHALL. Grid double-clicks add or fill lines, and
''' count_all turns them into the sale amount. Button1 writes TBA012, TBA011, TBA151, a TBA015 row
''' per service line and the TBA153 lines in one transaction, and rolls all of it back on any raised
''' error.
''' </summary>
Public Class frmCardOutOptionEasy
    ''' <summary>
    ''' Becomes True only after Button1 commits, and gHelp returns it, so closing the form any other
    ''' way reports failure to the caller.
    ''' </summary>
    Private leR As Boolean = False '是否執行
    ''' <summary>
    ''' Holds the saved ticket code; gHelp copies it into the caller's argument only when leR is
    ''' True.
    ''' </summary>
    Private aRv As String '回傳值
    ''' <summary>
    ''' Backs DataGridView2, and its column order comes from the SELECT list in ShowGrid. gHelp
    ''' disposes it once the dialog closes, so a form instance serves a single call.
    ''' </summary>
    Private mydt As DataTable = New DataTable '資料來源
    Public proid As String = ""
    ''=================================================================
    Private Const G2ColA01 As Integer = 1
    ''' <summary>
    ''' Column positions in mydt and the grid follow ShowGrid's SELECT: GD2 0, A01 1, A03 2, A03Name
    ''' 3, A02 4, A02Name 5, C01Amt 6, C01 7, C02 8, C03 9, C04 10, C04Name 11. Many handlers also
    ''' use the bare numbers, so reordering the query means updating both the constants and those
    ''' literals.
    ''' </summary>
    Private Const G2ColA02 As Integer = 4
    Private Const G2ColA02Name As Integer = 5
    Private Const G2ColA03 As Integer = 2
    Private Const G2ColA03Name As Integer = 3
    Private Const G2ColC01Amt As Integer = 6
    Private Const G2ColC01 As Integer = 7
    Private Const G2ColC02 As Integer = 8
    Private Const G2ColC03 As Integer = 9
    Private Const G2ColC04 As Integer = 10
    Private Const G2ColC04Name As Integer = 11
    Private Sub frmCardOutOptionEasy_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposes the form on close as well; gHelp's Finally disposes it again after ShowDialog
        ' returns.
        Me.Dispose()
    End Sub
    Private Sub frmCardOutOptionEasy_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' When the global titletype is set, the form name is put in brackets in front of the
        ' caption.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Try
            Dim mSql As String
            Dim cRes As String
            cRes = ""

            Me.Icon = AppFromIcon()
            SetFontSize(Me)

            Dim aR9() As String
            Dim aRR9() As String
            ' Ticket kinds for ComboC17: A count ticket, C VIP card, D member card. UnLocks
            ' disables this combo. Its value is written to TBA012, TBA151 and TBA011 data, and
            ' Button1 uses it to decide whether service lines are required or forbidden.
            ReDim aR9(2)
            ReDim aRR9(2)
            aR9(0) = "A" : aRR9(0) = "回數券"
            aR9(1) = "C" : aRR9(1) = "貴賓卡"
            aR9(2) = "D" : aRR9(2) = "會員卡"
            ComboListsNotDB(ComboC17, aR9, aRR9)
            ''==========================
            ReDim aR9(1)
            ReDim aRR9(1)
            aR9(0) = "W" : aRR9(0) = "回數券"
            aR9(1) = "T" : aRR9(1) = "提貨券"
            ComboListsNotDB(ComboBoxTYPE, aR9, aRR9)
            If puStoreSaleType = "A" Then
                ComboBoxTYPE.SelectedValue = "W"
            Else
                ComboBoxTYPE.SelectedValue = "T"
            End If
            ' Monthly automatic use, stored in TBA151.C10: blank means off, A month end, B month
            ' start, C the purchase day of each month. It is visible only when PuC843 is A.
            ReDim aR9(3)
            ReDim aRR9(3)
            aR9(0) = "" : aRR9(0) = "不使用"
            aR9(1) = "A" : aRR9(1) = "每月底"
            aR9(2) = "B" : aRR9(2) = "每月初"
            aR9(3) = "C" : aRR9(3) = "每月購買日"
            ComboListsNotDB(ComboC10, aR9, aRR9)

            ' UnLocks selects grid cell (2,0), so it needs the row that ShowGrid adds before
            ' ShowDialog; a grid with no rows would throw here.
            UnLocks()
            ' Defaults are 9999 valid days, sort order 999 and amount 0; the amount is overwritten
            ' by count_all as soon as lines gain a price.
            TxtC02.Text = "9999" : txtC08.Text = "999" : TxtC04.Text = "0"
            ' The next code is the highest TBA151 code passing the Ft_Isnumeric condition plus
            ' one, passed to AddZero with width 3. For example, a highest code of "041" gives
            ' "041" + 1 = 42. An empty result starts at "000".
            mSql = " select A01 from TBA151 "
            mSql = mSql & " where " & Ft_Isnumeric("A01", True)
            mSql = mSql & " order by A01 desc"
            cRes = Fun_GetData(AdoConn1, mSql, False)
            If cRes.Trim = "" Then
                TxtA01.Text = "000"
            Else
                TxtA01.Text = AddZero(cRes + 1, 3)
                Dim cRunc As String
                cRunc = ""
                ' The string is compared numerically with 999. From there on, letter-prefixed
                ' codes come from CardTBA151Code. An error raised here or inside that function
                ' lands in the Catch below, which shows it and closes the form.
                If TxtA01.Text >= 999 Then
                    If CardTBA151Code(cRunc) = False Then
                        Err.Description = "編號已使用完畢，請洽" & PuMsgHand
                        Err.Raise(1)
                    Else
                        TxtA01.Text = cRunc
                    End If
                End If

            End If
            ' Service-code columns 2 and 3 matter only for W. T lines are keyed by the pickup item
            ' in column 10, so that cell gets the first selection instead.
            If ComboBoxTYPE.SelectedValue = "W" Then
                DataGridView2.Columns(2).Visible = True
                DataGridView2.Columns(3).Visible = True
                DataGridView2(2, 0).Selected = True
                DataGridView2.DefaultCellStyle.SelectionBackColor = SelectColor
                Label4.Text = fw("回數券明細 ↓")
            Else
                DataGridView2.Columns(2).Visible = False
                DataGridView2.Columns(3).Visible = False
                DataGridView2(G2ColC04, 0).Selected = True
                DataGridView2.DefaultCellStyle.SelectionBackColor = SelectColor
                Label4.Text = fw("提貨券明細 ↓")
            End If

            If Not Owner Is Nothing Then
                ' When opened from frmItemWHALL, the type is forced to T and a pickup line for the
                ' owner's item is inserted above the current row. It is priced at the owner's
                ' TxtMoney with count 1, so the name and amount fill in straight away. ShowGrid's
                ' placeholder row stays below it.
                If Owner.Name = "frmItemWHALL" Then
                    ComboBoxTYPE.SelectedValue = "T"

                    Dim defRow As DataRow
                    defRow = mydt.NewRow
                    defRow.Item("GD2") = "DL"
                    defRow.Item("A01") = TxtA01.Text
                    defRow.Item("A02") = "" : defRow.Item("A02Name") = ""
                    defRow.Item("A03") = PuPOS提貨券 : defRow.Item("A03Name") = PuPOS提貨券名稱
                    defRow.Item("C01Amt") = CType(Owner, frmItemWHALL).TxtMoney.Text.Trim
                    defRow.Item("C01") = CType(Owner, frmItemWHALL).TxtMoney.Text.Trim
                    defRow.Item("C02") = 1
                    defRow.Item("C03") = fw("A.次數")

                    defRow.Item("C04") = CType(Owner, frmItemWHALL).TxtA01.Text.Trim : defRow.Item("C04Name") = CType(Owner, frmItemWHALL).TxtC01.Text.Trim
                    mydt.Rows.InsertAt(defRow, DataGridView2.CurrentRow.Index)

                    If TxtC01.Text.Trim = "" Then
                        dim_name(0)
                        If TxtC01.Text.Trim = fw("券") Then TxtC01.Text = ""
                    End If
                    Dim re1 As Double = 0
                    ' count_all adds into re1, so re1 must start at 0; the total then becomes the
                    ' sale amount.
                    count_all(re1)
                    TxtC04.Text = FormatRound(re1, True, False)

                End If
            End If

            ' The monthly-use combo, its label and the help label Label5 appear together only when
            ' PuC843 is A.
            If PuC843 = "A" Then
                LabelC10.Visible = True
                ComboC10.Visible = True
                Label5.Visible = True
            Else
                LabelC10.Visible = False
                ComboC10.Visible = False
                Label5.Visible = False
            End If

        Catch ex As Exception
            ' Any setup error, including running out of ticket codes, is shown and the dialog is
            ' closed, so gHelp returns False.
            ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        End Try

        ' Text boxes and grid text columns get half-width IME input, while the listed code, number
        ' and amount boxes get IME disabled.
        ImeSet(Me, "TextBox", Windows.Forms.ImeMode.OnHalf, "TxtA01,TxtC02,TxtC04,txtC08", Windows.Forms.ImeMode.Disable)
        ImeSet(Me, "DataGridViewTextBoxColumn", Windows.Forms.ImeMode.OnHalf, "", Windows.Forms.ImeMode.Disable)
    End Sub
    ''' <summary>
    ''' Resets the result, stretches the grid to the form bottom less a 35-pixel margin and binds
    ''' the lines before Load runs, then blocks in ShowDialog. aRstr is written only after a
    ''' successful save, and the return value is leR. Any error is shown instead of thrown, and the
    ''' Finally disposes both mydt and the form.
    ''' </summary>
    Public Function gHelp(ByRef aRstr As String) As Boolean
        leR = False : aRv = ""
        Try
            mydt.Clear()

            DataGridView2.Height = Me.Height - DataGridView2.Top - 35
            ShowGrid()
            Me.ShowDialog()
            If leR = True Then aRstr = aRv
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            mydt.Dispose()
            Me.Dispose()
        End Try
        gHelp = leR
    End Function
    ''' <summary>
    ''' Loads the TBA153 lines of the code in TxtA01, filling the service name (A03) and deduction
    ''' name (A02) through two TBA015 joins and the pickup item name through TBA011. GD2 is the
    ''' constant DL, which fills column 0, the cell CellContentClick treats as delete. If nothing
    ''' matches, one blank line is added, so the grid has at least one row for the fixed-cell
    ''' selections and CurrentRow uses elsewhere.
    ''' </summary>
    Private Sub ShowGrid()
        Dim cSql As String = ""
        Dim i As Integer
        cSql = "select 'DL' as GD2,a.A01,a.A03,c.C01 as A03Name,a.A02,b.C01 as A02Name,"
        cSql = cSql & "c.C02 as C01Amt,a.C01,a.C02,a.C03,"
        cSql = cSql & "rtrim(a.C04) as C04,d.C01 as C04Name"
        cSql = cSql & " from (((TBA153 a left join TBA015 b on a.A02=b.A01)"
        cSql = cSql & " left join TBA015 c on a.A03=c.A01)"
        cSql = cSql & " left join TBA011 d on a.C04=d.A01)"
        ' Single quotes in the code are doubled so that the value stays inside the SQL string
        ' literal.
        cSql = cSql & " where a.A01='" & Replace(TxtA01.Text, "'", "''") & "'"

        mydt.Clear()
        AdoConn1.objCmd.CommandText = cSql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt)
        If mydt.Rows.Count > 0 Then
        Else
            Dim defRow As DataRow
            defRow = mydt.NewRow
            defRow.Item("GD2") = "DL"
            defRow.Item("A01") = TxtA01.Text
            defRow.Item("A02") = "" : defRow.Item("A02Name") = ""
            defRow.Item("A03") = "" : defRow.Item("A03Name") = ""
            defRow.Item("C01Amt") = 0
            defRow.Item("C01") = 0
            defRow.Item("C02") = 0
            defRow.Item("C03") = fw("A.次數")
            defRow.Item("C04") = "" : defRow.Item("C04Name") = ""
            mydt.Rows.Add(defRow)
        End If
        DataGridView2.DataSource = mydt
        With DataGridView2
            ' The empty Tag marks the first binding: headers are set once, and later calls from
            ' the type combo skip this block.
            If .Tag = "" Then
                .Tag = "1"
                .Columns(0).HeaderText = ""
                .Columns(1).HeaderText = fw("券代碼")
                .Columns(4).HeaderText = fw("抵扣代碼") : .Columns(5).HeaderText = fw("名稱")
                .Columns(2).HeaderText = fw("服務代碼") : .Columns(3).HeaderText = fw("名稱")
                .Columns(6).HeaderText = fw("原價/次") : .Columns(7).HeaderText = fw("實際售價/次") : .Columns(8).HeaderText = fw("可抵扣次數") : .Columns(9).HeaderText = fw("種類")

                .Columns(G2ColC04).HeaderText = fw("提貨商品代碼")
                .Columns(G2ColC04Name).HeaderText = fw("提貨商品")
            End If
            ' Each of the two name columns starts at a seventh of the grid width; for example, a
            ' 700-pixel grid gives 100 pixels.
            Dim sw As Short = RoundS(DataGridView2.Width / 7, 0)
            .Columns(5).Width = sw * 1
            .Columns(3).Width = sw * 1
            ' The deduction code and name are hidden because Button1 creates those TBA015 codes
            ' itself during saving.
            .Columns(4).Visible = False
            .Columns(5).Visible = False

            For i = 0 To .ColumnCount - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                Select Case i
                    ' Original price and actual price per use use the shared numeric grid format;
                    ' the count column is only centred.
                    Case 6, 7
                        .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case 8
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End Select
            Next
            ' The ticket code repeats TxtA01 on every line and the kind is fixed to A.次數 by every
            ' insert path, so both are hidden.
            .Columns(1).Visible = False
            .Columns(9).Visible = False
            ' Actual price and count are the columns the user edits, so they get the unlocked
            ' background.
            .Columns(7).DefaultCellStyle.BackColor = UnLockColor
            .Columns(8).DefaultCellStyle.BackColor = UnLockColor
        End With
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Sets the edit state: the code box and kind combo are locked, and the name, days, amount and
    ''' sort boxes are open. In the grid only columns 0 and 6 to 8 remain writable, so codes and
    ''' names change only through the double-click pickers.
    ''' </summary>
    Private Sub UnLocks()
        TxtA01.BackColor = LockColor : TxtA01.TabStop = False : TxtA01.ReadOnly = True
        ComboC17.BackColor = LockColor : ComboC17.TabStop = False : ComboC17.Enabled = False
        ComboBoxTYPE.BackColor = UnLockColor
        ComboC10.BackColor = UnLockColor
        TxtC01.BackColor = UnLockColor : TxtC02.BackColor = UnLockColor : TxtC04.BackColor = UnLockColor
        txtC08.BackColor = UnLockColor
        TxtC01.TabStop = True : TxtC02.TabStop = True : TxtC04.TabStop = True
        txtC08.TabStop = True
        TxtC01.ReadOnly = False : TxtC02.ReadOnly = False : TxtC04.ReadOnly = False
        txtC08.ReadOnly = False


        DataGridView2.ReadOnly = False
        DataGridView2.Columns(1).ReadOnly = True
        DataGridView2.Columns(4).ReadOnly = True : DataGridView2.Columns(5).ReadOnly = True
        DataGridView2.Columns(2).ReadOnly = True : DataGridView2.Columns(3).ReadOnly = True
        DataGridView2.Columns(9).ReadOnly = True
        DataGridView2.Columns(G2ColC04).ReadOnly = True
        DataGridView2.Columns(G2ColC04Name).ReadOnly = True

        DataGridView2.ClearSelection()
        DataGridView2(2, 0).Selected = True
        DataGridView2.DefaultCellStyle.SelectionBackColor = SelectColor
        DataGridView2.Columns(0).Visible = True
    End Sub

    ''' <summary>
    ''' Row -1 is the header and is ignored. Each picker fills or adds lines, and afterwards the
    ''' name and amount are derived again from the lines.
    ''' </summary>
    Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        If e.RowIndex >= 0 Then
            Dim re1 As Double
            Select Case e.ColumnIndex
                Case 4, 5
                    Dim aRstr() As String
                    Dim cRs As String = ""
                    ' The help form returns the code and name joined by "|_|", written to A02 and
                    ' A02Name of the clicked row; a blank result changes nothing.
                    cRs = ShowHelp.GetHelp("frmCardOutOption", "frmCardOutOption", "", "", "", "", True, Nothing, "", "")
                    If cRs.Trim <> "" Then
                        aRstr = Split(cRs, "|_|")
                        mydt.Rows(e.RowIndex).Item(4) = aRstr(0)
                        mydt.Rows(e.RowIndex).Item(5) = aRstr(1)
                    End If
                Case 2, 3
                    Dim a1() As String = Nothing
                    ' The sale-code picker can return several codes; pri_SaleCodeAdd2_Easy turns
                    ' each one found in TBA015 into a new line.
                    If frmDailySaleSaleCode.gHelp(a1, "1", "IN", False) Then
                        pri_SaleCodeAdd2_Easy(a1)
                    End If
                Case 10, 11
                    Dim a1() As String = Nothing
                    Dim sC() As String = Nothing
                    Dim rsC1 As Boolean = False : Dim qryDt As New DataTable
                    Dim cW As String = "" : Dim cF As String = ""
                    ' ItemQryHead fills a1 and qryDt with the chosen item. Here a1(1), a1(2) and
                    ' a1(3) serve as code, name and price.
                    Call ItemQryHead(a1, sC, rsC1, qryDt, Me, cW, cF, False)
                    If qryDt.Rows.Count > 0 Then
                        ' In W mode the item is only attached to the clicked line. In T mode a new
                        ' pickup line is inserted above the current row, priced at the item's
                        ' price with count 1.
                        If ComboBoxTYPE.SelectedValue = "W" Then
                            mydt.Rows(e.RowIndex).Item(G2ColC04) = a1(1)
                            mydt.Rows(e.RowIndex).Item(G2ColC04Name) = a1(2)
                        Else
                            Dim defRow As DataRow
                            defRow = mydt.NewRow
                            defRow.Item("GD2") = "DL"
                            defRow.Item("A01") = TxtA01.Text
                            defRow.Item("A02") = "" : defRow.Item("A02Name") = ""
                            defRow.Item("A03") = PuPOS提貨券 : defRow.Item("A03Name") = PuPOS提貨券名稱
                            defRow.Item("C01Amt") = CDBL_X(a1(3))
                            defRow.Item("C01") = CDBL_X(a1(3))
                            defRow.Item("C02") = 1
                            defRow.Item("C03") = fw("A.次數")

                            defRow.Item("C04") = a1(1) : defRow.Item("C04Name") = a1(2)
                            mydt.Rows.InsertAt(defRow, DataGridView2.CurrentRow.Index)
                        End If
                    End If

            End Select
            ' Runs after every picker, so the first pick both names the ticket and sets its amount
            ' while the name box is still empty.
            If TxtC01.Text.Trim = "" Then
                dim_name(0)
                If TxtC01.Text.Trim = fw("券") Then TxtC01.Text = ""
            End If

            re1 = 0
            count_all(re1)
            TxtC04.Text = FormatRound(re1, True, False)

        End If
    End Sub

    ''' <summary>
    ''' Entering actual price or count (7, 8) starts editing at once. Picker columns keep the
    ''' highlight selection colour, and other cells select in white.
    ''' </summary>
    Private Sub DataGridView2_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        Select Case e.ColumnIndex
            Case 2, 3, 4, 5, 10, 11
                DataGridView2.DefaultCellStyle.SelectionBackColor = SelectColor
            Case 7, 8
                DataGridView2.DefaultCellStyle.SelectionBackColor = UnLockColor
                DataGridView2.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = UnLockColor
                DataGridView2.BeginEdit(True)
            Case Else
                DataGridView2.DefaultCellStyle.SelectionBackColor = Color.White
        End Select
    End Sub

    Private Sub DataGridView2_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellLeave
        Select Case e.ColumnIndex
            Case 7, 8
                ' Leaving an editable cell calls BeginEdit(False).
                DataGridView2.BeginEdit(False)
        End Select
    End Sub

    Private Sub DataGridView2_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellValidated
        ' Clears the row error set by CellValidating once the cell passes.
        DataGridView2.Rows(e.RowIndex).ErrorText = Nothing
    End Sub
    Private Sub DataGridView2_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView2.CellValidating
        ' Empty input is not checked here; CellValueChanged later turns a non-numeric price or
        ' count into 0.
        If e.FormattedValue.ToString.Length = 0 Then Exit Sub
        Dim msg As String
        Select Case e.ColumnIndex
            ' A non-numeric price or count marks the row, keeps focus by cancelling, reverts the
            ' typed text and tells the user.
            Case G2ColC01
                If IsNumeric_X(e.FormattedValue.ToString) Then
                Else
                    '異常無法編輯
                    msg = fw("錯誤!!入帳業績/次，請輸入數值，勿輸入全形字體。")
                    DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    DataGridView2.CancelEdit()
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If

            Case G2ColC02
                If IsNumeric_X(e.FormattedValue.ToString) Then
                Else
                    msg = fw("錯誤!!可抵扣次數，請輸入數值，勿輸入全形字體。")
                    DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    DataGridView2.CancelEdit()
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
        End Select
    End Sub
    Private Sub DataGridView2_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged
        ' Only price or count edits matter. The count is coerced with CINT_X, and a non-numeric
        ' price or count becomes 0, so count_all can multiply them. For example, a single line
        ' with price 100 and count 10 gives an amount of 1000.
        If e.RowIndex < 0 Then Exit Sub
        Dim re1 As Double
        Select Case e.ColumnIndex
            Case G2ColC01, G2ColC02
                mydt.Rows(e.RowIndex).Item(G2ColC02) = CINT_X(mydt.Rows(e.RowIndex).Item(G2ColC02))
                If IsNumeric(mydt.Rows(e.RowIndex).Item(G2ColC01)) = False Then mydt.Rows(e.RowIndex).Item(G2ColC01) = 0
                If IsNumeric(mydt.Rows(e.RowIndex).Item(G2ColC02)) = False Then mydt.Rows(e.RowIndex).Item(G2ColC02) = 0
                re1 = 0
                count_all(re1)
                TxtC04.Text = FormatRound(re1, False, False)
        End Select
    End Sub
    Private Sub Label2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.Click
    End Sub
    Private Sub LinkOterPay_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        If mydt.Rows(DataGridView2.CurrentRow.Index).Item(G2ColA03) Is Nothing Then
        Else
            If Trim(mydt.Rows(DataGridView2.CurrentRow.Index).Item(G2ColA03)) = "" Then
                dim_name(0)
            Else
                dim_name(DataGridView2.CurrentRow.Index)
            End If
        End If
    End Sub

    Private Sub ComboBoxTYPE_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxTYPE.SelectionChangeCommitted
        TxtC04.Text = "0" : TxtC01.Text = ""
        mydt.Rows.Clear()
        ShowGrid()
        If ComboBoxTYPE.SelectedValue = "W" Then
            DataGridView2.Columns(2).Visible = True
            DataGridView2.Columns(3).Visible = True
            DataGridView2(2, 0).Selected = True
            DataGridView2.DefaultCellStyle.SelectionBackColor = SelectColor
            Label4.Text = fw("回數券明細 ↓")
        Else
            DataGridView2.Columns(2).Visible = False
            DataGridView2.Columns(3).Visible = False

            DataGridView2(G2ColC04, 0).Selected = True
            DataGridView2.DefaultCellStyle.SelectionBackColor = SelectColor
            Label4.Text = fw("提貨券明細 ↓")
        End If
    End Sub

    ''' <summary>
    ''' Because a handler is attached, DataGridView does not show its default error dialog when a
    ''' typed value cannot be stored in the bound column, for example text in a numeric column.
    ''' </summary>
    Private Sub DataGridView2_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError

    End Sub

    Private Sub DataGridView2_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        ' Acts only on the delete cell in column 0. A lone line whose code column (1) is blank is
        ' treated as the placeholder and left alone.
        If DataGridView2.RowCount <= 0 Then Exit Sub
        If DataGridView2.CurrentCell.RowIndex < 0 Then Exit Sub
        If mydt.Rows.Count = 1 And mydt.Rows(DataGridView2.CurrentRow.Index).Item(1).ToString.Trim = "" Then Exit Sub
        Select Case e.ColumnIndex
            Case 0
                Dim ans As String
                ' The confirmation shows the service code and name of the current line.
                ans = MsgBox_fw(MBastIn.LanguageText("1219", "") & strNewLine & Trim(mydt.Rows(DataGridView2.CurrentRow.Index).Item(2)) & "，" & _
                                 "[" & mydt.Rows(DataGridView2.CurrentRow.Index).Item(3).ToString.Trim & "]", MsgBoxStyle.OkCancel, "")
                If ans = vbOK Then
                    ' The last line is blanked instead of removed, so the grid keeps the row that
                    ' the fixed-cell selections and CurrentRow need.
                    If mydt.Rows.Count = 1 Then
                        mydt.Rows(DataGridView2.CurrentRow.Index).Item(2) = ""
                        mydt.Rows(DataGridView2.CurrentRow.Index).Item(3) = ""
                        Exit Sub
                    End If
                    mydt.Rows.RemoveAt(DataGridView2.CurrentRow.Index)
                End If
        End Select
    End Sub

    Private Sub DataGridView2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick

    End Sub

   
    ''' <summary>
    ''' For each non-blank code, reads TBA015 and inserts a line above the current row. Its original
    ''' and actual price come from TBA015.C02 as an absolute value, so -150 becomes 150, with count
    ''' 1 and kind A. Codes not found are skipped. codeDt is cleared after each code, so Rows(0)
    ''' always belongs to the code just read.
    ''' </summary>
    Private Sub pri_SaleCodeAdd2_Easy(ByRef aRet() As String)
        Dim sSql As String
        Dim codeDt As DataTable = New DataTable
        For i As Integer = 0 To UBound(aRet)
            If aRet(i).Trim <> "" Then
                sSql = " select A01,C01,C02 From TBA015 Where A01=" & SqlInsert(Trim(aRet(i)), False)
                sSql = sSql & ""
                AdoConn1.objCmd.CommandText = sSql
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(codeDt)
                If codeDt.Rows.Count > 0 Then
                    Dim defRow As DataRow
                    defRow = mydt.NewRow
                    defRow.Item("GD2") = "DL"
                    defRow.Item("A01") = TxtA01.Text
                    defRow.Item("A02") = "" : defRow.Item("A02Name") = ""
                    defRow.Item("A03") = codeDt.Rows(0).Item("A01") : defRow.Item("A03Name") = codeDt.Rows(0).Item("C01")
                    defRow.Item("C01Amt") = Math.Abs(codeDt.Rows(0).Item("C02"))
                    defRow.Item("C01") = Math.Abs(codeDt.Rows(0).Item("C02"))
                    defRow.Item("C02") = 1
                    defRow.Item("C03") = fw("A.次數")
                    mydt.Rows.InsertAt(defRow, DataGridView2.CurrentRow.Index)
                End If
                codeDt.Clear()
            End If
        Next
        codeDt.Dispose()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Validates the form, then creates the ticket records in one transaction. Success sets leR
        ' and aRv and closes the form. Failure leaves the form open with the message shown.
        Dim msg, netFile, cA01, cA15, mSql, cSql As String
        Dim iA15 As Boolean = False
        Try

            ' Each check returns an error text or blank. Code up to 3, name up to 30, days 5
            ' digits, amount 10, sort 6, and a kind are required. The texts are joined so that
            ' every problem appears in one message.
            msg = ChackFun.ChackData(TxtA01.Text, "回數券代號", 3, True)
            msg = msg & ChackFun.ChackData(TxtC01.Text, "名稱", 30, True)
            msg = msg & ChackFun.ChackNumeric(TxtC02.Text, "有效天數", 5, False)
            msg = msg & ChackFun.ChackNumeric(TxtC04.Text, "販售金額", 10, False)
            msg = msg & ChackFun.ChackNumeric(txtC08.Text, "排序", 6, False)
            msg = msg & ChackFun.ChackData(ComboC17.SelectedValue, "類型", 1, True)
            If Trim(msg) <> "" Then Err.Description = msg : Err.Raise(1)
            ' Valid days are rounded to a whole number before being stored in TBA151.C02.
            TxtC02.Text = RoundS(TxtC02.Text, 0)

            ' The amount text is compared numerically, so 0 or a negative amount stops the save.
            If TxtC04.Text <= 0 Then
                Err.Description = "回數券販售金額，必須大於 0 。"
                Err.Raise(1)
            End If
            ''回數券
            If TxtA01.Text.Length < 3 Then
                Err.Description = "回數券代號，請輸入三碼。"
                Err.Raise(1)
            End If
            ' A code already present in TBA151 is refused. This matters when the code from Load
            ' was taken in the meantime or typed in lower case.
            If Fun_GetData(AdoConn1, " select A01 from TBA151 where A01=" & SqlInsert(TxtA01.Text, False) & "", False) <> "" Then Err.Description = "錯誤!!此回數券代號已定義過。" & TxtA01.Text : Err.Raise(1)
            ' A pickup ticket may hold only one item: lines with a code, a service code and an
            ' item are counted, and two or more raise an error.
            If ComboBoxTYPE.SelectedValue = "T" Then
                Dim iA As Short
                For Each Byrow1 As DataRow In mydt.Rows
                    If Byrow1.Item("A01").ToString <> "" And Byrow1.Item("A03").ToString <> "" And Byrow1.Item("C04").ToString <> "" Then
                        iA = iA + 1
                    End If
                Next
                If iA >= 2 Then
                    Err.Description = "設置提貨券" & vbCrLf2 & _
                        "一張劵請設置一種商品" & vbCrLf2 & _
                        "多商品請設置多張劵。"
                    Err.Raise(1)
                End If
            End If
            ' Stored codes are upper case from here on, including in every insert below.
            TxtA01.Text = TxtA01.Text.ToUpper
            Try
                ' Everything up to Commit runs in this transaction on AdoConn1's command, and any
                ' Err.Raise inside lands in the inner Catch, which rolls it all back.
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
                ''TBA012 ======================================================================="
                mSql = " select " & Ft_IIF_ISnull_MAX("A01", "''")
                ' The new TBA012 code is the highest one in the 2101-210Z range plus one, keeping
                ' its length; for example, 2101005 becomes 2101006, and an empty range starts at
                ' 2101001. This code links the TBA012, TBA011, TBA151 and TBA015 rows created
                ' below.
                mSql = mSql & " from TBA012 where A01 between '2101' and '210Z'"
                netFile = ""
                netFile = Fun_GetData(AdoConn1, mSql, False)
                If netFile.Trim = "" Then
                    netFile = "2101001"
                Else
                    Dim iNum, iNum1, iNum2 As Integer
                    iNum = 7 : iNum1 = 0 : iNum2 = netFile.Trim.Length
                    netFile = AddZero(Microsoft.VisualBasic.Right(netFile.Trim, iNum - iNum1) + 1, iNum2 - iNum1)
                End If

                cSql = "  A01,C01,C02,C03,C04,C05,C06,C07,C08,C09"
                cSql = cSql & ",C10,C11,C12,C13,C14,C15,C16,C17,C18,C19"
                cSql = cSql & ",C20"

                ' The TBA012 name is the type prefix (回數券- or 提貨券-) plus the ticket name, with
                ' kind C, today's date and the ComboC17 value; the remaining columns are blank.
                mSql = " Insert into TBA012 (" & cSql & ") Values("
                mSql = mSql & SqlInsert(netFile, False) & ","
                If ComboBoxTYPE.SelectedValue = "W" Then
                    mSql = mSql & SqlInsert(fw("回數券-") & TxtC01.Text, False) & ","
                Else
                    mSql = mSql & SqlInsert(fw("提貨券-") & TxtC01.Text, False) & ","
                End If
                mSql = mSql & SqlInsert(0, True) & ","
                mSql = mSql & SqlInsert("", False) & ","
                mSql = mSql & SqlInsert("", False) & ","
                mSql = mSql & SqlInsert("", False) & ","

                mSql = mSql & SqlInsert("C", False) & ","
                mSql = mSql & SqlInsert(Cdays(), False) & ","
                mSql = mSql & SqlInsert(ComboC17.SelectedValue, False)
                mSql = mSql & String.Format(",{0}", AdoConn1.sqlstr("", False))
                mSql = mSql & String.Format(",{0}", AdoConn1.sqlstr("", False))
                mSql = mSql & String.Format(",{0}", AdoConn1.sqlstr("", False))
                mSql = mSql & String.Format(",{0}", AdoConn1.sqlstr("", False))
                mSql = mSql & String.Format(",{0}", AdoConn1.sqlstr("", False))
                mSql = mSql & String.Format(",{0}", AdoConn1.sqlstr("", False))
                mSql = mSql & String.Format(",{0}", AdoConn1.sqlstr("", False))
                mSql = mSql & String.Format(",{0}", AdoConn1.sqlstr("", False))
                mSql = mSql & String.Format(",{0}", AdoConn1.sqlstr("", False))
                mSql = mSql & String.Format(",{0}", AdoConn1.sqlstr("", False))
                mSql = mSql & String.Format(",{0}", AdoConn1.sqlstr("", False))
                mSql = mSql & String.Format(",{0}", AdoConn1.sqlstr("", False))
                mSql = mSql & ")"
                AdoConn1.objCmd.CommandText = mSql
                AdoConn1.objCmd.ExecuteNonQuery()
                '====================================================================
                cA01 = ""
                ' The next TBA011 code in the X/Y/Z series: the letter becomes its character code,
                ' and the letter code and the two digits are joined as text before adding 1. For
                ' example, X05 gives "88"&"05" + 1 = 8806, which becomes Chr(88)&"06" = X06. At
                ' 99, the letter code goes up: X99 gives 89&"01", which becomes Y01. This relies
                ' on the letter's code having two digits.
                mSql = " select Top 1 A01 from TBA011 where len(rtrim(A01))=3 and left(A01,1) in ('X','Y','Z') order by A01 desc"
                cA01 = Fun_GetData(AdoConn1, mSql, False).Trim
                If cA01.Trim = "" Then
                    cA01 = "X01"
                Else
                    Dim cL, cR, cOK As String
                    cL = "" : cR = "" : cOK = ""
                    cL = Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Left(cA01, 1))
                    cR = Microsoft.VisualBasic.Right(cA01, 2)
                    If cR = "99" Then
                        cL = cL + 1
                        cR = "01"
                        cOK = cL & cR
                    Else
                        cOK = cL + cR + 1
                    End If
                    cL = Microsoft.VisualBasic.Left(cOK, 2)
                    cR = Microsoft.VisualBasic.Right(cOK, 2)
                    cOK = Microsoft.VisualBasic.Chr(cL) + cR
                    cA01 = cOK
                End If
                ' Once the series reaches Z99, CardTBA011Code replaces the code with one from the
                ' other letter-prefixed TBA011 codes.
                If Trim(cA01) = "" Then
                    Err.Description = "發生錯誤，無法建立。"
                    Err.Raise(1)
                ElseIf cA01 = "Z99" Then
                    CardTBA011Code(cA01)
                End If

                cSql = "A01,C01,C03,C04,C05"
                cSql = cSql & ",C06,C07,C09,C10"
                cSql = cSql & ",C17"
                cSql = cSql & ",C22,C23"
                cSql = cSql & ",C24,C25,C27,C28,C29,C30,C31,C32,C33,C34,C35,C36,C37,C38,C39"
                cSql = cSql & ",C40,C41,C42,C43,C44,C45,C46,C47,C48,C49,C50,C51,C52,C53,C54"
                cSql = cSql & ",C55,C56,C57,C58,C59,C60,C61,C62,C63,C64,C65,C66,C67,C68"

                ' The TBA011 item has the same prefixed name, group G and zero prices. It carries
                ' netFile and today's date as shown in the inline notes, and the flag columns
                ' follow the listed column order.
                mSql = " insert into TBA011 (" & cSql & ") values ("

                mSql = mSql & SqlInsert(cA01, False) & ","
                If ComboBoxTYPE.SelectedValue = "W" Then
                    mSql = mSql & SqlInsert(fw("回數券-") & TxtC01.Text, False) & ","
                Else
                    mSql = mSql & SqlInsert(fw("提貨券-") & TxtC01.Text, False) & ","
                End If
                mSql = mSql & SqlInsert("", False) & ","
                mSql = mSql & SqlInsert("G", False) & ","
                mSql = mSql & SqlInsert(0, True) & ","
                mSql = mSql & SqlInsert(0, True) & ","
                mSql = mSql & SqlInsert("", False) & ","
                mSql = mSql & SqlInsert(0, True) & ","
                mSql = mSql & SqlInsert(0, True) & ","
                mSql = mSql & SqlInsert(netFile, False) & "," '''Sales
                mSql = mSql & SqlInsert(Cdays(), False) & "," '''MDate
                mSql = mSql & SqlInsert(Cdays(), False) & "," '''Mdate1
                mSql = mSql & SqlInsert(strUserName, False) & "," '''MUser
                mSql = mSql & SqlInsert("", False) & "," '''Cuser
                mSql = mSql & SqlInsert("Y", False) & "," '''NET
                mSql = mSql & SqlInsert("Y", False) & "," '''銷售使用
                mSql = mSql & SqlInsert("Y", False) & "," '''Kitchen
                mSql = mSql & SqlInsert("", False) & "," '''CdsPoint_NO
                mSql = mSql & SqlInsert("", False) & "," '''內外用
                mSql = mSql & SqlInsert("0", True) & "," '''Taxtype
                mSql = mSql & SqlInsert("0", True) & "," '''匯出
                mSql = mSql & SqlInsert("0", True) & "," '''dys
                mSql = mSql & SqlInsert("2000/01/01", False) & "," '''Sdate

                mSql = mSql & SqlInsert("0", True) & "," '''Kind
                mSql = mSql & SqlInsert("0", True) & "," '''versions
                mSql = mSql & SqlInsert("", False) & "," '''Oityp
                mSql = mSql & SqlInsert("", False) & "," '''Edate

                mSql = mSql & String.Format("{0}", SqlInsert("", False)) & ","
                mSql = mSql & String.Format("{0}", SqlInsert("", False)) & ","
                mSql = mSql & String.Format("{0}", SqlInsert("", False)) & ","
                mSql = mSql & String.Format("{0}", SqlInsert("", False)) & ","
                mSql = mSql & String.Format("{0}", SqlInsert("", False)) & ","
                mSql = mSql & String.Format("{0},", SqlInsert("0", True))
                mSql = mSql & String.Format("{0},", SqlInsert("0", True))
                mSql = mSql & String.Format("{0},", SqlInsert("0", True))
                mSql = mSql & String.Format("{0},", SqlInsert("", False))
                mSql = mSql & String.Format("{0},", SqlInsert("0", True))
                mSql = mSql & String.Format("{0},", SqlInsert("0", True))
                mSql = mSql & String.Format("{0},", SqlInsert("", False))
                mSql = mSql & String.Format("{0},", SqlInsert("", False))
                mSql = mSql & String.Format("{0},", SqlInsert("", False))
                mSql = mSql & String.Format("{0},", SqlInsert("N", False))
                mSql = mSql & String.Format("{0},", SqlInsert("N", False))
                mSql = mSql & String.Format("{0},", SqlInsert("N", False))
                mSql = mSql & String.Format("{0},", SqlInsert("N", False))
                mSql = mSql & String.Format("{0},", SqlInsert("", False))
                mSql = mSql & String.Format("{0},", SqlInsert("N", False))
                mSql = mSql & String.Format("{0},", SqlInsert("N", False))
                mSql = mSql & String.Format("{0},", SqlInsert(dayHms, False))
                mSql = mSql & String.Format("{0},", SqlInsert(dayHms, False))
                mSql = mSql & String.Format("{0},", SqlInsert(PubLoginID, False))
                mSql = mSql & String.Format("{0},", SqlInsert(PubLoginID, False))
                mSql = mSql & String.Format("{0},", SqlInsert("", False))
                mSql = mSql & String.Format("{0},", SqlInsert("", False))
                mSql = mSql & String.Format("{0},", SqlInsert("", False))
                mSql = mSql & String.Format("{0})", SqlInsert("", False))

                ctime5()
                AdoConn1.objCmd.CommandText = mSql
                AdoConn1.objCmd.ExecuteNonQuery()

                ''TBA151 ====================================================================================================
                cSql = " A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10"
                ' The TBA151 header ties the ticket code to the TBA011 item (C03) and the TBA012
                ' code (C06). It also stores the amount, kind, sort order, type W/T and the
                ' monthly option.
                mSql = " insert into TBA151 (" & cSql & ") values ("
                mSql = mSql & SqlInsert(TxtA01.Text, False) & ","
                mSql = mSql & SqlInsert(TxtC01.Text, False) & ","
                mSql = mSql & SqlInsert(TxtC02.Text, True) & ","
                mSql = mSql & SqlInsert(cA01, False) & ","
                mSql = mSql & SqlInsert(TxtC04.Text, True) & ","
                mSql = mSql & SqlInsert(ComboC17.SelectedValue, False) & ","
                mSql = mSql & SqlInsert(netFile, False) & ","
                mSql = mSql & String.Format("{0},", SqlInsert("Y", False))
                mSql = mSql & String.Format("{0},", SqlInsert(txtC08.Text.Trim, True))
                mSql = mSql & String.Format("{0},", SqlInsert(ComboBoxTYPE.SelectedValue, False))
                mSql = mSql & String.Format("{0})", SqlInsert(ComboC10.SelectedValue, False))
                AdoConn1.objCmd.CommandText = mSql
                AdoConn1.objCmd.ExecuteNonQuery()
                '=====================================================================================
                For i As Integer = 0 To mydt.Rows.Count - 1
                    ' Every line with a service code gets its own new TBA015 deduction code from
                    ' the same X/Y/Z series. Each insert is visible to the next query on this
                    ' connection, so successive lines get X06, X07 and so on.
                    cA15 = ""
                    If Trim(mydt.Rows(i).Item(G2ColA03) & "") <> "" Then
                        mSql = " select Top 1 A01 from TBA015 where len(rtrim(A01))=3 " & _
                        " and left(A01,1) in ('X','Y','Z') " & _
                        "  order by A01 desc"
                        cA15 = Fun_GetData(AdoConn1, mSql, False).Trim
                        If cA15.Trim = "" Then
                            cA15 = "X01"
                        Else
                            Dim cL, cR, cOK As String
                            cL = "" : cR = "" : cOK = ""
                            cL = Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Left(cA15, 1))
                            cR = Microsoft.VisualBasic.Right(cA15, 2)
                            If cR = "99" Then
                                cL = cL + 1
                                cR = "01"
                                cOK = cL & cR
                            Else
                                cOK = cL + cR + 1
                            End If
                            cL = Microsoft.VisualBasic.Left(cOK, 2)
                            cR = Microsoft.VisualBasic.Right(cOK, 2)
                            cOK = Microsoft.VisualBasic.Chr(cL) + cR
                            cA15 = cOK
                        End If
                        If Trim(cA15) = "" Then
                            Err.Description = "發生錯誤，無法建立。"
                            Err.Raise(1)
                        ElseIf cA15 = "Z99" Then
                            CardTBA015Code(cA15)
                        End If
                        cSql = "A01,C01,C02,C03,C04,C11,"
                        cSql = cSql & "C21,C22,C23,"
                        cSql = cSql & "C24,C31,C32,C33,C34,C35,"
                        cSql = cSql & "C36,C37,C38,C39,C40,C41,C42,C43,C44,C45,C46,C47,C48,C49"
                        mSql = " insert into TBA015 (" & cSql & ") values ("
                        mSql = mSql & SqlInsert(cA15, False) & ","
                        ' The short name is pub_抵扣 plus the ticket name, cut to 20 characters. The
                        ' long name also adds "-" and the line's service name, cut to 160. C02 is
                        ' fixed at -1.
                        mSql = mSql & SqlInsert(Microsoft.VisualBasic.Left(pub_抵扣 & TxtC01.Text.Trim, 20), False) & ","
                        mSql = mSql & SqlInsert(-1, True) & ","
                        mSql = mSql & SqlInsert(Microsoft.VisualBasic.Left(pub_抵扣 & TxtC01.Text.Trim & "-" & mydt.Rows(i).Item(3) & "", 160), False) & ","
                        mSql = mSql & SqlInsert("G", False) & ","
                        mSql = mSql & SqlInsert(netFile, False) & ","
                        mSql = mSql & SqlInsert(0, True) & ","
                        mSql = mSql & SqlInsert(0, True) & ","
                        mSql = mSql & SqlInsert(0, True) & ","
                        mSql = mSql & SqlInsert(0, True) & ","
                        mSql = mSql & SqlInsert(Cdays(), False) & ","
                        mSql = mSql & SqlInsert(Cdays(), False) & ","
                        mSql = mSql & SqlInsert(strUserName, False) & ","
                        mSql = mSql & SqlInsert("", False) & ","
                        mSql = mSql & SqlInsert("Y", False) & ","
                        mSql = mSql & String.Format("{0},", SqlInsert("0", True))
                        mSql = mSql & String.Format("{0},", SqlInsert("0", True))
                        mSql = mSql & String.Format("{0},", SqlInsert("0", True))
                        mSql = mSql & String.Format("{0},", SqlInsert("N", False))
                        mSql = mSql & String.Format("{0},", SqlInsert("N", False))
                        mSql = mSql & String.Format("{0},", SqlInsert("N", False))
                        mSql = mSql & String.Format("{0},", SqlInsert("0", True))
                        mSql = mSql & String.Format("{0},", SqlInsert("0", True))
                        mSql = mSql & String.Format("{0},", SqlInsert("0", True))
                        mSql = mSql & String.Format("{0},", SqlInsert("0", True))
                        mSql = mSql & String.Format("{0},", SqlInsert("", False))
                        mSql = mSql & String.Format("{0},", SqlInsert("", False))
                        mSql = mSql & String.Format("{0},", SqlInsert("", False))
                        mSql = mSql & String.Format("{0})", SqlInsert("", False))

                        AdoConn1.objCmd.CommandText = mSql
                        AdoConn1.objCmd.ExecuteNonQuery()
                        ' The new code is written into the line's A02, which the TBA153 loop below
                        ' requires, so only lines that got a deduction code here are saved.
                        mydt.Rows(i).Item(G2ColA02) = cA15

                        If Trim(cA15) = "" Then
                            Err.Description = "發生錯誤，無法建立。"
                            Err.Raise(1)
                        End If
                        iA15 = True
                    End If
                Next

                ' Checked after the inserts, so a failure rolls them back: member and VIP cards
                ' must have no service lines, while kinds A, B and F need at least one.
                Select Case ComboC17.SelectedValue
                    Case "C", "D" '會員卡 or 貴賓卡
                        If iA15 = True Then
                            Err.Description = "錯誤!!設定會員卡，貴賓卡不需輸入，服務項目。"
                            Err.Raise(1)
                        End If
                    Case "A", "B", "F"
                        If iA15 = False Then
                            Err.Description = "錯誤!!服務項目請選擇。"
                            Err.Raise(1)
                        End If
                End Select


                cSql = " A01,A02,A03,C01,C02,C03,C04"
                msg = ""

                Dim adVD As Double
                adVD = 0
                Dim iR As Integer
                iR = 1

                ' Lines with both a deduction and a service code become TBA153 rows. A non-numeric
                ' price or count is set to 0, and the count is rounded to a whole number first.
                For i As Integer = 0 To mydt.Rows.Count - 1
                    If Trim(mydt.Rows(i).Item(G2ColA02) & "") <> "" And Trim(mydt.Rows(i).Item(G2ColA03) & "") <> "" Then
                        If IsNumeric(mydt.Rows(i).Item(G2ColC01) & "") = False Then
                            mydt.Rows(i).Item(G2ColC01) = "0"
                        End If
                        If IsNumeric(mydt.Rows(i).Item(G2ColC02) & "") = False Then
                            mydt.Rows(i).Item(G2ColC02) = "0"
                        Else
                            mydt.Rows(i).Item(G2ColC02) = RoundS(mydt.Rows(i).Item(G2ColC02), 0)
                        End If
                        ' The running deductible total is price times count over the saved lines;
                        ' for example, 100 × 10 plus 50 × 4 gives 1200.
                        adVD = adVD + CDbl(mydt.Rows(i).Item(G2ColC01)) * CDbl(mydt.Rows(i).Item(G2ColC02))

                        mSql = " insert into TBA153 (" & cSql & ") values ("

                        mSql = mSql & SqlInsert(TxtA01.Text, False) & ","
                        mSql = mSql & SqlInsert(mydt.Rows(i).Item(G2ColA02) & "", False) & ","
                        mSql = mSql & SqlInsert(mydt.Rows(i).Item(G2ColA03) & "", False) & ","

                        mSql = mSql & SqlInsert(mydt.Rows(i).Item(G2ColC01), True) & ","
                        mSql = mSql & SqlInsert(mydt.Rows(i).Item(G2ColC02), True) & ","
                        ' Only the first character of the kind is stored, so A.次數 is saved as A.
                        mSql = mSql & String.Format("{0},", SqlInsert(Microsoft.VisualBasic.Left(mydt.Rows(i).Item(G2ColC03) & "", 1), False))
                        mSql = mSql & String.Format("{0})", SqlInsert((mydt.Rows(i).Item(G2ColC04) & ""), False))

                        ' The count check runs before the insert executes, so a line with count 0
                        ' or less raises an error before its row is written.
                        If IsNumeric(mydt.Rows(i).Item(G2ColC02)) = True Then
                            If mydt.Rows(i).Item(G2ColC02) <= 0 Then
                                Err.Description = "錯誤!!「" & Trim(mydt.Rows(i).Item(G2ColA03Name) & "") & "」可抵扣次數，必須至少大於 0。"
                                Err.Raise(1)
                            End If
                        End If
                        AdoConn1.objCmd.CommandText = mSql
                        AdoConn1.objCmd.ExecuteNonQuery()
                        iR = iR + 1
                    End If
                Next
                ' The sale amount must cover the total deductible value; an amount of 1000 against
                ' a total of 1200 fails, and the whole transaction is rolled back.
                If CDbl(TxtC04.Text) < adVD Then
                    Err.Description = "錯誤!!回數券可抵扣，" & vbCrLf & _
                        "計算後總額「入帳業績/次 * 抵扣次數」，超過販售金額。" & vbCrLf & _
                        "「販售金額」" & TxtC04.Text & "「回數券可抵扣總額」" & adVD
                    Err.Raise(1)
                End If
                ' A log entry with the ticket name is written only when PuC41 is Y.
                If PuC41 = "Y" Then
                    Call funLog("D", "", 0, 0, "A|" & TxtC01.Text.Trim, "", "", "", "", Nothing, "")
                End If

                Call Pub_Free_Sellp(AdoConn1)
                ' After the commit, the code is stored for gHelp and the form closes.
                AdoConn1.objCmd.Transaction.Commit()
                MsgBox_fw(fw("建立成功!!"), MsgBoxStyle.OkOnly, "")
                leR = True : aRv = TxtA01.Text
                Me.Close()
            Catch ex As Exception
                ' Rolls back every insert of this save, then raises again with the same
                ' description, so the outer Catch shows the message.
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Description = Err.Description
                Err.Raise(1)
            End Try
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub


    ''' <summary>
    ''' Supplies a TBA011 code outside the X/Y/Z series once that series is used up. It takes the
    ''' highest three-character code not starting with X, Y or Z that meets the Ft_Isnumeric
    ''' condition, starting at A01 if there is none. It steps the code the same way as above, so A99
    ''' becomes B01, and reaching W99 raises an error. Errors are raised again to the caller.
    ''' </summary>
    Private Function CardTBA011Code(ByRef cItem As String) As Boolean
        Dim mSql As String
        CardTBA011Code = False
        Try
            mSql = " select Top 1 A01 from TBA011 "
            mSql = mSql & " where len(rtrim(A01))=3"
            mSql = mSql & " and left(A01,1) not in ('X','Y','Z') "
            mSql = mSql & " and " & Ft_Isnumeric("A01", False)
            mSql = mSql & " order by A01 desc"
            cItem = Fun_GetData(AdoConn1, mSql, False).Trim

            If cItem.Trim = "" Then
                cItem = "A01"
            Else
                Dim cL, cR, cOK As String
                cL = "" : cR = "" : cOK = ""
                cL = Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Left(cItem, 1))
                cR = Microsoft.VisualBasic.Right(cItem, 2)
                If cR = "99" Then
                    cL = cL + 1
                    cR = "01"
                    cOK = cL & cR
                Else
                    cOK = cL + cR + 1
                End If
                cL = Microsoft.VisualBasic.Left(cOK, 2)
                cR = Microsoft.VisualBasic.Right(cOK, 2)
                cOK = Microsoft.VisualBasic.Chr(cL) + cR
                If cOK = "W99" Then
                    Err.Description = "「回數券」建立超過總數，請洽 " & PuMsgHand : Err.Raise(1)
                Else
                    cItem = cOK
                End If
            End If

            CardTBA011Code = True
        Catch ex As Exception
            CardTBA011Code = False
            Err.Description = Err.Description
            Err.Raise(1)
        End Try
    End Function
    ''' <summary>
    ''' Same scheme for TBA015 deduction codes, but without the Ft_Isnumeric condition: the highest
    ''' three-character code outside X, Y and Z plus one, starting at A01, and raising an error at
    ''' W99.
    ''' </summary>
    Private Function CardTBA015Code(ByRef cSale As String) As Boolean
        Dim mSql As String
        CardTBA015Code = False
        Try
            mSql = " select Top 1 A01 from TBA015 "
            mSql = mSql & " where len(rtrim(A01))=3"
            mSql = mSql & " and left(A01,1) not in ('X','Y','Z') "
            mSql = mSql & " order by A01 desc"
            cSale = Fun_GetData(AdoConn1, mSql, False).Trim

            If cSale.Trim = "" Then
                cSale = "A01"
            Else
                Dim cL, cR, cOK As String
                cL = "" : cR = "" : cOK = ""
                cL = Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Left(cSale, 1))
                cR = Microsoft.VisualBasic.Right(cSale, 2)
                If cR = "99" Then
                    cL = cL + 1
                    cR = "01"
                    cOK = cL & cR
                Else
                    cOK = cL + cR + 1
                End If
                cL = Microsoft.VisualBasic.Left(cOK, 2)
                cR = Microsoft.VisualBasic.Right(cOK, 2)
                cOK = Microsoft.VisualBasic.Chr(cL) + cR
                If cOK = "W99" Then
                    Err.Description = "「回數券」建立超過總數，請洽 " & PuMsgHand : Err.Raise(1)
                Else
                    cSale = cOK
                End If
            End If

            CardTBA015Code = True
        Catch ex As Exception
            CardTBA015Code = False
            Err.Description = Err.Description
            Err.Raise(1)
        End Try
    End Function
    ''' <summary>
    ''' Supplies a letter-prefixed TBA151 code after the numeric codes reach 999. It takes the
    ''' highest code meeting the Ft_Isnumeric condition, steps it as in Button1 (for example, A05
    ''' becomes A06 and A99 becomes B01) or starts at A01, and raises an error when the result is
    ''' Z99.
    ''' </summary>
    Private Function CardTBA151Code(ByRef cItem As String) As Boolean
        '回數券 TBA151
        Dim mSql As String
        CardTBA151Code = False
        Try
            mSql = " select Top 1 A01 from TBA151 "
            mSql = mSql & " where " & Ft_Isnumeric("A01", False)
            mSql = mSql & " order by A01 desc"
            cItem = Fun_GetData(AdoConn1, mSql, False).Trim

            If cItem.Trim = "" Then
                cItem = "A01"
            Else
                Dim cL, cR, cOK As String
                cL = "" : cR = "" : cOK = ""
                cL = Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Left(cItem, 1))
                cR = Microsoft.VisualBasic.Right(cItem, 2)
                If cR = "99" Then
                    cL = cL + 1
                    cR = "01"
                    cOK = cL & cR
                Else
                    cOK = cL + cR + 1
                End If
                cL = Microsoft.VisualBasic.Left(cOK, 2)
                cR = Microsoft.VisualBasic.Right(cOK, 2)
                cOK = Microsoft.VisualBasic.Chr(cL) + cR
                cItem = cOK
            End If
            If cItem = "Z99" Then
                Err.Description = "「回數券」建立超過總數，請洽 " & PuMsgHand : Err.Raise(1)
            End If
            CardTBA151Code = True
        Catch ex As Exception
            CardTBA151Code = False
            Err.Description = Err.Description
            Err.Raise(1)
        End Try

    End Function
    ''' <summary>
    ''' Adds price times count for each line with a non-zero price into re1, which the caller sets
    ''' to 0 first. For example, lines of 100 × 10 and 50 × 4 give 1200.
    ''' </summary>
    Private Sub count_all(ByRef re1 As Double)
        For i As Integer = 0 To mydt.Rows.Count - 1
            If CDBL_X(mydt.Rows(i).Item(G2ColC01)) <> 0 Then
                re1 = re1 + CDBL_X(mydt.Rows(i).Item(G2ColC01)) * (mydt.Rows(i).Item(G2ColC02))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Names the ticket from one line: in W mode its service name, in T mode its pickup item name,
    ''' plus the suffix 券. With no lines it leaves the name as it is.
    ''' </summary>
    Private Sub dim_name(Optional ByVal index1 As Integer = 0)
        If mydt.Rows.Count = 0 Then Exit Sub
        If ComboBoxTYPE.SelectedValue = "W" Then
            TxtC01.Text = mydt.Rows(index1).Item(G2ColA03Name).ToString & "券"
        Else
            TxtC01.Text = mydt.Rows(index1).Item(G2ColC04Name).ToString & "券"
        End If
    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        ' Explains the monthly option: on the chosen day of each month a purchase is made for the
        ' customer, deducting from their count or pickup ticket.
        MsgBox_fw(fw("可設定每月的某一日，固定讓顧客進行消費，" & strNewLine2 & "並扣除顧客所擁有的回數券(提貨券)"), MsgBoxStyle.OkOnly, "")
    End Sub
End Class
