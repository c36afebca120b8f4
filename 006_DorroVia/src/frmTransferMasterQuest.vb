''' <summary>
''' Lets the user search transfer documents and pick one row, then hands that row's values and the
''' search filters back to the caller. gHelp fills the grid from the caller's SQL, sets column
''' headers and shows the form modally. The Load handler sets defaults, fills the combos and runs
''' one search through Button1_Click. Button1_Click saves cRDayL, cRDayR, strKW, cRWh and strC07,
''' and gHelp copies them into aSelFlag. A row double-click sets lReturn and closes the form, while
''' clicking a first-column cell opens that document in frmTransferMaster and leaves this form open.
''' </summary>
Public Class frmTransferMasterQuest
    ''' <summary>
    ''' Stays False unless a row double-click sets it, so any other way of closing makes gHelp
    ''' return False and leaves aRet and aSelFlag untouched.
    ''' </summary>
    Dim lReturn As Boolean = False
    Dim aReturn() As String
    Dim P單據起日 As String = ""
    Dim P單據迄日 As String = ""
    Dim P單據筆數 As Integer = 0
    ''' <summary>
    ''' The filters used by the last search that passed the probe query in Button1_Click, kept so
    ''' gHelp can return them.
    ''' </summary>
    Dim cRDayL, cRDayR, cRStore, cRWh, strC07 As String
    Dim mydt As New DataTable
    Dim strKW As String
    Public col As Integer = 0
    ''' <summary>
    ''' gHelp overwrites this before ShowDialog, so the Load handler and fun_FormQuestSQL see the
    ''' caller's type.
    ''' </summary>
    Dim priType As String = "A" ''B:訂單自動調撥,C:銷售自動調撥.,D:銷售退回自動調撥,’’手動調撥

    Public Function gHelp(ByVal cHname As String, ByVal rStr As String, ByVal cFname() As String, ByVal rColLen() As Double, ByRef aRet() As String, ByRef aSelFlag() As String, rStore As String, rWh As String, byType As String) As Boolean
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & cHname
        cRStore = rStore
        cRWh = rWh
        priType = byType

        strC07 = ""
        Try
            ' Setting the key requires the result to have an A01 column with unique non-null
            ' values, otherwise the exception falls to the Catch below.
            mydt.Clear()
            AdoConn1.objCmd.CommandText = rStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            mydt.PrimaryKey = {mydt.Columns("A01")} '建立主鍵
            myRS.DataSource = mydt
            myRS.ResetBindings(False)

            DataGridView1.Width = Me.Width - 10
            DataGridView1.Height = Me.Height - DataGridView1.Top - 45
            DataGridView1.DataSource = myRS.DataSource
            DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor
            With DataGridView1
                Dim PuScale As Short = RoundS(DataGridView1.Width / UBound(cFname, 1))
                ' cFname is read from index 1, so header k goes to grid column k-1: with UBound 3,
                ' entries 1 to 3 label columns 0 to 2.
                For Current1 As Integer = 0 To UBound(cFname, 1) - 1
                    .Columns(Current1).HeaderText = cFname(Current1 + 1)       '標題
                    .Columns(Current1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells     '長度
                Next
                fw_gridhand(DataGridView1)
            End With

            Pub_Free_Sellp(AdoConn1)
            ' Showing the form raises Load, which runs a fresh search that can replace the rows
            ' loaded from rStr.
            Me.ShowDialog()
            If lReturn Then
                ' aRet is also filled from index 1, so aRet(k) gets column k-1 of the chosen row;
                ' the appended "" turns DBNull into an empty string.
                For Current0 As Integer = 0 To UBound(aRet, 1) - 1
                    aRet(Current0 + 1) = myRS.Current(Current0) & ""
                Next

                ' aSelFlag must have at least five slots, indexes 0 to 4.
                aSelFlag(0) = cRDayL
                aSelFlag(1) = cRDayR
                aSelFlag(2) = strKW
                aSelFlag(3) = cRWh
                aSelFlag(4) = strC07

            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try

        Return lReturn
    End Function
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
    End Sub
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' On an empty grid nothing happens; on a non-empty grid a header double-click (RowIndex
        ' -1) closes the form without a selection.
        If DataGridView1.RowCount > 0 Then
            If e.RowIndex >= 0 Then
                myRS.Position = e.RowIndex
                lReturn = True
            End If
            Me.Close()
        End If
    End Sub
  
    Private Sub frmMaterialReturnQuest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        SetFontSize(Me)

        ' The default window runs from one month before Cdays to one month after it.
        TxtC01L.Text = FormatDay(DateAdd(DateInterval.Month, -1, CDate(Cdays)), "yyyy/MM/dd")
        TxtC01R.Text = FormatDay(DateAdd(DateInterval.Month, 1, CDate(Cdays)), "yyyy/MM/dd")


        cRDayL = TxtC01L.Text
        cRDayR = TxtC01R.Text
        TxtC01L.BackColor = SelectColor
        TxtC01R.BackColor = SelectColor
        txtKW.BackColor = UnLockColor


        ' Type B is labelled as the inbound site and every other type as the outbound site.
        If priType = "B" Then
            LabC02.Text = fw("調入據點( + )")
        Else
            LabC02.Text = fw("調出據點( - )")
        End If
        Dim strSQL As String = ""
        Dim strSQL1 As String = ""
        ' With PuWarehouseInLock off, both queries are the same; with it on, strSQL keeps only
        ' warehouses linked to the login ID through TBA002WH or TBA002.C17.
        If PuWarehouseInLock = False Then
            strSQL = "Select A01 as cNo,C01 as cText from TBA106 "
            strSQL += " where C08<>'Y' and C07='Y'"
            strSQL += " order by 1"

            strSQL1 = "Select A01 as cNo,C01 as cText from TBA106 "
            strSQL1 += " where C08<>'Y' and C07='Y'"
            strSQL1 += " order by 1"
        Else

            strSQL1 = "Select A01 as cNo,C01 as cText from TBA106 "
            strSQL1 += " where C08<>'Y' and C07='Y'"
            strSQL1 += " order by 1"

            strSQL = " Select a.A01 as cNo,a.C01 as cText from TBA106 a"
            strSQL += " inner join "
            strSQL += " (Select A02 as A01 from TBA002WH where A01={0}"
            strSQL += " union "
            strSQL += " Select C17 as A01 from TBA002 where A01={0}) b on a.A01=b.A01"
            strSQL += " where a.C08<>'Y' and a.C07='Y'"
            strSQL += " order by 1"
            ' Both {0} placeholders receive the same login ID.
            strSQL = String.Format(strSQL, SqlInsert(PubLoginID))
        End If
        ' The restricted list without a blank entry is used only when the type's flag (PuC790 for
        ' B, PuC789 otherwise) is "A" and PuWarehouseNoLock is False.
        If priType = "B" Then
            If PuC790 = "A" And (PuWarehouseNoLock = False) Then
                ComboLists(ComboC02, strSQL, "")  'combo 各庫別
            Else
                ComboLists(ComboC02, strSQL1, "space")  'combo 各庫別
            End If

        Else

            If PuC789 = "A" And (PuWarehouseNoLock = False) Then
                ComboLists(ComboC02, strSQL, "")  'combo 各庫別
            Else
                ComboLists(ComboC02, strSQL1, "space")  'combo 各庫別
            End If
        End If


        ComboC02.SelectedValue = PuWarehouse

        If PuC109 = "B" Then
            ComboC02.Visible = False
            LabC02.Visible = False
        End If

        ' When PuC109 is "B", the combo is hidden and its enabled state is not changed.
        If PuC109 <> "B" Then
            ComboC02.Enabled = PuWarehouseNoLock
        End If

        ComboC02.BackColor = UnLockColor
        ComboC07.BackColor = UnLockColor
        ' C0a codes and C0b labels are paired by index, and index 0 is the empty code.
        Dim C0a(), C0b() As String
        ReDim C0a(4)
        ReDim C0b(4)
        C0a(0) = ""
        C0b(0) = "直接輸入"
        C0a(1) = "B"
        C0b(1) = "訂單自動調撥"
        C0a(2) = "C"
        C0b(2) = "銷售自動調撥"
        C0a(3) = "D"
        C0b(3) = "銷售退回自動調撥"
        C0a(4) = "A"
        C0b(4) = "調撥申請單"
        ComboListsNotDB(ComboC07, C0a, C0b)

        ComboLists(ComboA02, "Select A01 as cNo,A01+C01 as cText from TBA004", "")
        ComboA02.SelectedValue = cRStore

        Read_DataCount("TBB107", P單據起日, P單據迄日, P單據筆數, Me, mydt, False, False, "", "")

        ' Runs the search once at load; if the keyword check or the probe query stops it, the rows
        ' loaded by gHelp remain.
        Button1_Click("Button1", EventArgs.Empty)
        Call ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim strSQL As String

        ' Checked before any query runs, so a bad keyword leaves the grid and the saved filters
        ' unchanged.
        If chk_PW_W(txtKW) = False Then
            MsgBox_fw(fw("輸入關鍵字不得小於2個字"))
            Exit Sub
        End If

        ' The probe query runs as a scalar; a Nothing result stops here, before the saved filters
        ' are overwritten or the rows are cleared.
        strSQL = fun_FormQuestSQL(Me, True, False, priType)
        AdoConn1.objCmd.CommandText = strSQL
        If CStr(AdoConn1.objCmd.ExecuteScalar()) Is Nothing Then
            MsgBox_fw(LanguageText(1297), MsgBoxStyle.OkOnly, LanguageText(1298)) '查無資料
            Exit Sub
        End If
        ' Filters are saved only after the probe finds data, so they always describe the rows on
        ' screen.
        cRDayL = TxtC01L.Text
        cRDayR = TxtC01R.Text
        strKW = txtKW.Text
        cRWh = ComboC02.SelectedValue
        strC07 = ComboC07.SelectedValue
        mydt.Clear()
        strSQL = fun_FormQuestSQL(Me, False, False, priType)
        AdoConn1.objCmd.CommandText = strSQL
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt)
        myRS.DataSource = mydt
        myRS.ResetBindings(False)
        ' Passes True here, where the Load handler passes False, after the table has been
        ' refilled.
        Read_DataCount("TBB107", P單據起日, P單據迄日, P單據筆數, Me, mydt, True, False, "", "")
        Pub_Free_Sellp(AdoConn1)
    End Sub
    Private Sub TxtC01L_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC01L.DoubleClick
        TxtC01L.Text = SelectDate(TxtC01L.Text)
    End Sub

    Private Sub TxtC01R_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC01R.DoubleClick
        TxtC01R.Text = SelectDate(TxtC01R.Text)
    End Sub

    Private Sub txtKW_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtKW.KeyPress
        ' Enter starts a search only when the keyword is not blank.
        If txtKW.Text.Trim <> "" Then
            If e.KeyChar = ChrW(Keys.Enter) Then
                Call Button1_Click(Button1, EventArgs.Empty)
            End If
        End If
    End Sub

    Private Sub DataGridView1_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick
        ' Clicks toggle the sort. Clicking column 2 sorts ascending and sets col to 2; clicking it
        ' again sorts descending and sets col to -1; a third click sorts ascending again. Because
        ' col starts at 0, the first click on column 0 sorts descending.
        If col = e.ColumnIndex Then
            mydt.DefaultView.Sort = mydt.Columns(e.ColumnIndex).ColumnName & " DESC"
            col = -1
        Else
            mydt.DefaultView.Sort = mydt.Columns(e.ColumnIndex).ColumnName & " ASC"
            col = e.ColumnIndex
        End If
        mydt = mydt.DefaultView.ToTable()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If DataGridView1.RowCount > 0 Then
            ' Column 0 holds the document number, which is passed to frmTransferMaster; this form
            ' stays open as its owner.
            If DataGridView1.CurrentCell.RowIndex >= 0 AndAlso e.RowIndex >= 0 Then
                Select Case e.ColumnIndex
                    Case 0
                        Dim strBA01 As String = Trim(DataGridView1.Rows(e.RowIndex).Cells(0).Value)
                        Dim myNew As New frmTransferMaster
                        myNew.Owner = Me
                        myNew.gHelp(strBA01, False, False, "A", "")

                End Select
            End If
        End If
    End Sub
End Class
