''' <summary>
''' A modal picker over TBB162 records: gHelp fills a grid from a caller-supplied query, shows the
''' form, and on a row pick copies that row's cells and the last recorded filter values back into
''' the caller's arrays. The Load handler builds the three filter combos and the date range and
''' records their starting values. Button1 re-queries with the current filters and records them
''' again only when at least one row matches. lReturn is set only by a double-click on a row, and it
''' decides whether gHelp copies anything back.
''' </summary>
Public Class frmBillspayableQuest

    Dim lReturn As Boolean = False, aReturn() As String, cRDayL As String, cRDayR As String, strKW As String
    Dim cRStore As String
    ''' <summary>
    ''' Shared by gHelp's first fill and Button1's refill, each cleared beforehand; gHelp's Finally
    ''' disposes it.
    ''' </summary>
    Dim mydt As New DataTable

    Dim my起始日期 As String = "", my終止日期 As String = "", my目前狀況 As String = "", my倉庫代號 As String = "", my開票銀行 As String = ""
    ''' <summary>
    ''' "B" makes Button1 filter on a.C01 and anything else on a.C03, mirroring ckDate.Tag.
    ''' </summary>
    Dim my日期區分 As String = "B"
    Public Function gHelp(ByVal cHname As String, ByVal rStr As String, ByVal cFname() As String _
                          , ByVal rColLen() As Double, ByRef aRet() As String, ByRef aSelFlag() As String, ByVal byWHID As String) As Boolean
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & cHname
        Try
            ' Stored before ShowDialog so Load can preselect ComboC27 with it; Load then
            ' overwrites this field with ComboC12's value.
            my開票銀行 = byWHID
            mydt.Clear()

            AdoConn1.objCmd.CommandText = rStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            ' The query in rStr must return an A01 column for this key to be set.
            mydt.PrimaryKey = New DataColumn() {mydt.Columns("A01")} '設定PK欄位
            Me.myRS.DataSource = mydt
            Me.myRS.ResetBindings(False)

            DataGridView1.Width = Me.Width - 10
            DataGridView1.Height = Me.Height - DataGridView1.Top - 35
            Me.DataGridView1.DataSource = myRS.DataSource                  ' 把myRS連結到DataGridView1上
            DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor

            With DataGridView1
                Dim rWidth As Short = RoundS(.Width / UBound(cFname), 0)
                ' Column j takes its title from cFname(j + 1). With UBound(cFname) = 7, columns 0
                ' to 6 get cFname(1) to cFname(7). After a Button1 refill, hidden column 2 is
                ' a.C02 and number-formatted column 6 is a.C08.
                For j As Integer = 0 To UBound(cFname) - 1
                    .Columns(j).HeaderText = cFname(j + 1)
                    .Columns(j).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    If j = 6 Then .Columns(j).DefaultCellStyle.Format = PubNumericGrid

                    If j = 2 Then
                        .Columns(j).Visible = False
                    End If
                Next
                If .Tag = "" Then Fun_frmAuto.fw_gridhand(DataGridView1)
            End With
            ' Blocks until the form closes; Load runs here, after the grid is already filled.
            Me.ShowDialog()
            If lReturn Then
                ' aRet is filled from index 1: with UBound(aRet) = 3, cells 0 to 2 of the current
                ' row go to aRet(1) to aRet(3).
                For j As Integer = 0 To UBound(aRet) - 1
                    aRet(j + 1) = myRS.Current(j) & ""
                Next
                aSelFlag(2) = my起始日期
                aSelFlag(3) = my終止日期
                aSelFlag(4) = my目前狀況
                aSelFlag(5) = my開票銀行
                aSelFlag(6) = my倉庫代號
                aSelFlag(7) = my日期區分
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' The form is disposed here, so each gHelp call needs a new instance.
            mydt.Dispose()
            Me.Dispose()
        End Try
        Return lReturn
    End Function

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' A header double-click (RowIndex -1) still closes the form, but lReturn stays False.
        If DataGridView1.RowCount > 0 Then
            If e.RowIndex >= 0 Then
                myRS.Position = e.RowIndex
                lReturn = True
            End If
            Me.Close()
        End If
    End Sub

    Private Sub frmBillspayableQuest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()

        Fun_frmAuto.SetFontSize(Me)

        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text

        ImeSet(Me, "TextBox", ImeMode.OnHalf, "", ImeMode.Disable)

        ComboLists(ComboC27, fun_ComboWarehouseTSQL(""), "add", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)                    '輸入
        ComboC27.SelectedValue = my開票銀行


        ComboLists(ComboC12, "select A01 as cNO,rtrim(C01)+' '+C02 as cText from TBA166 order by A01", "不區分", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)                    '輸入
        ComboC12.SelectedValue = ""

        Dim arrayC11_1(1), arrayC11_2(1) As String
        arrayC11_1(0) = "A" : arrayC11_2(0) = "兌現"                       '類別
        arrayC11_1(1) = "E" : arrayC11_2(1) = "尚未兌現"

        ComboListsNotDB(ComboC11, arrayC11_1, arrayC11_2)
        ComboC11.SelectedValue = "E"


        TxtC02L.BackColor = SelectColor                                                                            '在此設定&不可用接著寫
        TxtC02R.BackColor = SelectColor
        ' The date boxes are set before their text is recorded below, so the recorded range
        ' matches what is shown.
        pub_查詢日期定義("a.C01", -1, 1, TxtC02L, TxtC02R)
        my起始日期 = TxtC02L.Text
        my終止日期 = TxtC02R.Text
        my目前狀況 = ComboC11.SelectedValue
        my開票銀行 = ComboC12.SelectedValue
        my倉庫代號 = ComboC27.SelectedValue
        my日期區分 = ckDate.Tag
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim [cstr] As String
        Dim cTable As String
        ' Probes for one matching A01 first, so an empty result leaves the previous rows in the
        ' grid.
        [cstr] = " Select top 1 a.A01"
        cTable = " From ((TBB162 a"
        cTable += " left join TBA166 as b on a.C12=b.A01)"
        cTable += " left join TBA140 as c on a.C29=c.A01)"
        cTable += " Where 1=1 "
        ' The range applies only when both bounds are filled; single quotes are doubled inside the
        ' literals.
        If TxtC02L.Text.Trim <> "" And TxtC02R.Text.Trim <> "" Then
            If ckDate.Tag = "B" Then
                cTable += " and a.C01 between '" + TxtC02L.Text.Trim.Replace("'", "''") + "' and '" + TxtC02R.Text.Trim.Replace("'", "''") + "' "
            Else
                cTable += " and a.C03 between '" + TxtC02L.Text.Trim.Replace("'", "''") + "' and '" + TxtC02R.Text.Trim.Replace("'", "''") + "' "
            End If
        End If
        ' An empty selected value adds no condition for that column.
        If ComboC11.SelectedValue <> "" Then
            cTable &= " and a.C11='" & ComboC11.SelectedValue & "' "
        End If
        If ComboC12.SelectedValue <> "" Then
            cTable &= " and a.C12='" & ComboC12.SelectedValue & "' "
        End If
        If ComboC27.SelectedValue <> "" Then
            cTable &= " and a.C27='" & ComboC27.SelectedValue & "' "
        End If
        cTable += " order by a.A01 desc,a.C01 desc "
        AdoConn1.objCmd.CommandText = [cstr] + cTable
        ' With no matching row, ExecuteScalar returns Nothing, so a message is shown and the
        ' filters and grid stay unchanged.
        If CStr(AdoConn1.objCmd.ExecuteScalar) Is Nothing Then
            MsgBox_fw(LanguageText(1297, ""), MsgBoxStyle.OkOnly, LanguageText(1298, ""))
            Return
        End If
        ' Filters are recorded only after a successful probe, so gHelp hands back the filters that
        ' produced the shown rows.
        my起始日期 = TxtC02L.Text
        my終止日期 = TxtC02R.Text
        my目前狀況 = ComboC11.SelectedValue
        my開票銀行 = ComboC12.SelectedValue
        my倉庫代號 = ComboC27.SelectedValue
        my日期區分 = ckDate.Tag
        mydt.Clear()
        ' Reuses the same joins, conditions and descending A01 order; only the column list differs
        ' from the probe.
        [cstr] = " Select a.A01,a.C01,a.C02,a.C03,b.C01 as C12Name,a.C15,a.C08 "
        AdoConn1.objCmd.CommandText = [cstr] + cTable
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt)

        myRS.DataSource = mydt
        myRS.ResetBindings(False)
    End Sub

    Private Sub TxtC02L_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC02L.DoubleClick
        ' A read-only box ignores the date picker.
        If TxtC02L.ReadOnly = False Then TxtC02L.Text = SelectDate(TxtC02L.Text, "", False, False, False)
    End Sub

    Private Sub TxtC02R_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC02R.DoubleClick
        If TxtC02R.ReadOnly = False Then TxtC02R.Text = SelectDate(TxtC02R.Text, "", False, False, False)
    End Sub

    Private Sub ckDate_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckDate.CheckedChanged
        ' The tag chosen here picks a.C01 or a.C03 in Button1 and is recorded into my日期區分.
        If ckDate.Checked Then
            ckDate.Text = Fun_frmAuto.fw("開票日期")
            ckDate.Tag = "B"
            ckDate.ForeColor = Color.Black
        Else
            ckDate.Text = Fun_frmAuto.fw("兌現日期")
            ckDate.Tag = "A"
            ckDate.ForeColor = Color.Black
        End If
    End Sub
End Class
