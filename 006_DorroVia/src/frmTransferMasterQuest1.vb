' A modal lookup dialog for transfer documents: gHelp loads a caller-supplied query into the
' shared myDT, binds it through myRS to the grid, labels the columns and shows the form. On load
' the filter controls are filled and a search runs at once, refilling myDT from fun_FormQuestSQL.
' Double-clicking a row sets lReturn and closes the form, after which gHelp copies that row and
' the last search's filter values back through its ByRef arrays. Clicking a document number opens
' frmTransferMaster1 for it.
Imports System.Data.SqlClient
Imports MessagingToolkit.QRCode.Codec
Public Class frmTransferMasterQuest1
    '代號解說 A->銷貨單;B->銷貨退回單;
    Dim lReturn As Boolean = False
    ''' <summary>
    ''' The P單據 values are handed to Read_DataCount on load and again after each search.
    ''' </summary>
    Dim aReturn() As String, P單據起日 As String = "", P單據迄日 As String = "", P單據筆數 As Integer = 0
    Dim cRDayL As String, cRDayR As String, cRStore As String, myDT As New DataTable
    Dim strKW As String, cRWh As String
    Dim strC07 As String
    Public col As Integer = 0
    Dim priType As String = "0"

    Public Function gHelp(cHname As String, rStr As String, cFname() As String, rColLen#(), ByRef aRet() As String, ByRef aSelFlag() As String, rStore As String, rWh As String, byType As String) As Boolean
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & cHname
        cRStore = rStore
        cRWh = rWh
        priType = byType

        strC07 = ""

        Try
            myDT.Clear()
            AdoConn1.objCmd.CommandText = rStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(myDT)
            ' The query must return an A01 column with unique values, or setting the key throws
            ' and gHelp returns False.
            myDT.PrimaryKey = {myDT.Columns("A01")}
            myRS.DataSource = myDT
            myRS.ResetBindings(False)

            DataGridView1.Width = Me.Width - 10
            DataGridView1.Height = Me.Height - DataGridView1.Top - 45
            DataGridView1.DataSource = myRS.DataSource
            DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor
            With DataGridView1
                Dim ColHs As Short = RoundS(.Width / UBound(cFname), 0)
                For I = 0 To UBound(cFname) - 1
                    .Columns(I).HeaderText = cFname(I + 1)
                    .Columns(I).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                Next
                Call fw_gridhand(DataGridView1)
            End With
            Pub_Free_Sellp(AdoConn1)
            ' ShowDialog blocks, and the Load handler calls Button1_Click, so unless that search
            ' exits early, the rows from rStr are replaced by the form's own query before the user
            ' sees them.
            Me.ShowDialog()
            If lReturn Then
                For I = 0 To UBound(aRet) - 1
                    aRet(I + 1) = myRS.Current(I) & ""
                Next
                ' These hold the filters of the last search that passed its checks, or the Load
                ' defaults if none did.
                aSelFlag(0) = cRDayL
                aSelFlag(1) = cRDayR
                aSelFlag(2) = strKW
                aSelFlag(3) = cRWh
                aSelFlag(4) = strC07
            End If
        Catch ex As Exception
            Call ShowMsg(Me, ex, Err)
        Finally
        End Try
        Return lReturn
    End Function

    Private Sub frmMaterialReturnQuest_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        ' The default range spans one month either side of Cdays, e.g. the 15th of the previous
        ' month to the 15th of the next.
        TxtC01L.Text = FormatDay(DateAdd(DateInterval.Month, -1, Cdays), "yyyy/MM/dd")
        TxtC01R.Text = FormatDay(DateAdd(DateInterval.Month, 1, Cdays), "yyyy/MM/dd")
        cRDayL = TxtC01L.Text
        cRDayR = TxtC01R.Text
        TxtC01L.BackColor = SelectColor
        TxtC01R.BackColor = SelectColor
        txtKW.BackColor = UnLockColor

        ' priType "0" labels the combo as the transfer-out location and "1" as the transfer-in
        ' location.
        If priType = "0" Then LabC02.Text = fw("調出據點( - )") Else LabC02.Text = fw("調入據點( - )")
        Dim cSql As String = "", cm As String = ""

        ' cm always lists every warehouse with C07 = 'Y' and C08 <> 'Y'; when warehouses are
        ' locked, cSql narrows that list to those tied to the login ID through TBA002WH or the C17
        ' column of TBA002.
        If PuWarehouseInLock = False Then
            cSql = "Select A01 as cNo,C01 as cText from TBA106 "
            cSql += " where C08<>'Y' and C07='Y'"
            cSql += " order by 1"
            cm = "Select A01 as cNo,C01 as cText from TBA106 "
            cm += " where C08<>'Y' and C07='Y'"
            cm += " order by 1"
        Else
            cm = "Select A01 as cNo,C01 as cText from TBA106 "
            cm += " where C08<>'Y' and C07='Y'"
            cm += " order by 1"
            cSql = " Select a.A01 as cNo,a.C01 as cText from TBA106 a"
            cSql += " inner join "
            cSql += " (Select A02 as A01 from TBA002WH where A01={0}"
            cSql += " union "
            cSql += " Select C17 as A01 from TBA002 where A01={0}) b on a.A01=b.A01"
            cSql += " where a.C08<>'Y' and a.C07='Y'"
            cSql += " order by 1"
            cSql = String.Format(cSql, SqlInsert(PubLoginID))
        End If
        ' The narrowed list is used only when the flag for this direction is "A" and
        ' PuWarehouseNoLock is False; otherwise the full list is shown with a "space" option.
        If priType = "1" Then
            If PuC790 = "A" And (PuWarehouseNoLock = False) Then '就算寫AND，用IF巢狀不一定會做第2個IF就離開
                ComboLists(ComboC02, cSql, "")
            Else
                ComboLists(ComboC02, cm, "space")
            End If
        Else
            If PuC789 = "A" And (PuWarehouseNoLock = False) Then '就算寫AND，用IF巢狀不一定會做第2個IF就離開
                ComboLists(ComboC02, cSql, "")
            Else
                ComboLists(ComboC02, cm, "space")
            End If
        End If
        ComboC02.SelectedValue = PuWarehouse
        If PuC109 = "B" Then
            ComboC02.Visible = False
            LabC02.Visible = False
        End If
        ' When PuC109 is "B" the combo is hidden; otherwise the user may change it only if
        ' PuWarehouseNoLock is True.
        If PuC109 <> "B" Then ComboC02.Enabled = PuWarehouseNoLock
        ComboC02.BackColor = UnLockColor
        ComboC07.BackColor = UnLockColor


        Dim InvID() As String = New String(1) {}
        Dim InvName() As String = New String(1) {}


        ' Status choices: "0" is an application form and "1" is one already turned into a
        ' transfer; the chosen value is kept in strC07 on search.
        InvID(0) = "0" : InvName(0) = "申請單"
        InvID(1) = "1" : InvName(1) = "已轉調撥單"

        ComboListsNotDB(ComboC07, InvID, InvName)

        ComboLists(ComboA02, "Select A01 as cNo,A01+C01 as cText from TBA004", "")
        ComboA02.SelectedValue = cRStore
        Read_DataCount("TBB109", P單據起日, P單據迄日, P單據筆數, Me, myDT)
        Call Button1_Click("Button1", EventArgs.Empty)
        Call ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick


    End Sub
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If DataGridView1.RowCount > 0 Then
            If e.RowIndex >= 0 Then
                ' Moving myRS.Position is what gHelp reads from afterwards; a double-click on the
                ' header row closes the form without setting lReturn.
                myRS.Position = e.RowIndex
                lReturn = True
            End If
            Me.Close()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim cSql As String
        ' Per its message, chk_PW_W rejects keywords shorter than two characters; nothing is
        ' searched then.
        If chk_PW_W(txtKW) = False Then
            MsgBox_fw(fw("輸入關鍵字不得小於2個字"))
            Exit Sub
        End If
        ' The first call builds a query whose scalar result decides whether anything matches; when
        ' it is Nothing, the message is shown and both myDT and the saved filters stay as they
        ' were.
        cSql = fun_FormQuestSQL(Me, True, False, priType)
        AdoConn1.objCmd.CommandText = cSql
        If CStr(AdoConn1.objCmd.ExecuteScalar) Is Nothing Then
            MsgBox_fw(LanguageText(1297), , LanguageText(1298))
            Exit Sub
        End If
        ' The filters are saved only after both checks pass, so aSelFlag never holds values from a
        ' rejected search.
        cRDayL = TxtC01L.Text
        cRDayR = TxtC01R.Text
        strKW = txtKW.Text
        cRWh = ComboC02.SelectedValue
        strC07 = ComboC07.SelectedValue

        myDT.Clear()
        cSql = fun_FormQuestSQL(Me, False, False, priType)
        AdoConn1.objCmd.CommandText = cSql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(myDT)
        myRS.DataSource = myDT
        myRS.ResetBindings(False)


        Read_DataCount("TBB109", P單據起日, P單據迄日, P單據筆數, Me, myDT, True)
        Pub_Free_Sellp(AdoConn1)
    End Sub

    Private Sub TxtC01L_DoubleClick(sender As Object, e As EventArgs) Handles TxtC01L.DoubleClick
        TxtC01L.Text = SelectDate(TxtC01L.Text)
    End Sub
    Private Sub TxtC01R_DoubleClick(sender As Object, e As EventArgs) Handles TxtC01R.DoubleClick
        TxtC01R.Text = SelectDate(TxtC01R.Text)
    End Sub
    Private Sub txtKW_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtKW.KeyPress
        ' Enter starts a search only when the keyword box is not blank.
        If txtKW.Text.Trim <> "" Then
            If e.KeyChar = ChrW(Keys.Return) Then
                Button1_Click(Button1, EventArgs.Empty)
            End If
        End If
    End Sub

    Private Sub DataGridView1_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick

        ' Clicks toggle the sort: a new column sorts ascending and is remembered; clicking it
        ' again sorts descending and resets col to -1, so a third click goes ascending. Because
        ' col starts at 0, the first click on column 0 sorts descending.
        If col = e.ColumnIndex Then
            myDT.DefaultView.Sort = myDT.Columns(e.ColumnIndex).ColumnName & " " & "DESC"
            col = -1
        Else
            myDT.DefaultView.Sort = myDT.Columns(e.ColumnIndex).ColumnName & " " & "ASC"
            col = e.ColumnIndex
        End If
        myDT = myDT.DefaultView.ToTable

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If DataGridView1.RowCount <= 0 Then Exit Sub  '無資料則不處理
        If DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub  '是欄位標題不處理    

        '取得此列要傳入的值
        Dim strNo As String = ""


        ' Only column 0, the document number, reacts: its trimmed value is passed to
        ' frmTransferMaster1.gHelp with this form as owner.
        Select Case e.ColumnIndex()

            Case 0
                strNo = Trim(DataGridView1.Rows(e.RowIndex).Cells(0).Value())
                Dim pFrm As New frmTransferMaster1
                pFrm.Owner = Me
                Call pFrm.gHelp(strNo)
        End Select
    End Sub
End Class
