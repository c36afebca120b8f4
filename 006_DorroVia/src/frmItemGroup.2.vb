' Maintains a grouped item record: a header row from TBA011, a grid of component items (TBA011GRIT
' joined to TBA011) and a grid of bundled services (TBA011GRSA joined to TBA015). On load, a query
' chosen by the owner form fills mydt1, which is bound to myRS; subShowData then shows the current
' row, and the navigation buttons move myRS and call subShowData again. ShowGrid reloads mydt2 and
' mydt3 for the code in TxtA01. Locks and UnLocks switch the fields and both grids between
' browsing and editing, and myDataFlag holds the mode. Each query reuses AdoConn1.objCmd, so the
' queries must run one after another.
Imports System.IO
Imports System.Web
Imports EZTDLL.Clouds

Partial Class frmItemGroup
    Inherits System.Windows.Forms.Form

#Region "變數宣告"

    '資料狀態記錄用
#End Region

    Private Sub frmItemGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myStr As String = ""
        Dim myDt As New DataTable

        ToolImage.ToolTipText = fw("系統會自動2小時同步一次所有電腦的圖片，原則上可以不用按我。") & vbCrLf2 & fw("或是按我馬上同步所有圖片。")
        '看要不要提示
        If PuC15 = "A" Then
            ' The hint is only attached to the form itself, and only when PuC15 is "A".
            ToolTip1.SetToolTip(Me, fw("商品代碼預設為4碼，超過9999後將自動進位5碼，編碼無上限"))
        End If
        Icon = AppFromIcon()
        Text = IIf(titletype = True, "[" & Me.Name & "]", "") & Text

        '設定所有控制項的字型大小
        SetFontSize(Me)

        If PubleTest = True Then Me.WindowState = FormWindowState.Maximized
        If PubItemImageShow = True Then DataGridView1.RowTemplate.Height = PuImageHight

        Try

            If Not (Me.Owner Is Nothing) Then
                If Me.Owner.Name = "frmPosCodePs" Then
                    ' When opened from frmPosCodePs or frmItemWHALL, only the single passed code
                    ' is loaded, with single quotes doubled. Any other owner, or no owner, gets
                    ' "where 1=0", which returns the columns but no rows, so mydt1 still has an
                    ' A01 column to bind to.
                    mycnStr = "select a.A01 from TBA011 a where A01='" & Replace(CType(Owner, frmPosCodePs).pubA01, "'", "''") & "'"
                ElseIf Me.Owner.Name = "frmItemWHALL" Then
                    mycnStr = "select a.A01 from TBA011 a where A01='" & Replace(G_ID, "'", "''") & "'"
                Else
                    mycnStr = "select a.A01 from TBA011 a where 1=0"
                End If
            Else
                mycnStr = "select a.A01 from TBA011 a where 1=0"
            End If

            ' Sorts on the last PuC730 characters of A01, prefixed by the SpaceFlag string and cut
            ' back to PuC730 characters on the right. This makes shorter codes line up at the
            ' right and sort by position rather than as plain text.
            AdoConn1.objCmd.CommandText = mycnStr & " order by " & _
                   "right('" & SpaceFlag(PuC730, 0, "0") & "'+rtrim(right(a.A01," & CType(PuC730, Integer) & "))," & _
                   CType(PuC730, Integer) & ")"

            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            ' The A01 primary key lets rows in mydt1 be located by code, and duplicate codes are
            ' rejected.
            mydt1.PrimaryKey = New DataColumn() {mydt1.Columns("A01")}

            myRS.DataSource = mydt1
            ' Starts on the last record of the sorted list.
            myRS.MoveLast()
            myRS.ResetBindings(False)

            '取得分類代號下拉式清單
            myStr = "Select A01 as cNo,rtrim(A01)+' '+C01 as cText From TBA013 " & _
                " order by C02,A01"
            ComboLists(ComboC04, myStr, "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            myStr = "Select A01 as cNo,C01 as cText From TBA105"
            ComboLists(ComboC07, myStr, "TextClear", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            '----權限
            Call EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            ' cmdInput is turned off if either the add right or the edit right is missing, while
            ' cmdAdd and cmdEdit each depend on their own right.
            If pub_add1 = False Then
                cmdInput.Enabled = False
                cmdAdd.Enabled = False
            End If
            If pub_edit1 = False Then
                cmdInput.Enabled = False
                cmdEdit.Enabled = False
            End If
            If pub_del1 = False Then cmdDelete.Enabled = False
            '-----------------------
            '顯示畫面資料
            subShowData(True, "")
            '所有控制項Lock
            Locks()

            SetButtons2(True, True, False, False)
            ' 0 marks browse mode. UnLocks opens TxtA01 only when this is 1.
            myDataFlag = 0

            If PuC101 = "A" Then
                lblC07.Visible = True
                ComboC07.Visible = True
            Else
                lblC07.Visible = False
                ComboC07.Visible = False
            End If

            If Not (Me.Owner Is Nothing) Then
                If Me.Owner.Name = "frmPosCodePs" Then
                    ' From frmPosCodePs the form enters edit mode, then locks everything again and
                    ' reopens only txtC38 and txtC39. In this case only those two fields can be
                    ' typed in.
                    cmdEdit_Click(cmdEdit, System.EventArgs.Empty)
                    '所有控制項Lock
                    Locks()

                    txtC38.BackColor = UnLockColor
                    txtC39.BackColor = UnLockColor
                    txtC38.ReadOnly = False
                    txtC39.ReadOnly = False
                End If
            End If
            If PuC776 = "A" Then
                TxtHttp.Visible = True
                LinkhttpHelp.Visible = True
                LinkHttpCopy.Visible = True
                LinkHttpSelect.Visible = True
                LinkHttpEdit.Visible = True
            Else
                TxtHttp.Visible = False
                LinkhttpHelp.Visible = False
                LinkHttpCopy.Visible = False
                LinkHttpSelect.Visible = False
                LinkHttpEdit.Visible = False

            End If

        Catch ex As Exception
            ' Any failure while loading shows the error text and closes the form before it is
            ' used.
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
            Me.Close()
        Finally
            myDt.Dispose()
        End Try
        ' Runs outside the Try, so it still runs when loading fails.
        ImeSet(Me, "TextBox", ImeMode.OnHalf, "", ImeMode.Disable)
    End Sub

    Private Sub frmItemGroup_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mydt1.Dispose()
        mydt2.Dispose()

        Me.Dispose()
    End Sub

    Private Sub frmItemGroup_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Resizing is ignored while minimized. The first call only records the starting size.
        If Me.WindowState <> FormWindowState.Minimized Then
            If PrevResizeX = 0 Then
                PrevResizeX = Me.Size.Width
                PrevResizeY = Me.Size.Height
            Else
                ' SubAutoFromX runs only when the width has moved more than 10 pixels from
                ' PrevResizeX. Changes in height alone never trigger it.
                If Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then SubAutoFromX(Me, PrevResizeX)
            End If
            DataGridView1.Width = Me.Size.Width - 25
            ' Each grid gets half of (form height − grid top − 50). Example: a height of 700 and a
            ' top of 150 give 500 / 2 = 250, so DataGridView2 starts at 401. CType rounds halves
            ' to even, so 501 / 2 = 250.5 becomes 250.
            DataGridView1.Height = CType(CType(Me.Size.Height - DataGridView1.Top - 50, Integer) / 2, Integer)
            DataGridView2.Top = DataGridView1.Top + DataGridView1.Height + 1
            DataGridView2.Width = Me.Size.Width - 25
            DataGridView2.Height = CType(CType(Me.Size.Height - DataGridView1.Top - 50, Integer) / 2, Integer)
        End If
    End Sub

    Private Sub frmItemGroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If Me.ActiveControl.Name = DataGridView1.Name Then
        End If

    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' A move happens only when another record exists in that direction. Otherwise the
        ' end-of-list message is shown and the display is left as it is.
        If myRS.Count > 0 Then
            If myRS.Position < myRS.Count - 1 Then
                myRS.MoveNext()
                subShowData(True, "")
            Else
                MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "") '已經是最後一筆記錄了,請重新查找
            End If
        End If
    End Sub
    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        If myRS.Count > 0 Then
            If myRS.Position > 0 Then
                myRS.MovePrevious()
                subShowData(True, "")
            Else
                MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "") '已經是第一筆記錄了,請重新查找
            End If
        End If
    End Sub
    ''' <summary>
    ''' Pressing First while already on record 0 shows the first-record message instead of moving
    ''' quietly.
    ''' </summary>
    Private Sub cmdFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFirst.Click
        If myRS.Count > 0 Then
            If myRS.Position > 0 Then
                myRS.MoveFirst()
                subShowData(True, "")
            Else
                MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "") '已經是第一筆記錄了,請重新查找
            End If
        End If
    End Sub
    Private Sub cmdLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLast.Click
        If myRS.Count > 0 Then
            If myRS.Position < myRS.Count - 1 Then
                myRS.MoveLast()
                subShowData(True, "")
            Else
                MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "") '已經是最後一筆記錄了,請重新查找
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts every header field into read-only browse mode, hides the grids' column 0 (the constant
    ''' 'DL' column) and makes selection invisible by painting it white.
    ''' </summary>
    Private Sub Locks()
        '所有控制項Lock
        TxtA01.BackColor = LockColor
        TxtC01.BackColor = LockColor
        ComboC04.BackColor = LockColor
        ComboC07.BackColor = LockColor
        TxtC09.BackColor = LockColor
        TxtC30.BackColor = LockColor
        txtC38.BackColor = LockColor
        txtC39.BackColor = LockColor
        TxtC52.BackColor = LockColor
        TxtC53.BackColor = LockColor

        ' With TabStop off, the Tab key skips the locked fields.
        TxtA01.TabStop = False
        TxtC01.TabStop = False
        ComboC04.TabStop = False
        ComboC07.TabStop = False
        TxtC09.TabStop = False
        TxtC30.TabStop = False
        txtC38.TabStop = False
        txtC39.TabStop = False
        TxtC52.TabStop = False
        TxtC53.TabStop = False

        TxtA01.ReadOnly = True
        TxtC01.ReadOnly = True
        TxtC09.ReadOnly = True
        TxtC30.ReadOnly = True
        txtC38.ReadOnly = True
        txtC39.ReadOnly = True
        TxtC52.ReadOnly = True
        TxtC53.ReadOnly = True

        ComboC04.Enabled = False
        ComboC07.Enabled = False
        CheckC27.Enabled = False

        TxtHttp.ReadOnly = True
        TxtHttp.BackColor = LockColor

        If PuC15 <> "A" Then
            ' The statements at the end of this method set the same two labels regardless of
            ' PuC15, so those later statements decide what is shown.
            LinkLabelitemid.Visible = True
            Labelitemid.Visible = False
        End If
        '----------------------------------------------
        DataGridView1.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView1.ReadOnly = True
        DataGridView1.ClearSelection()
        DataGridView1.Columns(0).Visible = False

        DataGridView2.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView2.ReadOnly = True
        DataGridView2.ClearSelection()
        DataGridView2.Columns(0).Visible = False

        LinkLabelitemid.Visible = True
        Labelitemid.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the header fields and both grids for editing. TxtC09 is not reopened here and stays
    ''' locked from Locks.
    ''' </summary>
    Private Sub UnLocks()
        '開放欄位
        If myDataFlag = 1 Then
            ' The item code opens only for a new record (myDataFlag = 1) and only when PuC15 is
            ' not "A".
            If PuC15 <> "A" Then
                TxtA01.BackColor = UnLockColor
                TxtA01.TabStop = True
                TxtA01.ReadOnly = False
                TxtA01.Enabled = True
            End If
        End If
        TxtC01.BackColor = UnLockColor
        ComboC04.BackColor = UnLockColor
        ComboC07.BackColor = UnLockColor
        TxtC30.BackColor = UnLockColor
        txtC38.BackColor = UnLockColor
        txtC39.BackColor = UnLockColor
        ' TxtC52 and TxtC53 use SelectColor instead of UnLockColor.
        TxtC52.BackColor = SelectColor
        TxtC53.BackColor = SelectColor


        TxtC01.TabStop = True
        ComboC04.TabStop = True
        ComboC07.TabStop = True
        TxtC30.TabStop = True
        txtC38.TabStop = True
        txtC39.TabStop = True
        TxtC52.TabStop = True
        TxtC53.TabStop = True

        TxtC01.ReadOnly = False
        ComboC04.Enabled = True
        ComboC07.Enabled = True
        TxtC30.ReadOnly = False
        txtC38.ReadOnly = False
        txtC39.ReadOnly = False
        TxtC52.ReadOnly = False
        TxtC53.ReadOnly = False
        CheckC27.Enabled = True

        LinkLabelitemid.Visible = False
        Labelitemid.Visible = True
        '依顏色於Gird中的必輸入欄位
        With DataGridView2
            ' In the service grid, columns 1, 2 and 6 stay read-only. These are the service code,
            ' service name and original price, as titled in ShowGrid. Only the count, new price
            ' and amount can be edited.
            .ReadOnly = False
            .Columns(1).ReadOnly = True
            .Columns(2).ReadOnly = True
            .Columns(6).ReadOnly = True
            .ClearSelection()
            ' Item(1, 0) needs at least one row. ShowGrid always leaves one, adding a blank row
            ' when the query returns nothing.
            .Item(1, 0).Selected = True
            '選取顏色
            .DefaultCellStyle.SelectionBackColor = SelectColor
            .Columns(0).Visible = True
        End With
        '依顏色於Gird中的必輸入欄位
        With DataGridView1
            ' In the item grid, columns 2, 3, 6 and 7 are read-only: code, name, amount and
            ' original price. Quantity and new price stay editable.
            .ReadOnly = False
            .Columns(2).ReadOnly = True
            .Columns(3).ReadOnly = True
            .Columns(6).ReadOnly = True
            .Columns(7).ReadOnly = True

            ' DataGridView1 is set up last, so it keeps the focus when editing starts.
            .Focus()
            .ClearSelection()
            .Item(2, 0).Selected = True
            '選取顏色
            .DefaultCellStyle.SelectionBackColor = SelectColor
            .Columns(0).Visible = True
        End With


    End Sub
    ''' <summary>
    ''' Reloads both detail grids for the code currently in TxtA01. Each table is cleared and
    ''' refilled, and a blank row is added when it comes back empty, so row 0 always exists for
    ''' UnLocks and the image loop.
    ''' </summary>
    Private Sub ShowGrid()
        Dim Ic As Short
        Dim i As Short = 0

        Dim myStr As String = ""
        ' Column 0 is the constant 'DL' and column 1 is the image column from Ft_ImageCol. The
        ' item columns start at index 2, which is why headers and formats begin there.
        myStr = "Select 'DL' as G1D," & Ft_ImageCol() & " as G1Image,"
        myStr = myStr & " a.C01,b.C01 as C01Name,a.C02,a.C03,a.C04,"
        myStr = myStr & " b.C09 as BC09 "
        myStr = myStr & " from TBA011GRIT a inner join TBA011 b on a.C01=b.A01"

        myStr = myStr & " where a.A01='" & Replace(TxtA01.Text, "'", "''") & "' order by a.A01"

        mydt2.Clear()
        AdoConn1.objCmd.CommandText = myStr
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt2)
        If mydt2.Rows.Count <= 0 Then
            Dim newrow As DataRow = mydt2.NewRow()
            newrow.Item("G1D") = "DL"
            newrow.Item("G1Image") = Nothing
            newrow.Item("C01") = ""
            newrow.Item("C01Name") = ""
            newrow.Item("C02") = 0
            newrow.Item("C03") = 0
            newrow.Item("C04") = 0
            newrow.Item("BC09") = 0
            mydt2.Rows.Add(newrow)
        End If
        DataGridView1.DataSource = mydt2
        With DataGridView1
            ' Headers and fw_gridhand are applied only while the grid's Tag is empty.
            If .Tag = "" Then
                .Columns(2).HeaderText = Pub商品代號
                .Columns(3).HeaderText = Pub商品名稱
                .Columns(4).HeaderText = "數量"
                .Columns(5).HeaderText = "新單價"
                .Columns(6).HeaderText = "金額"
                .Columns(7).HeaderText = "原單價"
                fw_gridhand(DataGridView1)
            End If
            .RowHeadersWidth = 25
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).Visible = False
            ' Ic is one sixth of the grid width, so the name column gets a third. Example: a width
            ' of 900 gives an Ic of 150 and a name column of 300.
            Ic = RoundS(DataGridView1.Width / 6, 0)
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(3).Width = Ic * 2
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells


            ' Sorting is turned off on every column. Columns 4 to 7 (quantity, new price, amount,
            ' original price) use PubNumericGrid and are centred.
            For i = 0 To .Columns.Count - 1 Step 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Select Case i
                    Case 4, 5, 6, 7
                        .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case Else

                End Select
            Next
            '顯示圖片
            If PubItemImageShow Then
                DataGridView1.Columns(1).Visible = True
                Dim SS As New Point
                SS = DataGridView1.Location
                ' The wider PuBigImageHight column is used only when the grid sits at Y = 55. At
                ' any other position the column is 60 wide.
                If SS.Y = 55 Then
                    DataGridView1.Columns(1).Width = PuBigImageHight
                Else
                    DataGridView1.Columns(1).Width = 60
                End If
                Dim SPath As Object
                Dim stream As MemoryStream
                For i = 0 To mydt2.Rows.Count - 1 Step 1
                    SPath = _
                    Apppath & "\Image\Item" & mydt2.Rows(i).Item("C01")
                    If My.Computer.FileSystem.FileExists(SPath) Then
                        Dim image1() As Byte
                        image1 = My.Computer.FileSystem.ReadAllBytes(SPath)
                        ' The stream is left open because Image.FromStream needs its source stream
                        ' for as long as the image is in use.
                        stream = New MemoryStream(image1)
                        DataGridView1.Rows(i).Cells(1).Value = Image.FromStream(stream)

                    Else
                        ' A missing file, including the one for the blank placeholder code, shows
                        ' the NotImages resource.
                        DataGridView1.Rows(i).Cells(1).Value = My.Resources.NotImages
                    End If
                Next
            End If
        End With

        '選購帶出服務
        myStr = "Select 'DL' as G2D,"
        myStr = myStr & "a.C01,"
        myStr = myStr & "b.C01 as C01Name,"
        myStr = myStr & "a.C02,"
        myStr = myStr & "a.C03,"
        myStr = myStr & "a.C04,"
        myStr = myStr & "b.C02 as BC02"
        myStr = myStr & " from TBA011GRSA a inner join TBA015 b on a.C01=b.A01"
        ' Here the code is written into the SQL through SqlInsert instead of being quoted by hand.
        myStr = myStr & String.Format(" where a.A01={0}", SqlInsert(TxtA01.Text, False))
        myStr = myStr & " order by a.A01"

        mydt3.Clear()
        AdoConn1.objCmd.CommandText = myStr
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt3)

        If mydt3.Rows.Count <= 0 Then
            Dim newrow As DataRow = mydt3.NewRow()
            newrow.Item("G2D") = "DL"
            newrow.Item("C01") = ""
            newrow.Item("C01Name") = ""
            newrow.Item("C02") = 0
            newrow.Item("C03") = 0
            newrow.Item("C04") = 0
            newrow.Item("BC02") = 0
            mydt3.Rows.Add(newrow)
        End If

        DataGridView2.DataSource = mydt3
        With DataGridView2
            If .Tag = "" Then
                .Columns(1).HeaderText = Pub服務代號
                .Columns(2).HeaderText = Pub服務名稱
                .Columns(3).HeaderText = "次數"
                .Columns(4).HeaderText = "新單價"
                .Columns(5).HeaderText = "金額"
                .Columns(6).HeaderText = "原單價"
                fw_gridhand(DataGridView2)
            End If
            .RowHeadersWidth = 25
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            ' The width is taken from DataGridView1. Resize gives both grids the same width, so
            ' the service name column also gets a third of it.
            Ic = RoundS(DataGridView1.Width / 6, 0)
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).Width = Ic * 2

            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            ' In the service grid the numeric columns are 3 to 6 (count, new price, amount,
            ' original price), one index lower than in the item grid because this grid has no
            ' image column.
            For i = 0 To .Columns.Count - 1 Step 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Select Case i
                    Case 3, 4, 5, 6
                        .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case Else

                End Select
            Next
        End With

    End Sub
End Class
