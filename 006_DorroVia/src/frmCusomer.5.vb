' Unlocks the customer editing controls and fills two grids. UnLocks reloads the ComboC42 list and
' opens fields for editing; TxtA01 and TxtC01 open only under conditions on myDataFlag, PuC16, a
' TBB144 total and the PuC161 and PuC140 parameters, and a later parameter check can hide what an
' earlier one showed. ShowGrid lists TBA037 rows filtered by SetWhereStr in DataGridView1.
' ShowGrid2 lists TBB009 rows whose C04 equals TxtA01 within the TxtDay1 to TxtDay2 range in
' DataGridView2, with optional images from the Image folder. Both grids share AdoConn1's command
' and adapter, and each sets its headers only while its Tag is empty.
Partial Public Class frmCusomer
  Inherits System.Windows.Forms.Form

#Region "Sub UnLocks()  解除鎖定"
  Private Sub UnLocks()
    'C42 combo assign
    ComboLists(ComboC42, " select a.a01 as cNo, a.c01 as cText from tba011PrTy a where a.C01<>'' order by a.a01 ", "TextClear", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
    ComboC42.Refresh()
    '第一筆鎖定單別
    If myDataFlag = 1 Then
      ' On the first record, TxtA01 opens only when PuC16 is not "A"; otherwise it keeps its
      ' earlier state apart from TabStop, which is set later in this method.
      If PuC16 <> "A" Then
        TxtA01.BackColor = UnLockColor
        TxtA01.TabStop = True
        TxtA01.ReadOnly = False
        TxtA01.Enabled = True
      End If
      Label_imp(Me, "LabelCUSID,Label2", True)
    End If
    '判斷是否已產生消費 Y
    Dim rsA1 As String = " select " & Ft_IIF_ISnull_Sum("C02") & " from TBB144 " _
        & " where A01='" & TxtC01.Text.Replace("'", "''") & "' and A02='A'"
    ' TxtC01 becomes editable only when Fun_GetData returns 0 for this C02 total over TBB144 rows
    ' with A02 'A'; any other result leaves it as it was.
    If Fun_GetData(AdoConn1, rsA1, False) = 0 Then
      TxtC01.BackColor = UnLockColor
      TxtC01.TabStop = True
      TxtC01.ReadOnly = False
      TxtC01.Enabled = True
    End If

    ' TxtC04, TxtC23, TxtC38 and TxtC39 get SelectColor rather than UnLockColor.
    TxtC02.BackColor = UnLockColor
    TxtC03.BackColor = UnLockColor
    TxtC04.BackColor = SelectColor
    TxtYear.BackColor = UnLockColor
    ComboC06.BackColor = UnLockColor
    ComboC61.BackColor = UnLockColor
    ComboC50.BackColor = UnLockColor
    TxtC07.BackColor = UnLockColor
    TxtC08.BackColor = UnLockColor
    TxtC09.BackColor = UnLockColor
    TxtC14.BackColor = UnLockColor
    TxtC15.BackColor = UnLockColor
    TxtC17.BackColor = UnLockColor
    TxtC19.BackColor = UnLockColor
    TxtC20.BackColor = UnLockColor
    TxtC40.BackColor = UnLockColor
    TxtC41.BackColor = UnLockColor
    txtC43.BackColor = UnLockColor
    txtC44.BackColor = UnLockColor
    txtC46.BackColor = UnLockColor
    txtC47.BackColor = UnLockColor
    TxtC22.BackColor = UnLockColor
    TxtC23.BackColor = SelectColor
    ComboC24.BackColor = UnLockColor
    ComboC42.BackColor = UnLockColor
    ComboC65.BackColor = UnLockColor
    ComboC32.BackColor = UnLockColor
    ComboC57.BackColor = UnLockColor
    TxtC31.BackColor = UnLockColor
    TxtC36.BackColor = UnLockColor
    TxtC37.BackColor = UnLockColor
    TxtC38.BackColor = SelectColor
    TxtC39.BackColor = SelectColor
    TxtC59.BackColor = UnLockColor

    ' TxtC59, ComboC32 and TxtC01 are not put in the tab order in this block.
    TxtA01.TabStop = True
    TxtC02.TabStop = True
    TxtC03.TabStop = True
    TxtC04.TabStop = True
    TxtYear.TabStop = True
    ComboC06.TabStop = True
    ComboC61.TabStop = True
    ComboC57.TabStop = True
    ComboC50.TabStop = True
    ComboC65.TabStop = True
    TxtC07.TabStop = True
    TxtC08.TabStop = True
    TxtC09.TabStop = True
    TxtC14.TabStop = True
    TxtC15.TabStop = True
    TxtC17.TabStop = True
    TxtC19.TabStop = True
    TxtC20.TabStop = True
    TxtC40.TabStop = True
    TxtC41.TabStop = True
    txtC43.TabStop = True
    txtC44.TabStop = True
    txtC46.TabStop = True
    txtC47.TabStop = True
    TxtC22.TabStop = True
    TxtC23.TabStop = True
    ComboC24.TabStop = True
    ComboC42.TabStop = True
    TxtC31.TabStop = True
    TxtC36.TabStop = True
    TxtC37.TabStop = True
    TxtC38.TabStop = True
    TxtC39.TabStop = True

    ' Combo boxes are opened through Enabled and text boxes through ReadOnly.
    TxtC02.ReadOnly = False
    TxtC03.ReadOnly = False
    TxtC04.ReadOnly = False
    TxtYear.ReadOnly = False
    ComboC06.Enabled = True
    ComboC61.Enabled = True
    ComboC57.Enabled = True
    ComboC50.Enabled = True
    ComboC65.Enabled = True
    TxtC07.ReadOnly = False
    TxtC08.ReadOnly = False
    TxtC09.ReadOnly = False
    TxtC14.ReadOnly = False
    TxtC15.ReadOnly = False
    TxtC17.ReadOnly = False
    TxtC19.ReadOnly = False
    TxtC20.ReadOnly = False
    TxtC40.ReadOnly = False
    TxtC41.ReadOnly = False
    txtC43.ReadOnly = False
    txtC44.ReadOnly = False
    txtC46.ReadOnly = False
    txtC47.ReadOnly = False
    TxtC22.ReadOnly = False
    TxtC23.ReadOnly = False
    ComboC24.Enabled = True
    ComboC32.Enabled = True
    ComboC42.Enabled = True
    TxtC31.ReadOnly = False
    TxtC36.ReadOnly = False
    TxtC37.ReadOnly = False
    TxtC38.ReadOnly = False
    TxtC39.ReadOnly = False
    TxtC59.ReadOnly = False

    lKC705C1.Enabled = True
    lKC705C2.Enabled = True
    lKC705c3.Enabled = True
    '參數:顯示顧客編號
    If PuC161 = "A" Then
      If myDataFlag = 1 Then 'First insert
        lKC705c3.Visible = False
        TxtC01.Visible = False
        LinkC01L.Visible = False
      Else
        lKC705c3.Visible = True
        TxtC01.Visible = True
        LinkC01L.Visible = True
        If TxtC01.Text.Trim = "" Then
          TxtC01.BackColor = UnLockColor
          TxtC01.TabStop = True
          TxtC01.ReadOnly = False
          TxtC01.Enabled = True
          TxtC01.Text = TxtA01.Text
          lKC705c3.Enabled = True
        Else
          TxtC01.BackColor = LockColor
          TxtC01.TabStop = False
          TxtC01.ReadOnly = True
          TxtC01.Enabled = False
          lKC705c3.Enabled = False
        End If
      End If
    Else
      ' Without PuC161 "A", the lKC705c3 link follows the ReadOnly state of TxtC01 that the TBB144
      ' check left.
      If TxtC01.ReadOnly Then
        lKC705c3.Enabled = False
      Else
        lKC705c3.Enabled = True
      End If
      lKC705c3.Visible = True
      TxtC01.Visible = True
      LinkC01L.Visible = True
    End If

    '參數:銷售是否顯示
    If PuC140 = "A" Then
      lKC705c3.Visible = False
      TxtC01.Visible = False
      LinkC01L.Visible = False
    End If

    LinkLabelCusid.Visible = False
    LabelCUSID.Visible = True

  End Sub
#End Region

#Region "Display Grid "
  Private Sub ShowGrid()
    Dim myTable As New DataTable
    Dim sqlstr As String = ""
    ' C31 and C15 are joined with a space into one column. The grid code below relies on the
    ' column positions of this list.
    sqlstr = "select A01,C02,C08,C09,C07,C04,C31+' '+C15,C01,C17 from TBA037 " & SetWhereStr()
    sqlstr = sqlstr & " order by 1"
    'Show on Screent
    AdoConn1.objCmd.CommandText = sqlstr
    AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
    AdoConn1.objAdapt.Fill(myTable)
    For xi = 0 To myTable.Rows.Count - 1
      ' A C04 value starting with "9999/" is shown as "____/". For example, "9999/05/12" becomes
      ' "____/05/12". A C04 value shorter than five characters makes Substring throw.
      If myTable.Rows(xi).Item("C04").ToString.Substring(0, 5) = "9999/" Then
        myTable.Rows(xi).Item("C04") = myTable.Rows(xi).Item("C04").ToString.Replace("9999/", "____/")
      End If
    Next
    DataGridView1.DataSource = myTable
    With DataGridView1
      If .Tag = "" Then
        .Columns(0).HeaderText = "顧客代碼" : .Columns(0).Visible = False : .Columns(0).Frozen = True
        .Columns(1).HeaderText = "顧客名稱" : .Columns(1).Frozen = True
        .Columns(2).HeaderText = "行動一"
        .Columns(3).HeaderText = "行動二" : .Columns(3).Visible = False
        .Columns(4).HeaderText = "電話(宅)"
        .Columns(5).HeaderText = "生日"
        .Columns(6).HeaderText = "地址"
        ' Column 7 holds C01, and its heading comes from Pub_ValueCard_name.
        .Columns(7).HeaderText = Pub_ValueCard_name & ""
        .Columns(8).HeaderText = "自行編號"
        fw_gridhand(DataGridView1)
      End If
      .RowHeadersWidth = 25
      For xi = 0 To .ColumnCount - 1
        .Columns(xi).SortMode = DataGridViewColumnSortMode.NotSortable
        .Columns(xi).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
      Next
    End With
    ' The table is disposed right after it is bound to the grid.
    myTable.Dispose()

  End Sub
#End Region
#Region "Display Grid 2"
  Private Sub ShowGrid2()
    Dim myTable As New DataTable
    Dim sqlstr As String = ""
    ' Tmoney adds C31 and C32, each passed through Ft_IIF_Isnull with 0. C01 is compared as text
    ' between the two trimmed day boxes, and both ends are included.
    sqlstr = " select " & Ft_ImageCol() & " as G2Image,A01,C01," & Ft_IIF_Isnull("C31", 0) & "+" & Ft_IIF_Isnull("C32", 0) & " as Tmoney,C03  from TBB009 where C04<>''  " & _
        " and C04=" & SqlInsert(TxtA01.Text, False) & " and C01 between '" & TxtDay1.Text.Trim.Replace("'", "''") & "' and '" & TxtDay2.Text.Trim.Replace("'", "''") & "'"
    ' The keyword matches A01 or C03. The parentheses keep the OR from escaping the C04 and date
    ' conditions.
    If txtKW.Text.Trim <> "" Then
      sqlstr = sqlstr & Ft_Like(" And(", "A01", txtKW.Text)
      sqlstr = sqlstr & Ft_Like("or", "C03", txtKW.Text) & ")"
    End If
    sqlstr = sqlstr & " order by C01 desc"
    'Show on Screent
    AdoConn1.objCmd.CommandText = sqlstr
    AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
    AdoConn1.objAdapt.Fill(myTable)
    DataGridView2.DataSource = myTable


    With DataGridView2
      If .Tag = "" Then
        .Columns(0).HeaderText = "圖片"
        .Columns(1).HeaderText = "銷售單號"
        .Columns(2).HeaderText = "消費日期"
        .Columns(3).HeaderText = "總消費金額"
        .Columns(4).HeaderText = "備註"
        fw_gridhand(DataGridView2)
      End If
      .RowHeadersWidth = 25
      .Columns(4).Width = 100
      ' The loop starts at 1, so image column 0 keeps its default sizing. Only column 3, Tmoney,
      ' gets the numeric format and right alignment.
      For xi = 1 To .ColumnCount - 1
        .Columns(xi).SortMode = DataGridViewColumnSortMode.NotSortable
        .Columns(xi).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        If xi = 3 Then
          .Columns(xi).DefaultCellStyle.Format = PubNumericGrid
          .Columns(xi).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If
      Next
      ' Grid row xi is filled from table row xi, which holds because the columns are not sortable.
      ' The file name has no extension. For example, A01 "S001" gives Apppath\Image\saleS001-1.
      If PuC151 = "A" Then
        .Columns(0).Visible = True
        For xi = 0 To myTable.Rows.Count - 1
          Dim A1 As String = Apppath & "\Image\sale" & myTable.Rows(xi).Item("A01") & "-1"
          If My.Computer.FileSystem.FileExists(A1) Then
            Dim updata As Byte()
            updata = My.Computer.FileSystem.ReadAllBytes(A1)
            Dim as1 As New System.IO.MemoryStream(updata)
            DataGridView2.Rows(xi).Cells(0).Value = System.Drawing.Image.FromStream(as1)
          Else
            DataGridView2.Rows(xi).Cells(0).Value = My.Resources.NotImages
          End If
        Next
      Else
        .Columns(0).Visible = False
      End If
    End With
    ' The images already copied into the cells stay in the grid after the table is disposed.
    myTable.Dispose()
  End Sub
#End Region
End Class
