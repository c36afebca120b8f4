' Shows and edits bill-of-materials records for the 加工單 screen: Load fills mydt1 from a built
' query, keys it on A01+A02, binds it to myRS at the last row and draws it with subShowData. Locks
' and UnLocks switch the header boxes and both grids between read-only view mode and edit mode.
' Load always ends in the view state. The navigation buttons move myRS, or, when the owner is
' frmAPToReverseAll, move the owner's DGV5 row and close this form. Resize gives DataGridView1 two
' thirds of the grid area and DataGridView2 the rest.
Partial Public Class frmBOM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column indexes into DataGridView1, used by Locks and UnLocks to hide or lock columns; ColA03
    ''' (20) is also subtracted as a pixel margin in Resize.
    ''' </summary>
    Private Const ColC05 As Integer = 11
    Private Const ColC06 As Integer = 12
    Private Const ColQty As Integer = 13
    Private Const Col有效日 As Integer = 15
    Private Const ColFlag As Integer = 19
    Private Const ColA03 As Integer = 20

    ''' <summary>
    ''' Order matters: permissions first, then combos, then the data query, key and binding, and
    ''' last Locks, SetButtons2 and myDataFlag = 0, so the form always opens in view mode. Any
    ''' exception shows a message and closes the form.
    ''' </summary>
    Private Sub frmPurchase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strsel As String = ""
        Dim mydt As New DataTable
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & fw("加工單")
        Me.Icon = AppFromIcon()    '載入旗標想用的 ICON檔  2016.07.04
        SetFontSize(Me)
        If PubItemImageShow = True Then
            DataGridView1.RowTemplate.Height = PuImageHight
        End If
        If PubleTest Then
            Me.WindowState = FormWindowState.Maximized
        End If
        sub_FormLoadMose(True)
        Try
            ' After this call the four pub_*1 flags are read to disable add/import, edit, delete,
            ' and barcode/print/inout.
            EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            If pub_add1 = False Then
                cmdAdd.Enabled = False
                cmdInput1.Enabled = False
            End If
            If pub_edit1 = False Then cmdEdit.Enabled = False
            If pub_del1 = False Then cmdDelete.Enabled = False
            If pub_qry1 = False Then
                Cbarcode.Enabled = False
                cmdPrn.Enabled = False
                cmdinout.Enabled = False
            End If
            ''領用單 調撥單存在篩選
            Dim mykey As String = "'1101','1102'"
            ' Both buttons start disabled, and each is enabled only if the login's TBA003 rows
            ' include its A03 code with C04 = 'Y'; with no rows, both stay off.
            Dim dtAA As New DataTable
            strsel = " select A03 from TBA003 where A01={0} "
            strsel = String.Format(strsel, SqlInsert(PubLoginID, False))
            strsel &= String.Format(" and A03 in ({0}) and C04='Y'", mykey)
            AdoConn1.objCmd.CommandText = strsel
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dtAA)
            cmdout.Enabled = False   'P5  權限20080212
            cmdin.Enabled = False
            For i = 0 To dtAA.Rows.Count - 1
                Select Case Trim(dtAA.Rows(i).Item("A03") & "")
                    Case "1101"    '領用單
                        cmdout.Enabled = True   'P5
                    Case "1102"    '撥補單
                        cmdin.Enabled = True   'P5
                End Select
            Next
            dtAA.Clear()
            ' Both warehouse combos get the same list and start on PuWarehouse.
            ComboLists(ComboC09, fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboC09.SelectedValue = PuWarehouse
            ComboLists(ComboC32, fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboC32.SelectedValue = PuWarehouse

            ' With PuC109 = "B" the warehouse combos and their labels are hidden but still loaded.
            If PuC109 = "B" Then
                Me.ComboC09.Visible = False
                Me.ComboC32.Visible = False
                Me.LabC18.Visible = False
                Me.Label1.Visible = False
            End If
            ' CheckBox2 is the inverse of Pub_use_barcode; UnLocks applies the same rule again.
            If Pub_use_barcode = False Then
                Me.CheckBox2.Checked = True
            Else
                Me.CheckBox2.Checked = False
            End If
            ' A non-blank PriByReceivedID builds the query from it and blocks add, query and
            ' import; edit and delete also stay off unless PribolEdit is set.
            If PriByReceivedID.Trim <> "" Then
                mycnStr = fun_FormSQL_formLoad(Me, PriByReceivedID, "A", False, myByReceivedIDIn, "", False, "")
                cmdAdd.Enabled = False
                Cquest.Enabled = False
                cmdInput1.Enabled = False
                If Not PribolEdit Then
                    cmdEdit.Enabled = False
                    cmdDelete.Enabled = False
                End If
            Else
                mycnStr = fun_FormSQL_formLoad(Me, PA01, "A", False, "", "", True, "")
            End If
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            ' A non-empty PA01 disables more buttons, on top of whatever the branch above already
            ' disabled.
            If PA01 <> "" Then
                cmdAdd.Enabled = False
                cmdDelete.Enabled = False
                Cquest.Enabled = False
                cmdHelp.Enabled = False
                Cbarcode.Enabled = False
                cmdInput1.Enabled = False
            End If
            ' The key is set after Fill because the columns come from the query. Duplicate A01/A02
            ' pairs make setting PrimaryKey throw, which lands in the Catch and closes the form.
            With mydt1
                Dim dc(1) As DataColumn       '資料行陣列
                dc(0) = mydt1.Columns("A01")  '主鍵資料行參考
                dc(1) = mydt1.Columns("A02")
                .PrimaryKey = dc   '主鍵應用
            End With
            ' The form opens on the newest row. ResetBindings(False) refreshes bound values
            ' without a schema change.
            myRS.DataSource = mydt1
            myRS.MoveLast()
            myRS.ResetBindings(False)
            '--------------------DataGrid顯示-----------------------------------------------
            subShowData(True, False)


            Locks()
            Call SetButtons2(True, True, False, False)
            myDataFlag = 0
            If PuC952 = "B" Then  '有無銷貨 採納
                LKC02.Visible = False
                LabC02.Visible = False
                TxtC02.Visible = False
            Else
                LKC02.Visible = True
                LabC02.Visible = True
                TxtC02.Visible = True
            End If
        Catch ex As Exception
            ' The Finally still runs, so mydt is disposed and sub_FormLoadMose(False) pairs with
            ' the earlier True call even on failure.
            ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        Finally
            mydt.Dispose()
            sub_FormLoadMose(False)
        End Try
        '與 取得ITEM() 函數使用一樣類型的條碼機 只抓代碼不處理功能修改
        ToolTip2.SetToolTip(TxtIn, fw("使用條碼機刷條碼，或直接輸入商品代碼按ENTER尋找商品"))
        ' TextBoxes and grid text columns are set to OnHalf, with txtC05 and txtIN passed
        ' alongside Disable.
        ImeSet(Me, "TextBox", Windows.Forms.ImeMode.OnHalf, "txtC05,txtIN", Windows.Forms.ImeMode.Disable)
        ImeSet(Me, "DataGridViewTextBoxColumn", Windows.Forms.ImeMode.OnHalf, "", Windows.Forms.ImeMode.Disable)
        '產品圖片 
        If PuC768 = "A" Then
        End If
        ' The picture box and its label show only when PuC772 = "A"; AllowDrop is set either way.
        If PuC772 = "A" Then
            objPicBox.Owner = Me
            Me.PictureBox1.Visible = True
            Me.Label3.Visible = True
        Else
            Me.PictureBox1.Visible = False
            Me.Label3.Visible = False
        End If

        Me.PictureBox1.AllowDrop = True
        ' Reopening from frmAPToReverseAll restores the position that FormClosed saved on the
        ' owner.
        If Not Me.Owner Is Nothing AndAlso Me.Owner.Name = "frmAPToReverseAll" Then
            Me.Location = New Point(CType(Me.Owner, frmAPToReverseAll).frm_LO_X, CType(Me.Owner, frmAPToReverseAll).frm_LO_Y)
        End If


    End Sub

    ''' <summary>
    ''' Writes the location back to the owner so the next instance opened from it appears in the
    ''' same place, then disposes both tables.
    ''' </summary>
    Private Sub frmPurchase_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If Not Me.Owner Is Nothing AndAlso Me.Owner.Name = "frmAPToReverseAll" Then
            CType(Me.Owner, frmAPToReverseAll).frm_LO_X = Me.Location.X
            CType(Me.Owner, frmAPToReverseAll).frm_LO_Y = Me.Location.Y
        End If
        mydt1.Dispose()
        mydt2.Dispose()
        Me.Dispose()

    End Sub
    ''' <summary>
    ''' The first non-minimized resize only records the size. Later, SubAutoFromX runs only when the
    ''' width differs from the recorded value by more than 10 pixels.
    ''' </summary>
    Private Sub frmPurchase_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState <> FormWindowState.Minimized Then
            If PrevResizeX = 0 Then
                PrevResizeX = Me.Size.Width
                PrevResizeY = Me.Size.Height
            Else
                If Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
                    SubAutoFromX(Me, PrevResizeX)
                End If
            End If
            'DataGridView dgv 顯示欄位編輯、凍結欄位設定、排序用 檢視欄位設定  PubItemImageShow圖示顯示
            reGVitem(DataGridView1, TxtIn.Location.Y + 45, Me.Size.Width - ColA03, Me.Size.Height - (TxtIn.Location.Y + 45 + 35), PuImageHight, 1, False)
            ' CheckBox2 sits 5 pixels left of TxtIn, LabType sits just above ButtonToOther, and
            ' ButtonDeLOther takes ButtonToOther's exact spot.
            CheckBox2.Left = TxtIn.Left - CheckBox2.Width - 5
            LabType.Left = ButtonToOther.Left
            LabType.Top = ButtonToOther.Top - LabType.Height
            ButtonDeLOther.Left = ButtonToOther.Left
            ButtonDeLOther.Top = ButtonToOther.Top
            Dim myH As Integer
            ' Splits the grid area in thirds. For example, if reGVitem leaves DataGridView1 at
            ' 600, myH is 200, DataGridView1 becomes 400, and DataGridView2 starts 1 pixel below
            ' it with height 200 - 20 = 180.
            myH = RoundS(DataGridView1.Height / 3, 0)
            DataGridView1.Height = myH * 2
            DataGridView2.Top = DataGridView1.Top + DataGridView1.Height + 1
            DataGridView2.Left = DataGridView1.Left
            DataGridView2.Width = DataGridView1.Width
            DataGridView2.Height = myH - ColA03
        End If
    End Sub
    Private Sub frmPurchase_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If Me.ActiveControl.Name = DataGridView1.Name Then
        End If
    End Sub

    ''' <summary>
    ''' Under frmAPToReverseAll, the owner's DGV5 moves one row down, frm_open is set and this form
    ''' closes. Otherwise myRS advances and subShowData redraws. On the last row only a message
    ''' appears, and an empty myRS does nothing.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If Not Me.Owner Is Nothing AndAlso Me.Owner.Name = "frmAPToReverseAll" Then
            ' This reads DGV5.CurrentRow, so the owner's grid must have a current row.
            If CType(Me.Owner, frmAPToReverseAll).DGV5.CurrentRow.Index <> CType(Me.Owner, frmAPToReverseAll).DGV5.RowCount - 1 Then
                CType(Me.Owner, frmAPToReverseAll).DGV5.CurrentCell = CType(Me.Owner, frmAPToReverseAll).DGV5.Rows(CType(Me.Owner, frmAPToReverseAll).DGV5.CurrentRow.Index + 1).Cells(0)
                CType(Me.Owner, frmAPToReverseAll).frm_open = True
                Me.Close()
            Else
                MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")  '顯示"已經是最後一筆資料了!"
            End If
            Exit Sub
        End If
        If myRS.Count > 0 Then
            If myRS.Position < myRS.Count - 1 Then
                myRS.MoveNext()
                subShowData(True, False)
            Else
                MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")  '顯示"已經是最後一筆資料了!"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirrors cmdNext, moving one row up and stopping with a message at index 0.
    ''' </summary>
    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        If Not Me.Owner Is Nothing AndAlso Me.Owner.Name = "frmAPToReverseAll" Then
            If CType(Me.Owner, frmAPToReverseAll).DGV5.CurrentRow.Index <> 0 Then
                CType(Me.Owner, frmAPToReverseAll).DGV5.CurrentCell = CType(Me.Owner, frmAPToReverseAll).DGV5.Rows(CType(Me.Owner, frmAPToReverseAll).DGV5.CurrentRow.Index - 1).Cells(0)
                CType(Me.Owner, frmAPToReverseAll).frm_open = True
                Me.Close()
            Else
                MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")  '顯示"已經是第一筆資料了!"
            End If
            Exit Sub
        End If
        If myRS.Count > 0 Then
            If myRS.Position > 0 Then
                myRS.MovePrevious()
                subShowData(True, False)
            Else
                MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")  '顯示"已經是第一筆資料了!"
            End If
        End If

    End Sub
    ''' <summary>
    ''' Jumps to row 0 of DGV5 or myRS. When already there, it shows the first-row message instead
    ''' of reloading.
    ''' </summary>
    Private Sub cmdFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFirst.Click
        If Not Me.Owner Is Nothing AndAlso Me.Owner.Name = "frmAPToReverseAll" Then
            If CType(Me.Owner, frmAPToReverseAll).DGV5.CurrentRow.Index <> 0 Then
                CType(Me.Owner, frmAPToReverseAll).DGV5.CurrentCell = CType(Me.Owner, frmAPToReverseAll).DGV5.Rows(0).Cells(0)
                CType(Me.Owner, frmAPToReverseAll).frm_open = True
                Me.Close()
            Else
                MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")  '顯示"已經是第一筆資料了!"
            End If
            Exit Sub
        End If
        If myRS.Count > 0 Then
            If myRS.Position > 0 Then
                myRS.MoveFirst()
                subShowData(True, False)
            Else
                MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")  '顯示"已經是第一筆資料了!"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Jumps to the final row of DGV5 or myRS. When already there, it shows the last-row message.
    ''' </summary>
    Private Sub cmdLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLast.Click
        If Not Me.Owner Is Nothing AndAlso Me.Owner.Name = "frmAPToReverseAll" Then
            If CType(Me.Owner, frmAPToReverseAll).DGV5.CurrentRow.Index <> CType(Me.Owner, frmAPToReverseAll).DGV5.RowCount - 1 Then
                CType(Me.Owner, frmAPToReverseAll).DGV5.CurrentCell = CType(Me.Owner, frmAPToReverseAll).DGV5.Rows(CType(Me.Owner, frmAPToReverseAll).DGV5.RowCount - 1).Cells(0)
                CType(Me.Owner, frmAPToReverseAll).frm_open = True
                Me.Close()
            Else
                MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")  '顯示"已經是最後一筆資料了!"
            End If
            Exit Sub
        End If
        If myRS.Count > 0 Then
            If myRS.Position < myRS.Count - 1 Then
                myRS.MoveLast()
                subShowData(True, False)
            Else
                MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")  '顯示"已經是最後一筆資料了!"
            End If
        End If
    End Sub
    ''' <summary>
    ''' View mode: header boxes get LockColor and become read-only or disabled, TxtIn is cleared and
    ''' skipped by Tab, and the grids turn read-only.
    ''' </summary>
    Private Sub Locks()

        TxtA01.BackColor = LockColor
        TxtC01.BackColor = LockColor
        TxtC05.BackColor = LockColor
        TxtC08.BackColor = LockColor

        ComboC09.BackColor = LockColor
        TxtC30.BackColor = LockColor
        TxtC31.BackColor = LockColor

        ComboC32.BackColor = LockColor
        TxtC02.BackColor = LockColor

        '-----------------

        TxtA01.ReadOnly = True
        TxtC01.ReadOnly = True
        TxtC05.ReadOnly = True
        TxtC08.ReadOnly = True
        ComboC09.Enabled = False
        TxtC30.ReadOnly = True
        TxtC31.ReadOnly = True
        ComboC32.Enabled = False
        TxtC02.ReadOnly = True
        '-----------------
        TxtIn.BackColor = LockColor
        TxtIn.TabStop = False
        TxtIn.ReadOnly = True
        TxtIn.Text = ""
        LabEditEND.Visible = True
        If PuC19 = "A" Then
        End If
        CheckBox2.Enabled = False
        ' A white selection color plus ClearSelection makes rows look unselected while viewing.
        DataGridView1.DefaultCellStyle.SelectionBackColor = Color.White

        DataGridView1.ReadOnly = True
        DataGridView1.ClearSelection()
        ' Column 0 of DataGridView1 and G2ColDel of DataGridView2 show only in edit mode; UnLocks
        ' turns them back on.
        DataGridView1.Columns(0).Visible = False
        ' ButtonDeLOther and ButtonToOther work only while viewing; UnLocks disables them.
        ButtonDeLOther.Enabled = True
        ButtonToOther.Enabled = True
        ' The ColFlag column (19) is visible in view mode only when PuC156 = "A"; UnLocks only
        ' locks it.
        If PuC156 = "A" Then
            DataGridView1.Columns(ColFlag).Visible = True    '系統旗標
        Else
            DataGridView1.Columns(ColFlag).Visible = False    '系統旗標
        End If
        DataGridView2.DefaultCellStyle.SelectionBackColor = Color.White

        DataGridView2.ReadOnly = True
        DataGridView2.ClearSelection()
        DataGridView2.Columns(G2ColDel).Visible = False
    End Sub

    ''' <summary>
    ''' Edit mode: reverses Locks for the header boxes, TxtIn and both grids, but keeps computed or
    ''' code-filled columns read-only. TxtA01 stays locked.
    ''' </summary>
    Private Sub UnLocks()

        TxtC01.BackColor = SelectColor
        TxtC05.BackColor = UnLockColor
        TxtC08.BackColor = SelectColor

        ComboC09.BackColor = UnLockColor
        TxtC30.BackColor = UnLockColor
        TxtC31.BackColor = UnLockColor

        ComboC32.BackColor = UnLockColor
        TxtC02.BackColor = SelectColor

        '-----------------

        TxtC01.ReadOnly = False
        TxtC05.ReadOnly = False
        TxtC08.ReadOnly = False
        ComboC09.Enabled = True
        TxtC30.ReadOnly = False
        TxtC31.ReadOnly = False
        ComboC32.Enabled = True
        TxtC02.ReadOnly = False
        '-----------------

        If PuC19 = "A" Then
        End If

        unlock_combo_hw_set(ComboC09, myDataFlag)


        ' This must follow the ReadOnly/colour lines above. When Pub不鎖定員工 is False, it disables
        ' TxtC08 and repaints it LockColor, overriding the SelectColor just set.
        If Not Pub不鎖定員工 Then
            TxtC08.Enabled = Pub不鎖定員工
            TxtC08.BackColor = LockColor
        End If

        TxtIn.BackColor = UnLockColor
        TxtIn.TabStop = True
        TxtIn.ReadOnly = False
        LabEditEND.Visible = False
        ' The grid becomes editable, but columns 2, 3, 6, 8, ColC05 (11), ColC06 (12), ColQty
        ' (13), Col有效日 (15) and ColFlag (19) stay read-only; quantity changes only through code.
        DataGridView1.Columns(0).Visible = True
        DataGridView1.ReadOnly = False
        DataGridView1.Columns(2).ReadOnly = True
        DataGridView1.Columns(3).ReadOnly = True
        DataGridView1.Columns(ColC05).ReadOnly = True
        DataGridView1.Columns(ColC06).ReadOnly = True
        DataGridView1.Columns(6).ReadOnly = True
        DataGridView1.Columns(8).ReadOnly = True
        DataGridView1.Columns(ColQty).ReadOnly = True    '只能用CODE 
        DataGridView1.Columns(Col有效日).ReadOnly = True  '有效日
        DataGridView1.Columns(ColFlag).ReadOnly = True    '系統旗標
        set_salegrid_first_into(DataGridView1, "C01Name")
        ' Resets CheckBox2 from Pub_use_barcode each time editing starts, discarding any change
        ' made in the previous edit.
        If Pub_use_barcode = False Then
            Me.CheckBox2.Checked = True
        Else
            Me.CheckBox2.Checked = False
        End If
        CheckBox2.Enabled = True

        ButtonDeLOther.Enabled = False
        ButtonToOther.Enabled = False
        If myDataFlag > 0 Then
        End If
        ' DataGridView2 gets its delete column and becomes editable, while G2ColSC01 and G2ColC01
        ' stay locked.
        DataGridView2.Columns(G2ColDel).Visible = True
        DataGridView2.ReadOnly = False
        DataGridView2.Columns(G2ColSC01).ReadOnly = True
        DataGridView2.Columns(G2ColC01).ReadOnly = True
    End Sub


End Class
