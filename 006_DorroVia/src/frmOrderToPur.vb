''' <summary>
''' Lists open customer orders for a warehouse, a date range and an optional keyword, lets the user
''' tick them, and turns the ticked orders into purchase orders. ShowGrid fills mydt from TBB009L
''' joined to TBB011L, keys it on A01 and binds it through myRS to DataGridView1. Clicking column 0
''' toggles an SValue flag of "V" on the row found by that key. btnOut2 joins every flagged A01 into
''' one list and passes it to fun_orderTopurchase, together with the site, date, supplier and
''' purchaser entered on panOut. Button1 and Button2 open and close that panel, and the grid is
''' locked while it is open. gHelp shows the form modally and then disposes it.
''' </summary>
Public Class frmOrderToPur
    ''' <summary>
    ''' Copied to the caller's ByReID by gHelp once the dialog closes.
    ''' </summary>
    Dim myReID As String
    Dim lReturn As Boolean = False
    ''' <summary>
    ''' Query result from ShowGrid: one row per order keyed on A01, with SValue holding "V" when the
    ''' row is ticked and otherwise a blank.
    ''' </summary>
    Dim mydt As New DataTable
    Dim sdtR1 As New DataTable
    Public Function gHelp(ByVal cHname As String, ByRef ByReID As String) As Boolean
        Try
            ' Reset before the dialog runs, so the value returned reflects only this showing.
            lReturn = False
            ShowDialog()
            ByReID = myReID
        Catch ex As Exception

        Finally
            ' Runs even when ShowDialog throws, so the form is released in every case; the
            ' instance cannot be shown again after gHelp.
            Dispose()
        End Try
        Return lReturn
    End Function
    Private Sub frmReturnSaleALL_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Icon = MBastIn.AppFromIcon()
        Fun_frmAuto.SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & fw("訂單轉採購單")
        ' The default query window runs from 31 days before Cdays to 30 days after it, which is 61
        ' days wide.
        TxtC53L.Text = FormatDay(DateAdd(DateInterval.Day, -31, Cdays), "yyyy/MM/dd")
        TxtC53R.Text = FormatDay(DateAdd(DateInterval.Day, 30, Cdays), "yyyy/MM/dd")
        ' The planned purchase date defaults to Cdays and is sent unchanged to the conversion
        ' unless the user picks another.
        TxtBackDay.Text = Cdays
        ' ComboC63 filters the order query using the "B" warehouse list, while ComboC09 holds the
        ' full list and supplies the purchase site for the conversion.
        ComboLists(ComboC63, fun_ComboTSQL.fun_ComboWarehouseTSQL("B"))
        ComboC63.SelectedValue = PuWarehouse


        ComboLists(ComboC09, fun_ComboTSQL.fun_ComboWarehouseTSQL(""))
        ComboC09.SelectedValue = PuWarehouse

        ' When PuC109 is "B", both combos are hidden but keep PuWarehouse as their value, so the
        ' query and the conversion still use it.
        If PuC109 = "B" Then
            ComboC09.Visible = False
            LabC18.Visible = False
            ComboC63.Visible = False
            LabC63.Visible = False
        End If

        ' Otherwise the query warehouse can be changed only when PuWarehouseNoLock allows it.
        If PuC109 <> "B" Then
            ComboC63.Enabled = PuWarehouseNoLock
        End If
        ComboC63.BackColor = UnLockColor

        TxtC53L.BackColor = SelectColor
        TxtC53R.BackColor = SelectColor
        TxtBackDay.BackColor = SelectColor
        TxtC02.BackColor = SelectColor
        TxtC08.BackColor = SelectColor
        txtKW.BackColor = UnLockColor
        ImeSet(Me)
        If myRS.Count <= 0 Then
            LKC02.Text = ""
        End If
        ' Overwrites the label with the TBA006 name whose A01 matches the current supplier code
        ' text.
        LKC02.Text = Fun_GetData(AdoConn1, " select C02 From TBA006 Where A01=" & SqlInsert(TxtC02.Text) & "")
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Try
            ShowGrid()
        Catch ex As Exception
            ShowMsg(Me, ex)
        End Try
    End Sub

    Private Sub TxtC01L_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC53L.DoubleClick
        TxtC53L.Text = ShowHelp.SelectDate(TxtC53L.Text)
    End Sub

    Private Sub TxtC01R_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC53R.DoubleClick
        TxtC53R.Text = ShowHelp.SelectDate(TxtC53R.Text)
    End Sub
    Private Sub TxtBackDay_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBackDay.Click
        TxtBackDay.Text = ShowHelp.SelectDate(TxtBackDay.Text)
    End Sub
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Both guards stop the key lookup from running before any query has filled the grid.
        If DataGridView1.Rows.Count <= 0 Then Exit Sub
        If mydt.Rows.Count <= 0 Then Exit Sub
        Dim strKey As String = ""
        If e.RowIndex >= 0 Then '不是標題列 <0 為標題列
            ' Grid column 1 is A01, so the table row is found through the primary key that
            ' ShowGrid sets, not through the grid row index.
            strKey = DataGridView1.Rows(e.RowIndex).Cells(1).Value
            myRS.Position = mydt.Rows.IndexOf(mydt.Rows.Find(New Object() {strKey}))

            Select Case e.ColumnIndex
                Case 0
                    ' Toggles between "V" and empty; btnOut2 later picks up only rows equal to
                    ' "V", and the fore colours mirror the state.
                    If mydt.Rows(myRS.Position)("SValue") = "V" Then
                        mydt.Rows(myRS.Position)("SValue") = ""
                        DataGridView1.Rows(e.RowIndex).DefaultCellStyle.ForeColor = GridUnSelectColor
                        DataGridView1.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = GridUnSelectColor
                    Else
                        mydt.Rows(myRS.Position)("SValue") = "V"
                        DataGridView1.Rows(e.RowIndex).DefaultCellStyle.ForeColor = GridSelectColor
                        DataGridView1.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = GridSelectColor
                    End If
                Case 1
                    Try
                        Dim strSQL As String = String.Format("select C45 from TBB009L where A01={0}", SqlInsert(strKey))

                        ' The order detail form opens only when the TBB009L row has a non-blank
                        ' C45; otherwise the raised error goes to the Catch below and ShowMsg
                        ' shows it.
                        If Fun_GetData(AdoConn1, strSQL).Trim = "" Then
                            Err.Description = fw("無訂單資料可供查詢。")
                            Err.Raise(1)
                            Exit Sub
                        End If
                        Dim frm As New frmCustOrder
                        frm.gHelp(strKey, True)
                        frm.Close()

                    Catch ex As Exception
                        ShowMsg(Me, ex)
                    End Try
                Case Else

            End Select
        End If
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        '[B.轉採購單]
        If mydt.Rows.Count <= 0 Then Exit Sub
        ' Opening the panel disables the grid so the ticks cannot change while conversion data is
        ' entered; closing it clears the supplier and purchaser fields.
        If panOut.Visible = False Then
            panOut.Visible = True
            DataGridView1.Enabled = False
        Else
            panOut.Visible = False
            DataGridView1.Enabled = True
            TxtC02.Text = ""
            TxtC08.Text = ""
            LKC02.Text = ""
            LabC08.Text = ""

        End If
    End Sub
    Private Sub btnOut2_Click(sender As System.Object, e As System.EventArgs) Handles btnOut2.Click
        '[B.轉採購單]
        Dim sbt As New System.Text.StringBuilder
        Dim strMsg As String = ""
        Try
            ' Each Err.Raise here jumps to the outer Catch, which shows Err.Description through
            ' ShowMsg and skips the conversion.
            If mydt.Rows.Count <= 0 Then
                Err.Description = "請先查詢!!" & vbCrLf2 & "需要處理的訂單"
                Err.Raise(1)
            End If
            ' The filter is used only to count ticked rows; it is cleared on both paths so the
            ' grid goes back to showing every row.
            mydt.DefaultView.RowFilter = " SValue='V'"
            If mydt.DefaultView.Count <= 0 Then
                mydt.DefaultView.RowFilter = ""
                Err.Description = "請選擇!!" & vbCrLf2 & "需要轉採購單的訂單"
                Err.Raise(1)
            End If
            mydt.DefaultView.RowFilter = ""
            Dim strA01Select As String = ""
            ' Builds a comma list of ticked keys, each passed through SqlInsert; for flags "V",
            ' "", "V" it yields two entries with one comma, and the first entry has no leading
            ' comma.
            For rowidx As Integer = 0 To mydt.Rows.Count - 1

                If mydt.Rows(rowidx)("SValue") & "" = "V" Then
                    If strA01Select.Trim <> "" Then
                        strA01Select &= String.Format(",{0}", SqlInsert(mydt.Rows(rowidx)("A01")))
                    Else
                        strA01Select &= String.Format("{0}", SqlInsert(mydt.Rows(rowidx)("A01")))
                    End If
                End If
            Next
            '採購據點
            Dim ordC109 As String = Fun_App10.Trim(ComboC09.SelectedValue)
            '預計採購日
            Dim ordC02 As String = Fun_App10.Trim(TxtBackDay.Text)
            '廠商
            Dim ordC03 As String = Fun_App10.Trim(TxtC02.Text)
            '採購人員
            Dim orgC08 As String = Fun_App10.Trim(TxtC08.Text)

            Dim strRetName As String = ""
            ' A False return carries its reason in strMsg, which becomes the error shown to the
            ' user.
            If fun_orderTopurchase(AdoConn1, strA01Select, ordC109, ordC02, ordC03, orgC08, strRetName, strMsg) = False Then
                Err.Description = strMsg
                Err.Raise(1)
            End If

            MsgBox_fw(fw("選取資料已轉採購單。"), MsgBoxStyle.OkOnly, "")

            ' On success the panel inputs are cleared and the grid is queried again; errors from
            ' that refresh are swallowed so the success message is the last thing shown.
            TxtC02.Text = ""
            TxtC08.Text = ""
            LKC02.Text = ""
            LabC08.Text = ""
            Try
                panOut.Visible = False
                DataGridView1.Enabled = True
                ShowGrid()
            Catch ex As Exception

            End Try

        Catch ex As Exception
            ShowMsg(Me, ex)
        End Try
    End Sub
    Private Sub ShowGrid()
        ' Selects orders with C45 '1' and an empty C91 for the chosen warehouse. DISTINCT
        ' collapses the repeats the inner join with TBB011L can produce, and SValue starts as a
        ' single space, so no row is ticked.
        Dim sbt As New System.Text.StringBuilder
        sbt.Clear()
        sbt.AppendLine("Select distinct ' ' as SValue ,a.A01 as A01,a.C01 as 日期,")
        sbt.AppendLine("a.C15 as 總金額,a.C03 as 備註")
        sbt.AppendLine("from (((TBB011L d inner join TBB009L a on d.A01=a.A01)")
        sbt.AppendLine("left join TBA007 b on a.C05=b.a01)")
        sbt.AppendLine("left join TBA037 c on a.C04=c.A01)")
        sbt.AppendLine("where a.C45='1' and a.C91=''")
        sbt.AppendLine(String.Format("and a.C63={0}", SqlInsert(ComboC63.SelectedValue)))
        ' Dates are compared as the yyyy/MM/dd text from the two boxes, so the bounds include both
        ' ends.
        sbt.AppendLine(String.Format("and a.C01 between {0} and {1}", SqlInsert(TxtC53L.Text), SqlInsert(TxtC53R.Text)))

        ' The keyword terms are ORed inside one bracket opened by "And(" and closed after the last
        ' term, so they narrow the base filter as a single condition.
        If txtKW.Text.Trim <> "" Then
            sbt.AppendLine(MLogin.Ft_Like("And(", "c.C02", txtKW.Text))
            sbt.AppendLine(MLogin.Ft_Like("or", "c.C03", txtKW.Text))
            sbt.AppendLine(MLogin.Ft_Like("or", "c.C07", txtKW.Text))
            sbt.AppendLine(MLogin.Ft_Like("or", "c.C08", txtKW.Text))
            sbt.AppendLine(MLogin.Ft_Like("or", "c.C09", txtKW.Text))
            sbt.AppendLine(MLogin.Ft_Like("or", "a.A01", txtKW.Text))
            sbt.AppendLine(MLogin.Ft_Like("or", "a.C03", txtKW.Text) & ")")
        End If
        sbt.AppendLine(" order by a.A01 desc ")

        ' Clear keeps the columns, so the refill reuses the schema; the key set after Fill is what
        ' the Find in CellClick relies on.
        mydt.Clear()
        AdoConn1.objCmd.CommandText = sbt.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt)
        mydt.PrimaryKey = {mydt.Columns("A01")}
        myRS.DataSource = mydt
        myRS.ResetBindings(False)
        DataGridView1.DataSource = myRS.DataSource

        With DataGridView1
            ' The empty Tag marks the first fill, so headers and alignment are set only once per
            ' form.
            If .Tag = "" Then
                .Tag = "1"
                .Columns(0).HeaderText = fw("選取")
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(1).HeaderText = fw("訂單")
                .Columns(2).HeaderText = fw("訂單日期")
                .Columns(3).HeaderText = fw("總金額")

                .Columns(4).HeaderText = fw("備註")

            End If

            Dim intW As Integer = Int((DataGridView1.Width - 55) / 7)
            .RowHeadersWidth = 25

            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells


            For jj As Integer = 0 To .ColumnCount - 1
                .Columns(jj).SortMode = DataGridViewColumnSortMode.NotSortable

                ' Column 3 is the total amount, shown with PubNumericGrid and right aligned.
                If jj = 3 Then
                    .Columns(jj).DefaultCellStyle.Format = PubNumericGrid
                    .Columns(jj).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
            Next
        End With
    End Sub

    Private Sub txtKW_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtKW.KeyPress
        '關鍵字 Label3 txtKW
        If txtKW.Text.Trim <> "" Then
            ' Enter runs the same query as the search button, but only when a keyword has been
            ' typed.
            If e.KeyChar = Chr(13) Then
                '查詢 Button3
                Button3_Click(Button3, EventArgs.Empty)
            End If
        End If
    End Sub

    Private Sub TxtC02_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC02.KeyPress
        If e.KeyChar = Chr(13) Then
            getC02Data(TxtC02.Text.Trim)
        End If
    End Sub
    ''' <summary>
    ''' Takes the first TBA006 row whose A01, C01 or C02 matches the text. A match replaces both
    ''' code and name; no match clears only the name and leaves the typed code.
    ''' </summary>
    Private Sub getC02Data(strKW As String)
        Dim dat As New DataTable
        Dim strSQL As String = ""
        strSQL = "select top 1 a.A01,a.C02 from  TBA006 a  where "
        strSQL &= MLogin.Ft_Like("", "a.A01", strKW)
        strSQL &= MLogin.Ft_Like("or", "a.C01", strKW)
        strSQL &= MLogin.Ft_Like("or", "a.C02", strKW)
        If Fun_GetData(AdoConn1, strSQL, dat) Then
            If Not dat Is Nothing Then
                If dat.Rows.Count > 0 Then
                    TxtC02.Text = dat.Rows(0)(0).ToString
                    LKC02.Text = dat.Rows(0)(1).ToString
                Else
                    LKC02.Text = ""
                End If
            End If
        End If
    End Sub
    Private Sub TxtC02_Click(sender As Object, e As System.EventArgs) Handles TxtC02.Click
        ' Click opens the picker only when puC9001 is "A", and DoubleClick only when it is not, so
        ' exactly one of the two handlers acts.
        If puC9001 <> "A" Then
            Exit Sub
        End If
        If TxtC02.ReadOnly Then
            Exit Sub
        End If

        Dim nColumn() As String = Nothing
        Dim nWidth() As Double = Nothing
        Dim xField() As String = Nothing
        Dim xRetField() As String = Nothing
        Dim xSql5 As String = ""
        Dim xSql6 As String = ""
        xSql5 = LanguageText("1298", "")
        ' The arrays are sized 0 to 3 and filled from index 1; index 1 of the result is the code
        ' and index 3 is the label text.
        ReDim nColumn(3)
        ReDim nWidth(3)
        ReDim xField(3)
        ReDim xRetField(3)
        nColumn(1) = fw("代碼")
        nWidth(1) = "1"
        nColumn(2) = fw("名稱")
        nWidth(2) = "1"
        nColumn(3) = fw("簡稱")
        nWidth(3) = "1"

        xSql6 = " Select  a.A01,a.C01,a.C02 "
        xSql6 &= " From TBA006 a Where 1=1  and a.C19='A' "
        xSql6 &= " order by a.A01  "
        If frmSupplierQuest.gHelp(xSql5, xSql6, nColumn, nWidth, xField, xRetField, "A", False) Then
            TxtC02.Text = xField(1)
            LKC02.Text = xField(3)

        Else
            ' A cancelled picker clears both code and name rather than keeping the old pair.
            TxtC02.Text = ""
            LKC02.Text = ""
        End If

    End Sub
    Private Sub TxtC02_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC02.DoubleClick
        If puC9001 = "A" Then
            Exit Sub
        End If
        If TxtC02.ReadOnly Then
            Exit Sub
        End If

        Dim nColumn() As String = Nothing
        Dim nWidth() As Double = Nothing
        Dim xField() As String = Nothing
        Dim xRetField() As String = Nothing
        Dim xSql5 As String = ""
        Dim xSql6 As String = ""
        xSql5 = LanguageText("1298", "")
        ReDim nColumn(3)
        ReDim nWidth(3)
        ReDim xField(3)
        ReDim xRetField(3)
        nColumn(1) = fw("代碼")
        nWidth(1) = "1"
        nColumn(2) = fw("名稱")
        nWidth(2) = "1"
        nColumn(3) = fw("簡稱")
        nWidth(3) = "1"

        xSql6 = " Select  a.A01,a.C01,a.C02 "
        xSql6 &= " From TBA006 a Where 1=1  and a.C19='A' "
        xSql6 &= " order by a.A01  "
        If frmSupplierQuest.gHelp(xSql5, xSql6, nColumn, nWidth, xField, xRetField, "A", False) Then
            TxtC02.Text = xField(1)
            LKC02.Text = xField(3)
        Else
            TxtC02.Text = ""
            LKC02.Text = ""
        End If
    End Sub
    Private Sub LKC02_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC02.LinkClicked
        Dim xFrm As New frmSupplier
        xFrm.Owner = Me
        ' Opens the supplier form modally, owned by this form.
        xFrm.ShowDialog()
    End Sub

    Private Sub Button2_Click_1(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Same close-and-clear as the second branch of Button1, which unlocks the grid again.
        panOut.Visible = False
        DataGridView1.Enabled = True
        TxtC02.Text = ""
        TxtC08.Text = ""
        LKC02.Text = ""
        LabC08.Text = ""
    End Sub

    Private Sub TxtC08_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC08.DoubleClick
        If TxtC08.ReadOnly Then Exit Sub

        ' A non-blank result holds code and name separated by "|_|"; a blank result means nothing
        ' was chosen and the fields stay as they are.
        Dim retData As String = ShowHelp.GetHelp("1", "COL2", "", "", "", "", True, ComboC09)
        If retData.Trim <> "" Then
            Dim objs() As String = Split(retData, "|_|")
            TxtC08.Text = objs(0)
            LabC08.Text = objs(1)
        End If

    End Sub

    Private Sub TxtC08_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtC08.KeyUp
        ' Any keystroke clears the purchaser name so it cannot stay paired with a code the user
        ' has since changed.
        LabC08.Text = ""
    End Sub
End Class
