''' <summary>
''' A modal lookup dialog for bank transaction rows from TBB159, joined to TBA106 on C04 and TBA166
''' on C05. gHelp builds the SELECT list into myHand, fills the grid for a date window around today,
''' and then blocks in ShowDialog. Button1_Click adds its filter clauses after that same myHand, so
''' gHelp must run before any search. A double-click on a row sets lReturn and closes the dialog.
''' gHelp then copies that row's columns into aRet, and the last applied filters into aSelFlag.
''' </summary>
Public Class frmBankTranSactionQuest
    ''' <summary>
    ''' lReturn is the result of gHelp. Only a double-click on a data row sets it to True.
    ''' </summary>
    Private lReturn As Boolean = False, aReturn() As String
    Private cRDayL, cRDayR, strKW, cRStore As String, mydt As New DataTable, myHand As String = ""
    ''' <summary>
    ''' These fields hold the filters of the last search that found rows, or the defaults set in
    ''' Load. gHelp hands them back through aSelFlag.
    ''' </summary>
    Private strTxtC01L As String = "", strTxtC01R As String = "", strComboC04 As String = "", strComboC05 As String = ""
    Private strComboC06 As String = "", strComboC12 As String = "", strLike As String = ""

    ''' <summary>
    ''' aRet is filled from index 1. If UBound(aRet) is 6, Ncnt runs 0 to 5 and writes aRet(1) to
    ''' aRet(6) from grid columns 0 to 5. aSelFlag needs indices 2 through 8.
    ''' </summary>
    Public Function gHelp(ByVal cHname As String, ByRef aRet() As String, ByRef aSelFlag() As String) As Boolean
        Try
            mydt.Clear()
            Dim Ncnt As Integer, mStr As String
            mStr = ""
            ' The window runs from 31 days before Cdays() to 30 days after it. Load sets the same
            ' values again when ShowDialog runs it.
            TxtC01L.Text = Fun_Days.FormatDay(DateAdd(DateInterval.Day, -31, CDate(Fun_Days.Cdays())), "yyyy/MM/dd")
            TxtC01R.Text = Fun_Days.FormatDay(DateAdd(DateInterval.Day, 30, CDate(Fun_Days.Cdays())), "yyyy/MM/dd")

            myHand = "Select a.A01,a.C01,b.C01 as C04N,c.C01 as C05N"
            ' The C06 codes A to D go to nested Ft_IIF calls with their labels. The E label from
            ' Load's list is passed as the last argument.
            myHand += "," & Ft_IIF("a.C06='A'", "'提出'", Ft_IIF("a.C06='B'", "'存入'", Ft_IIF("a.C06='C'", "'利息收入'", Ft_IIF("a.C06='D'", "'利息支出'", "'手續費'")))) & " as C06"
            myHand += ",a.C10"
            mStr = myHand
            mStr += " From ((TBB159 as a  "
            mStr += " inner join TBA106 as b on a.C04=b.A01)  "
            mStr += " inner join TBA166 as c on a.C05=c.A01) "
            mStr += " where 1=1"
            ' Dates are compared as text, so the yyyy/MM/dd format keeps text order the same as
            ' date order. Single quotes are doubled before the values go into the SQL.
            mStr += " and a.C01 between '" & Replace(Me.TxtC01L.Text.Trim, "'", "''") & "' and '" & Replace(TxtC01R.Text.Trim, "'", "''") & "' "
            mStr += " order by a.A01 desc,a.C01 desc"

            AdoConn1.objCmd.CommandText = mStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            ' Setting A01 as the primary key throws if the result has duplicate A01 values. That
            ' exception ends in the Catch block.
            mydt.PrimaryKey = New DataColumn() {mydt.Columns("A01")}
            myRS.DataSource = mydt
            myRS.ResetBindings(False)

            DataGridView1.Width = Me.Width - 10
            DataGridView1.Height = Me.Height - DataGridView1.Top - 35
            DataGridView1.DataSource = myRS.DataSource
            DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor

            With DataGridView1
                ' The header order follows the select list: A01, C01, C04N, C05N, C06, C10. Only
                ' column 5 (C10) gets the numeric format.
                .Columns(0).HeaderText = "往來編號"
                .Columns(1).HeaderText = "日期"
                .Columns(2).HeaderText = "據點名稱"
                .Columns(3).HeaderText = "銀行名稱"
                .Columns(4).HeaderText = "往來分類"
                .Columns(5).HeaderText = "金額"
                For Ncnt = 0 To .ColumnCount - 1
                    .Columns(Ncnt).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    If Ncnt = 5 Then .Columns(Ncnt).DefaultCellStyle.Format = PubNumericGrid
                Next
                If .Tag = "" Then fw_gridhand(DataGridView1)
            End With
            ' ShowDialog blocks until the form closes. The Load event runs here, after the first
            ' query has already filled the grid.
            ShowDialog()
            If lReturn = True Then
                For Ncnt = 0 To UBound(aRet) - 1
                    aRet(Ncnt + 1) = myRS.Current(Ncnt) & ""
                Next
                aSelFlag(2) = strTxtC01L
                aSelFlag(3) = strTxtC01R
                aSelFlag(4) = strComboC04 & ""
                aSelFlag(5) = strComboC05 & ""
                aSelFlag(6) = strComboC06 & ""
                aSelFlag(7) = strComboC12 & ""
                aSelFlag(8) = strLike
            End If

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' On every path, Finally disposes both the table and the form itself.
            mydt.Dispose()
            MyBase.Dispose()
        End Try
        Return lReturn
    End Function

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Clicks do nothing on an empty grid. A header double-click (RowIndex -1) closes the
        ' dialog without a selection.
        If DataGridView1.RowCount > 0 Then
            If e.RowIndex >= 0 Then
                myRS.Position = e.RowIndex
                lReturn = True
            End If
            Me.Close()
        End If
    End Sub

    Private Sub frmBankTranSactionQuest_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        Call SetFontSize(Me)

        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & Me.Text
        ImeSet(Me, "TextBox", System.Windows.Forms.ImeMode.OnHalf, "", System.Windows.Forms.ImeMode.Disable)
        TxtC01L.Text = Fun_Days.FormatDay(DateAdd(DateInterval.Day, -31, CDate(Fun_Days.Cdays())), "yyyy/MM/dd")
        TxtC01R.Text = Fun_Days.FormatDay(DateAdd(DateInterval.Day, 30, CDate(Fun_Days.Cdays())), "yyyy/MM/dd")

        Fun_Days.ComboLists(ComboC04, fun_ComboTSQL.fun_ComboWarehouseTSQL(""), "add", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        Fun_Days.ComboLists(ComboC05, "select A01 as cNO,rtrim(C01)+' '+C02 as cText from TBA166 order by A01", "不區分", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

        ' An empty value means no filter on C06. Codes A to E are the ones gHelp labels and
        ' Button1_Click filters on.
        Dim aryJValue(5) As String, aryJText(5) As String
        aryJValue(0) = "" : aryJText(0) = "不區分"
        aryJValue(1) = "A" : aryJText(1) = "提出"
        aryJValue(2) = "B" : aryJText(2) = "存入"
        aryJValue(3) = "C" : aryJText(3) = "利息收入"
        aryJValue(4) = "D" : aryJText(4) = "利息支出"
        aryJValue(5) = "E" : aryJText(5) = "手續費"

        Fun_Days.ComboListsNotDB(ComboC06, aryJValue, aryJText)
        ComboC06.SelectedValue = ""

        ' ReDim reuses the arrays for the C12 list. "X" is a marker that Button1_Click turns into
        ' a test for an empty C12.
        ReDim aryJValue(5) : ReDim aryJText(5)
        aryJValue(0) = "" : aryJText(0) = "不區分"
        aryJValue(1) = "X" : aryJText(1) = "手動輸入"
        aryJValue(2) = Fun_Days.AdoConn1.puACC_InCode_整批收款 : aryJText(2) = "整批收款"
        aryJValue(3) = Fun_Days.AdoConn1.puACC_InCode_整批付款 : aryJText(3) = "整批付款"
        aryJValue(4) = Fun_Days.AdoConn1.puACC_InCode_應收票據 : aryJText(4) = "應收票據"
        aryJValue(5) = Fun_Days.AdoConn1.puACC_InCode_應付票據 : aryJText(5) = "應付票據"

        Fun_Days.ComboListsNotDB(ComboC12, aryJValue, aryJText)
        ComboC12.SelectedValue = ""

        ComboC12.BackColor = Fun_Days.UnLockColor
        TxtC01L.BackColor = Fun_Days.SelectColor
        TxtC01R.BackColor = Fun_Days.SelectColor
        txtKW.BackColor = Fun_Days.UnLockColor

        ' These defaults are what gHelp returns if the user picks a row without ever searching.
        strTxtC01L = TxtC01L.Text
        strTxtC01R = TxtC01R.Text
        strComboC04 = ""
        strComboC05 = ""
        strComboC06 = ""
        strComboC12 = ""
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Not chk_PW_W(txtKW) Then MsgBox_fw(fw("輸入關鍵字不得小於2個字"), MsgBoxStyle.OkOnly, "") : Exit Sub

        Dim psSql As String, mSql As String
        Dim dr As String

        ' This probe selects TOP 1 A01 with the same FROM and WHERE text. ExecuteScalar returns
        ' Nothing when no row matches, so the grid and the saved filters stay as they were.
        mSql = " Select top 1 a.A01"
        psSql = " From ((TBB159 a"
        psSql += " inner join TBA106 as b on a.C04=b.A01)"
        psSql += " inner join TBA166 as c on a.C05=c.A01)"
        psSql += " Where 1=1 "
        psSql += " and a.C01 between '" & Replace(Me.TxtC01L.Text.Trim, "'", "''") & "' and '" & Replace(TxtC01R.Text.Trim, "'", "''") & "' "

        ' A combo whose SelectedValue is an empty string adds no clause for its column.
        If ComboC04.SelectedValue <> "" Then psSql += " and a.C04='" & Replace(ComboC04.SelectedValue, "'", "''") & "' "
        If ComboC05.SelectedValue <> "" Then psSql += " and a.C05='" & Replace(ComboC05.SelectedValue, "'", "''") & "' "
        If ComboC06.SelectedValue <> "" Then psSql += " and a.C06='" & Replace(ComboC06.SelectedValue, "'", "''") & "' "

        ' "X" matches rows whose C12 is empty. Any other non-blank value must equal C12 exactly.
        If Trim(ComboC12.SelectedValue) <> "" Then
            If Trim(ComboC12.SelectedValue) = "X" Then
                psSql += " and a.C12=''"
            Else
                psSql += " and a.C12='" & Replace(ComboC12.SelectedValue, "'", "''") & "'"
            End If
        End If

        ' The two Ft_Like fragments are wrapped in one pair of parentheses, so the keyword matches
        ' C08 or C19 without breaking the AND chain.
        If txtKW.Text.Trim <> "" Then
            psSql += Ft_Like(" And(", "a.C08", txtKW.Text)
            psSql += Ft_Like("or", "a.C19", txtKW.Text) & ")"
        End If
        psSql += " order by a.A01 desc,a.C01 desc  "

        AdoConn1.objCmd.CommandText = mSql & psSql
        dr = AdoConn1.objCmd.ExecuteScalar()

        If dr Is Nothing Then
            MsgBox_fw(LanguageText(1297, ""), MsgBoxStyle.OkOnly, LanguageText(1298, ""))
            Exit Sub
        End If

        ' The filters are saved only after the probe has found a row.
        strTxtC01L = TxtC01L.Text
        strTxtC01R = TxtC01R.Text
        strComboC04 = ComboC04.SelectedValue & ""
        strComboC05 = ComboC05.SelectedValue & ""
        strComboC06 = ComboC06.SelectedValue & ""
        strComboC12 = ComboC12.SelectedValue & ""
        strLike = txtKW.Text.Trim

        mydt.Clear()

        ' Putting myHand before the same psSql keeps the grid's columns and headers in the layout
        ' set by gHelp.
        mSql = myHand
        AdoConn1.objCmd.CommandText = mSql & psSql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt)
        myRS.DataSource = mydt
        myRS.ResetBindings(False)

    End Sub

    Private Sub TxtC01L_DoubleClick(sender As Object, e As EventArgs) Handles TxtC01L.DoubleClick
        If TxtC01L.ReadOnly = False Then TxtC01L.Text = ShowHelp.SelectDate(TxtC01L.Text, "", False, False, False)
    End Sub

    Private Sub TxtC01R_DoubleClick(sender As Object, e As EventArgs) Handles TxtC01R.DoubleClick
        If TxtC01R.ReadOnly = False Then TxtC01R.Text = ShowHelp.SelectDate(TxtC01R.Text, "", False, False, False)
    End Sub

    Private Sub txtKW_TextChanged(sender As Object, e As EventArgs) Handles txtKW.TextChanged
        ' Any change to the keyword overwrites the date fields. An empty keyword sets 2 months
        ' before and after Cdays(). A non-empty one reaches back 24 months and forward to
        ' 2099/12/31.
        If txtKW.Text.Trim = "" Then
            TxtC01L.Text = Fun_Days.FormatDay(DateAdd(DateInterval.Month, -2, CDate(Fun_Days.Cdays())), "yyyy/MM/dd")
            TxtC01R.Text = Fun_Days.FormatDay(DateAdd(DateInterval.Month, 2, CDate(Fun_Days.Cdays())), "yyyy/MM/dd")
        Else
            TxtC01L.Text = Fun_Days.FormatDay(DateAdd(DateInterval.Month, -24, CDate(Fun_Days.Cdays())), "yyyy/MM/dd")
            TxtC01R.Text = "2099/12/31"
        End If
    End Sub

    Private Sub txtKW_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtKW.KeyPress
        If txtKW.Text.Trim <> "" Then
            ' Enter runs the search only when the keyword box holds non-blank text.
            If e.KeyChar = Chr(13) Then
                Call Button1_Click(Button1, System.EventArgs.Empty)
            End If
        End If
    End Sub

End Class
