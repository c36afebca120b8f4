''' <summary>
''' A modal lookup dialog that lists TBB100AP records within a date range, optionally narrowed by a
''' keyword, and hands the chosen row back to its caller. gHelp fills the grid from a
''' caller-supplied query, shows the form modally, and after it closes copies the current row and
''' the search settings into the caller's arrays, but only if a row was double-clicked.
''' Button1_Click rebuilds the list: it first gathers matching A01 keys through joins to TBB101AP
''' and TBA006, checks that at least one header exists, and then refills the same mydt/myRS binding
''' that gHelp reads from. lReturn, cRDayL, cRDayR, cRStore, strKW and refindata carry state from
''' the event handlers to gHelp's return step.
''' </summary>
Public Class frmAPToReverseQuest
  Dim lReturn As Boolean = False
  Dim aReturn(),cRDayL,cRDayR,cRStore,strKW As String

  Dim refindata As String = ""
  Dim mydt As New DataTable

  Dim P單據起日 As String = "" '單據起日資料
  Dim P單據迄日 As String = "" '單據迄日資料
  Dim P單據筆數 As Integer = 0 '單據筆數資料(單頭)

  ''' <summary>
  ''' Returns True only after a row double-click. aRet and cFname are read from index 1, and
  ''' aSelFlag needs at least five slots. The form is disposed in Finally, so each instance serves
  ''' one call.
  ''' </summary>
  Public Function gHelp(ByVal cHname As String, ByVal rStr As String, ByVal cFname() As String, ByRef aRet() As String, ByRef aSelFlag() As String, ByVal rStore As String) As Boolean
    Me.Text = cHname
    Me.cRStore = rStore
    Try
      mydt.Clear()
      AdoConn1.objCmd.CommandText = rStr
      AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
      AdoConn1.objAdapt.Fill(mydt)

      ' The query must return a unique A01 column; a missing or duplicated A01 throws, and the
      ' Catch reports it.
      mydt.PrimaryKey = New DataColumn() {mydt.Columns("A01")}
      myRS.DataSource = Me.mydt
      myRS.ResetBindings(False)
      Me.DataGridView1.Width = Me.Width - 10
      Me.DataGridView1.Height = Me.Height - Me.DataGridView1.Top - 50

      DataGridView1.DataSource = Me.myRS.DataSource

      Me.DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor
      With DataGridView1
        Dim cWidth As Int16, cNum As Int16
        cWidth = RoundS(.Width / UBound(cFname), 0) '設定欄寬
        ' Grid column i takes header cFname(i + 1), so a cFname with UBound 5 labels columns 0 to
        ' 4 and cFname(0) is never used.
        For i As Integer = 0 To UBound(cFname) - 1
          .Columns(i).HeaderText = cFname(i + 1)
          .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
          Select Case i + 1
            ' The third and fourth columns get numeric formatting; in Button1_Click's query these
            ' are 付款總額 and 折抵總額.
            Case 3, 4
              .Columns(i).DefaultCellStyle.Format = PubNumericGrid
              .Columns(i).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
          End Select

        Next
        Call fw_gridhand(Me.DataGridView1) '欄位-轉換語系
      End With

      Pub_Free_Sellp(AdoConn1)

      ' This blocks until the form closes. Closing it any other way than by double-clicking a row
      ' leaves lReturn False.
      Me.ShowDialog()
      If lReturn Then
        For i As Integer = 0 To UBound(aRet) - 1
          ' Appending "" turns a null field into an empty string.
          aRet(i + 1) = myRS.Current(i) & ""
        Next
        aSelFlag(0) = cRDayL
        aSelFlag(1) = cRDayR
        aSelFlag(2) = cRStore
        aSelFlag(3) = strKW
        aSelFlag(4) = refindata
      End If
    Catch ex As Exception
      ShowMsg(Me, ex, Err, "", False)
    Finally
      mydt.Dispose()
      Me.Dispose()
    End Try
    Return lReturn
  End Function

  Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick


  End Sub

  Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
    If DataGridView1.RowCount > 0 Then
      ' A double-click on the header row has RowIndex -1, so the form closes without a selection.
      If e.RowIndex >= 0 Then
        myRS.Position = e.RowIndex
        lReturn = True
      End If
      Me.Close()
    End If
  End Sub

  Private Sub frmAPToReverseQuest_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Me.Icon = AppFromIcon()
    Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
    SetFontSize(Me)

    ' The default range spans two months either side of Cdays.
    TxtC01L.Text = FormatDay(DateAdd(DateInterval.Month, -2, Cdays), "yyyy/MM/dd")
    TxtC01R.Text = FormatDay(DateAdd(DateInterval.Month, 2, Cdays), "yyyy/MM/dd")
    ' These are seeded here so a selection made without searching still reports the initial range.
    cRDayL = TxtC01L.Text
    cRDayR = TxtC01R.Text
    TxtC01L.BackColor = SelectColor
    TxtC01R.BackColor = SelectColor
    Me.txtKW.BackColor = UnLockColor
    '2017/03/24 增加單據總筆數
    Read_DataCount("TBB100AP", P單據起日, P單據迄日, P單據筆數, Me, mydt, False, False, "", "")
    ms_ttf(Me, "微軟正黑體")
  End Sub

  Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
    If chk_PW_W(Me.txtKW) = False Then
      MsgBox_fw(fw("輸入關鍵字不得小於2個字"), vbOKOnly, "") : Exit Sub
    End If

    Dim tSql As String, tSql1 As String, strKW As String = "", strErr As String = ""
    Dim ttb As New DataTable
    ' The keyword phase collects the distinct A01 values whose own number, C09, or linked TBA006
    ' fields match the keyword.
    If txtKW.Text.Trim <> "" Then
      tSql = " select a.A01 from ((TBB100AP a left join TBB101AP b on a.A01=b.A01)"
      tSql &= " left join TBA006 c on b.C02=c.A01) "
      tSql &= " where a.C01 between " & SqlInsert(TxtC01L.Text, False) & " and " & SqlInsert(TxtC01R.Text, False)
      If txtKW.Text.Trim <> "" Then
        tSql &= Ft_Like(" And(", "a.A01", txtKW.Text)
        tSql &= Ft_Like("or", "a.C09", txtKW.Text)
        tSql &= Ft_Like("or", "c.A01", txtKW.Text)
        tSql &= Ft_Like("or", "c.C01", txtKW.Text)
        tSql &= Ft_Like("or", "c.C02", txtKW.Text)
        tSql &= Ft_Like("or", "c.C03", txtKW.Text)
        tSql &= Ft_Like("or", "c.C04", txtKW.Text)
        tSql &= Ft_Like("or", "c.C05", txtKW.Text)
        tSql &= Ft_Like("or", "c.C06", txtKW.Text)
        tSql &= Ft_Like("or", "c.C07", txtKW.Text)
        tSql &= ")"
      End If
      tSql &= " group by a.A01"
      ttb = AdoConn1.GetDataTable(AdoConn1, tSql, strErr)
      For i As Integer = 0 To ttb.Rows.Count - 1
        strKW &= String.Format("{0},", SqlInsert(ttb.Rows(i)("A01"), False))
      Next
      ttb.Clear()
      ' This cuts the trailing comma left by the loop, giving a list usable inside IN().
      If strKW.Trim <> "" Then strKW = strKW.Substring(0, strKW.Length - 1)
    End If

    tSql1 = " Select top 1 A01"
    tSql = " From TBB100AP Where C01 between " & SqlInsert(TxtC01L.Text, False) & " and " & SqlInsert(TxtC01R.Text, False)
    If strKW.Trim <> "" Then
      tSql &= " and A01 in(" & strKW & ")"
    End If
    ' When a keyword matched nothing, 1=0 empties the result. Without it, the search would list
    ' every record in the range.
    If txtKW.Text.Trim <> "" AndAlso strKW.Trim = "" Then tSql &= " and 1=0"
    tSql &= " order by C01 desc,A01 desc "
    AdoConn1.objCmd.CommandText = tSql1 & tSql
    ' This top-1 probe runs before mydt is cleared, so a search with no results keeps the previous
    ' list on screen.
    If CStr(AdoConn1.objCmd.ExecuteScalar) Is Nothing Then
      MsgBox_fw(LanguageText(1297, ""), vbOKOnly, LanguageText(1298, "")) : Exit Sub
    End If

    cRDayL = TxtC01L.Text
    cRDayR = TxtC01R.Text
    ' After any search, cRStore is replaced with "A", overriding the rStore passed to gHelp.
    cRStore = "A"
    Me.strKW = strKW
    Me.refindata = strKW
    mydt.Clear()

    tSql1 = " Select A01,C01"
    ' Null amounts count as 0. For example, C02 = 100, C03 null, C04 = 50 and C11 null give 付款總額 =
    ' 150.
    tSql1 &= ",(" & Ft_IIF_Isnull("C02", "0") & "+" & Ft_IIF_Isnull("C03", "0") & "+" & Ft_IIF_Isnull("C04", "0") & "+" & Ft_IIF_Isnull("C11", "0") & ") as 付款總額"
    tSql1 &= ",(" & Ft_IIF_Isnull("C10", "0") & "+" & Ft_IIF_Isnull("C12", "0") & "+" & Ft_IIF_Isnull("C15", "0") & ") as 折抵總額,C09"
    ' This reuses the probe's FROM, WHERE and ORDER BY clauses, so the list matches the check and
    ' shows the newest C01 first.
    AdoConn1.objCmd.CommandText = tSql1 & tSql
    AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
    AdoConn1.objAdapt.Fill(mydt)
    myRS.DataSource = Me.mydt
    myRS.ResetBindings(False)

    '2017/03/24 增加單據總筆數
    Read_DataCount("TBB100AP", P單據起日, P單據迄日, P單據筆數, Me, mydt, True, False, "", "")
    Pub_Free_Sellp(AdoConn1)
  End Sub

  Private Sub TxtC01L_DoubleClick(sender As Object, e As EventArgs) Handles TxtC01L.DoubleClick
    Me.TxtC01L.Text = ShowHelp.SelectDate(Me.TxtC01L.Text, "", False, False, False)
  End Sub

  Private Sub TxtC01R_DoubleClick(sender As Object, e As EventArgs) Handles TxtC01R.DoubleClick
    Me.TxtC01R.Text = ShowHelp.SelectDate(Me.TxtC01R.Text, "", False, False, False)
  End Sub

  Private Sub txtKW_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtKW.KeyPress
    If txtKW.Text.Trim = "" Then Exit Sub
    ' Enter starts a search only when the keyword box is non-empty.
    If e.KeyChar = Chr(13) Then Button1_Click(Button1, EventArgs.Empty)

  End Sub

  Private Sub linkToExcel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkToExcel.LinkClicked
    ' Export is skipped for an empty grid, and lblOut stays visible while it runs.
    If DataGridView1.Rows.Count = 0 Then Exit Sub
    Me.lblOut.Visible = True
    SubGridToExlcel2(Apppath & "\Excel\book2.xlsx", Me.DataGridView1, False, 0) '匯出EXCEL
    Me.lblOut.Visible = False
  End Sub
End Class
