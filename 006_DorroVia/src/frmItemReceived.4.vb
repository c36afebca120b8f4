' Shows goods-receiving documents one at a time in a read-only view and lets the user page through
' them. On load, the form sets up its layout and buttons from settings and permissions, fills the
' combo boxes, builds a query, fills mydt1 and binds it through myRS, then shows the last record
' and locks the fields with Locks. Some owners change this: frmItemNewAdd and frmItemInput2 start
' a new document and pass their items to SaleCodeAdd. When the owner is frmAPToReverseAll, the
' navigation buttons move the owner's grid instead of myRS, and the form's screen position is
' passed back and forth through the owner's frm_LO_X and frm_LO_Y.
Imports System.IO.Ports
Imports System.Math
Imports System.Management
Imports System.Data.SqlTypes
Imports PrintTools

Imports MessagingToolkit.Barcode
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging

Partial Public Class frmItemReceived
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each step depends on the one before it: combos are filled before SelectedValue is set, mydt1
    ''' is filled before it gets a key and is bound, and the record is shown and locked before any
    ''' owner-driven add runs.
    ''' </summary>
    Private Sub frmItemReceived_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim LocationWS As String = ""
        Dim mydt As New DataTable
        LabelPAY1.Text = "" : LabelPAY1.Tag = ""
        Text = IIf(Fun_Days.titletype = True, "[" & Me.Name & "]", "") & fw("商品進貨")
        ' Only when both PuC109 and PuC882 are "A", the header controls are shifted and ComboC06
        ' is moved onto ComboC18's row and shown. Otherwise it keeps its designer position and
        ' visibility.
        If Fun_Days.PuC109 = "A" AndAlso Fun_Days.PuC882 = "A" Then
            LabC01.Left = 276 : TxtC01.Left = 359 : txtC19.Left = 441
            LabC18.Left = 571 : ComboC18.Left = 658 : LabC06.Left = 797 : ComboC06.Left = 881
            LabC06.Top = LabC18.Top : ComboC06.Top = ComboC18.Top : LabC06.Visible = True
            ComboC06.Visible = True
        End If
        ' TxtC13, ckC36 and their labels appear only when PuC19 is "A" and PuUC06 is "Y"; Locks
        ' applies the same test again.
        If Fun_Days.PuC19 = "A" And Fun_Days.PuUC06 = "Y" Then
            TxtC13.Visible = True : lblC13.Visible = True : ckC36.Visible = True
            LinkLabelC36.Visible = True
        Else
            TxtC13.Visible = False : lblC13.Visible = False : ckC36.Visible = False
            LinkLabelC36.Visible = False
        End If

        If Fun_Days.PuC836 = "B" Then ComboC33.Visible = False : LabC33.Visible = False Else ComboC33.Visible = True : LabC33.Visible = True
        If Fun_Days.PuC844 = "B" Then DataGridView2.Visible = False Else DataGridView2.Visible = True
        Icon = MBastIn.AppFromIcon()
        Fun_frmAuto.SetFontSize(Me)
        If Fun_Days.PubItemImageShow = True Then DataGridView1.RowTemplate.Height = Fun_Days.PuImageHight
        If Fun_Days.PubleTest = True Then WindowState = FormWindowState.Maximized

        Try
            ' After this call, pub_add1, pub_edit1, pub_del1 and pub_qry1 decide which buttons
            ' stay enabled for this form's myFromID.
            Call Fun_App.EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            If pub_add1 = False Then
                cmdAdd.Enabled = False : cmdInput.Enabled = False : cmdInput1.Enabled = False
            End If
            If pub_edit1 = False Then cmdEdit.Enabled = False
            If pub_del1 = False Then cmdDelete.Enabled = False
            If pub_qry1 = False Then CprnLabel.Enabled = False : Cbarcode.Enabled = False : cmdPrn.Enabled = False

            ' A second check under ID "1004" reads pub_exe1. cmdPAdd is disabled only when a login
            ' ID is present and that right is missing, so an empty login leaves the button as it
            ' is.
            Call Fun_App.EZ_POWER("1004", True, True, True, True, Nothing, Nothing, Nothing, Nothing, pub_exe1)
            If (Fun_Days.PubLoginID.Trim() <> "") AndAlso pub_exe1 = False Then
                cmdPAdd.Enabled = False
            End If

            If Fun_Days.PuC261 = "A" Then
                objPicBox.Owner = Me
                PictureBox1.Visible = True : Label2.Visible = True
            Else
                PictureBox1.Visible = False : Label2.Visible = False
            End If
            PictureBox1.AllowDrop = True
            Fun_Days.ComboLists_dt(ComboA02, Fun_Days.pub_dt_TBA004)
            ComboA02.SelectedValue = "A"
            Dim Fi59Err1 As String = "依會計設定科目拋轉(可自行至會計系統內定義)"


            ' Lists TBA140 entries whose A01 begins with "5", each shown as A01 followed by C01.
            Fun_Days.ComboLists(ComboC33, "select A01 as cNo,rtrim(A01)+' '+C01 as cText from TBA140 " & _
                                          "where A01 like '5%' order by A01", Fi59Err1, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Dim g As System.Drawing.Graphics = Me.CreateGraphics()
            Call Fun_AppTooL.fun_comboAutoWith(g, ComboC33)

            Fun_Days.ComboLists(ComboC18, fun_ComboTSQL.fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            '商品調撥
            Fun_Days.ComboLists(ComboC06, fun_ComboTSQL.fun_ComboWarehouseTSQL(""), "無調撥", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            ' Preselects the default warehouse. It must come after ComboC18 is filled, or there
            ' would be no item to match.
            ComboC18.SelectedValue = Fun_Days.PuWarehouse
            If Fun_Days.PuC109 = "B" Then
                ComboC18.Visible = False : LabC18.Visible = False
            End If

            ' CheckBox2 starts checked exactly when Pub_use_barcode is False.
            If Pub_use_barcode = False Then CheckBox2.Checked = True Else CheckBox2.Checked = False

            ' A non-blank PriByReceivedID opens one given document. When the owner is frmPurchase,
            ' the query is built again with that number in the fifth argument, and this replaces
            ' the first query. Adding, importing and querying are then turned off, and edit and
            ' delete are also turned off unless PribolEdit is True.
            If PriByReceivedID.Trim() <> "" Then ''從指定單號帶入 新增的意思
                mycnStr = fun_FromTSQL.fun_FormSQL_formLoad(Me, PriByReceivedID, "A", False, "", "", False, "")
                If Not (Me.Owner Is Nothing) AndAlso Me.Owner.Name = "frmPurchase" Then
                    mycnStr = fun_FromTSQL.fun_FormSQL_formLoad(Me, "", "", False, PriByReceivedID, "", False, "")
                End If

                cmdAdd.Enabled = False : cmdInput.Enabled = False : cmdInput1.Enabled = False : Cquest.Enabled = False
                cmdInput1.Enabled = False
                '若非可編輯則 cmdEdit.Enabled=false:cmdDelete.Enabled = false
                If PribolEdit = False Then cmdEdit.Enabled = False : cmdDelete.Enabled = False
            Else
                mycnStr = fun_FromTSQL.fun_FormSQL_formLoad(Me, PA01, "A", False, "", "", False, "")
            End If

            ' Whichever query was built above fills mydt1, which becomes the source of myRS.
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            ' A non-empty PA01 disables almost every action, so only editing remains possible.
            If PA01 <> "" Then
                ''編輯新增模式不行有任何動作
                cmdAdd.Enabled = False : cmdInput.Enabled = False : cmdInput1.Enabled = False : cmdDelete.Enabled = False : Cquest.Enabled = False : cmdHelp.Enabled = False
                Cbarcode.Enabled = False : CprnLabel.Enabled = False : cmdInput1.Enabled = False
            End If
            ' Sets the key to the pair A01 and A02. If the loaded rows repeat a pair, this line
            ' throws, and the outer Catch shows the error and closes the form.
            mydt1.PrimaryKey = New DataColumn() {mydt1.Columns("A01"), mydt1.Columns("A02")}
            ' Copy gives mydtdiff its own snapshot of the loaded rows, separate from the bound
            ' mydt1.
            mydtdiff.Clear() : mydtdiff = mydt1.Copy
            ' The view opens on the last row of the query result.
            myRS.DataSource = mydt1 : myRS.MoveLast() : myRS.ResetBindings(False)
            txtMail.BackColor = Fun_Days.UnLockColor
            ' subShowData fills the fields for the current record, PItem is selected in the grid,
            ' and Locks then makes everything read-only. SetButtons2 and myDataFlag 0 mark this as
            ' browse mode.
            Call subShowData(True, False) : sub_ItemDataGridViewSelect(PItem) : Locks()
            SetButtons2(True, True, False, False)
            myDataFlag = 0
            '從 frmItemNewAdd  申請商品 新增 商品 並直接 加入 進貨 單中
            If Not (Me.Owner Is Nothing) Then
                If Me.Owner.Name = "frmItemNewAdd" Then
                    ' Starts a new document, then adds the owner's aRets items. leDaBiCo_dg1 stays
                    ' False while the rows go in, and Finally sets it back and runs
                    ' dg1_DataBindingComplete_sub once.
                    cmdAdd_Click(cmdAdd, System.EventArgs.Empty)
                    Try
                        leDaBiCo_dg1 = False
                        Call SaleCodeAdd(CType(Me.Owner, frmItemNewAdd).aRets, "", Nothing, False, 1, 0, "", "", "", False)
                    Catch EE As Exception
                        ' Err.Raise passes the failure on. Finally still runs first, and then the
                        ' outer Catch shows the message and closes the form.
                        Err.Description = Err.Description
                        Err.Raise(1)
                    Finally
                        leDaBiCo_dg1 = True : dg1_DataBindingComplete_sub()
                    End Try

                ElseIf Me.Owner.Name = "frmItemInput2" Then
                    '尋找明細資料 掃瞄1指定的單號 將數量加入
                    If cmdAdd.Enabled = True Then
                        ' Runs only if cmdAdd is still enabled; the permission check,
                        ' PriByReceivedID or PA01 may have disabled it above. Unlike the
                        ' frmItemNewAdd path, this one also passes the owner's dtI and True.
                        cmdAdd_Click(cmdAdd, System.EventArgs.Empty)

                        Try
                            leDaBiCo_dg1 = False
                            Call SaleCodeAdd(CType(Me.Owner, frmItemInput2).aRets, "", CType(Me.Owner, frmItemInput2).dtI, True, 1, 0, "", "", "", False)
                        Catch EE As Exception
                            Err.Description = Err.Description
                            Err.Raise(1)
                        Finally
                            leDaBiCo_dg1 = True : dg1_DataBindingComplete_sub()
                        End Try
                    End If
                End If
            End If

        Catch ex As Exception
            ' Any failure during loading shows a message and closes the form, so it never stays
            ' open half-built.
            Fun_Days.ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        Finally
            mydt.Dispose()
        End Try

        ToolTip2.SetToolTip(TxtIn, fw("使用條碼機刷條碼，或直接輸入商品代碼按ENTER尋找商品"))
        ' Fields listed by name, txtC12 through txtIN, get a different IME mode from the other
        ' text boxes.
        Fun_Days.ImeSet(Me, "TextBox", System.Windows.Forms.ImeMode.OnHalf _
             , "txtC12,txtC13,txtC14,txtIN" _
             , Windows.Forms.ImeMode.Disable)

        Fun_Days.ImeSet(Me, "DataGridViewTextBoxColumn", System.Windows.Forms.ImeMode.OnHalf, "", Windows.Forms.ImeMode.Disable)

        ToolTip2.SetToolTip(ButtonToOther, fw("將目前進貨單產生一筆進貨費用，拋轉到當月損益，列入費用類。"))
        ToolTip2.SetToolTip(ButtonDeLOther, fw("將目前進貨單產生的進貨費用取消。"))
        ' Timer1 runs only when fun_Debug.Inck is False.
        If fun_Debug.Inck = False Then Timer1.Enabled = True
        '有使用會員系統
        If Fun_Days.PuC768 = "A" Then
            TxtC25.Visible = True : LabC25.Visible = True
        Else
            TxtC25.Visible = False : LabC25.Visible = False
        End If
        ' Reopens at the position saved by FormClosed, so each document opened from
        ' frmAPToReverseAll appears in the same spot.
        If Not (Me.Owner Is Nothing) AndAlso Me.Owner.Name = "frmAPToReverseAll" Then
            Location = New Point(CType(Me.Owner, frmAPToReverseAll).frm_LO_X, CType(Me.Owner, frmAPToReverseAll).frm_LO_Y)
        End If
        ' Timer2 starts only when both the purchase number and the purchase date are non-blank.
        If my_s採購單號.Trim() <> "" And my_s採購日期.Trim() <> "" Then Timer2.Start()

    End Sub

    ''' <summary>
    ''' The position is written back to the owner first, then the picture box, both tables and the
    ''' form are disposed.
    ''' </summary>
    Private Sub frmItemReceived_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not (Me.Owner Is Nothing) AndAlso Me.Owner.Name = "frmAPToReverseAll" Then
            CType(Me.Owner, frmAPToReverseAll).frm_LO_X = Location.X
            CType(Me.Owner, frmAPToReverseAll).frm_LO_Y = Location.Y
        End If
        objPicBox.Dispose() : mydt1.Dispose() : mydt2.Dispose() : Me.Dispose()
    End Sub

    ''' <summary>
    ''' The first resize only records the form size. Later ones rescale controls only when the width
    ''' differs from the recorded width by more than 10 pixels, so small drags don't relayout.
    ''' </summary>
    Private Sub frmItemReceived_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState <> FormWindowState.Minimized Then
            If PrevResizeX = 0 Then
                PrevResizeX = Me.Size.Width : PrevResizeY = Me.Size.Height
            Else
                If Abs(PrevResizeX - Me.Size.Width) > 10 Then Fun_frmAuto.SubAutoFromX(Me, PrevResizeX)
            End If
            ' The grid top is TxtIn.Y + 45 and its height is the form height minus (TxtIn.Y + 80).
            ' With TxtIn at Y 100 and a 700-pixel form, that gives a top of 145 and a height of
            ' 520.
            Call Fun_App.reGVitem(DataGridView1, TxtIn.Location.Y + 45, Me.Size.Width - 15, Me.Size.Height - (TxtIn.Location.Y + 45 + 35), Fun_Days.PuImageHight, ColImage, False)
            CheckBox2.Left = TxtIn.Left - CheckBox2.Width - 5

            ' When PuC844 is "A", the grid space is split two thirds and one third. A 600-pixel
            ' DataGridView1 gives inTval 200, so grid 1 becomes 400 high, and grid 2 starts 1
            ' pixel below it with a height of 195.
            If Fun_Days.PuC844 = "A" Then
                Dim inTval As Integer = RoundS(DataGridView1.Height / 3, 0)
                DataGridView1.Height = inTval * 2
                DataGridView2.Top = DataGridView1.Top + DataGridView1.Height + 1
                DataGridView2.Left = DataGridView1.Left
                DataGridView2.Width = DataGridView1.Width
                DataGridView2.Height = inTval - 5
            End If
        End If
    End Sub
    Private Sub frmItemReceived_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If Me.ActiveControl.Name = DataGridView1.Name Then
        End If
    End Sub

    ''' <summary>
    ''' When the owner is frmAPToReverseAll, the owner's DGV1 moves one row down, frm_open is set on
    ''' the owner, and this form closes, leaving it to the owner to open the next document.
    ''' Otherwise myRS moves forward. Text 1220 is shown on the last row.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If Not (Me.Owner Is Nothing) AndAlso Me.Owner.Name = "frmAPToReverseAll" Then
            If CType(Me.Owner, frmAPToReverseAll).DGV1.CurrentRow.Index <> CType(Me.Owner, frmAPToReverseAll).DGV1.RowCount - 1 Then
                CType(Me.Owner, frmAPToReverseAll).DGV1.CurrentCell = CType(Me.Owner, frmAPToReverseAll).DGV1.Rows(CType(Me.Owner, frmAPToReverseAll).DGV1.CurrentRow.Index + 1).Cells(0)
                CType(Me.Owner, frmAPToReverseAll).frm_open = True
                Me.Close()
            Else
                MsgBox_fw(MBastIn.LanguageText("1220", ""), MsgBoxStyle.OkOnly, "") : Return
            End If
        Else
            If myRS.Count > 0 Then
                If myRS.Position < myRS.Count - 1 Then
                    myRS.MoveNext() : subShowData(True, False)
                Else
                    MsgBox_fw(MBastIn.LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Works like cmdNext_Click in the opposite direction. Text 1221 is shown when already on the
    ''' first row, whether that row is in the owner's grid or in myRS.
    ''' </summary>
    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        If Not (Me.Owner Is Nothing) AndAlso Me.Owner.Name = "frmAPToReverseAll" Then
            If CType(Me.Owner, frmAPToReverseAll).DGV1.CurrentRow.Index <> 0 Then
                CType(Me.Owner, frmAPToReverseAll).DGV1.CurrentCell = CType(Me.Owner, frmAPToReverseAll).DGV1.Rows(CType(Me.Owner, frmAPToReverseAll).DGV1.CurrentRow.Index - 1).Cells(0)
                CType(Me.Owner, frmAPToReverseAll).frm_open = True
                Me.Close()
            Else
                MsgBox_fw(MBastIn.LanguageText("1221", ""), MsgBoxStyle.OkOnly, "") : Return
            End If
        Else
            If myRS.Count > 0 Then
                If myRS.Position > 0 Then
                    myRS.MovePrevious() : subShowData(True, False)
                Else
                    MsgBox_fw(MBastIn.LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' In owner mode, jumps the owner's grid to row 0. Locally it calls MoveFirst only when not
    ''' already at position 0.
    ''' </summary>
    Private Sub cmdFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFirst.Click
        If Not (Me.Owner Is Nothing) AndAlso Me.Owner.Name = "frmAPToReverseAll" Then
            If CType(Me.Owner, frmAPToReverseAll).DGV1.CurrentRow.Index <> 0 Then
                CType(Me.Owner, frmAPToReverseAll).DGV1.CurrentCell = CType(Me.Owner, frmAPToReverseAll).DGV1.Rows(0).Cells(0)
                CType(Me.Owner, frmAPToReverseAll).frm_open = True
                Me.Close()
            Else
                MsgBox_fw(MBastIn.LanguageText("1221", ""), MsgBoxStyle.OkOnly, "") : Return
            End If
        Else

            If myRS.Count > 0 Then
                If myRS.Position > 0 Then
                    myRS.MoveFirst() : subShowData(True, False)
                Else
                    MsgBox_fw(MBastIn.LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' In owner mode, jumps to the owner's last grid row. Locally it calls MoveLast only when not
    ''' already at the end. Text 1220 is shown otherwise.
    ''' </summary>
    Private Sub cmdLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLast.Click
        If Not (Me.Owner Is Nothing) AndAlso Me.Owner.Name = "frmAPToReverseAll" Then
            If CType(Me.Owner, frmAPToReverseAll).DGV1.CurrentRow.Index <> CType(Me.Owner, frmAPToReverseAll).DGV1.RowCount - 1 Then
                CType(Me.Owner, frmAPToReverseAll).DGV1.CurrentCell = _
                    CType(Me.Owner, frmAPToReverseAll).DGV1.Rows(CType(Me.Owner, frmAPToReverseAll).DGV1.RowCount - 1).Cells(0)
                CType(Me.Owner, frmAPToReverseAll).frm_open = True
                Me.Close()
            Else
                MsgBox_fw(MBastIn.LanguageText("1220", ""), MsgBoxStyle.OkOnly, "") : Return
            End If
        Else
            If myRS.Count > 0 Then
                If myRS.Position < myRS.Count - 1 Then
                    myRS.MoveLast() : subShowData(True, False)
                Else
                    MsgBox_fw(MBastIn.LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts every header field into browse state: lock color, ReadOnly or Disabled. It also clears
    ''' and locks the scan box TxtIn and hides the grid edit columns.
    ''' </summary>
    Private Sub Locks()
        TxtA01.BackColor = Fun_Days.LockColor : ComboA02.BackColor = Fun_Days.LockColor : TxtC01.BackColor = Fun_Days.LockColor
        TxtC02.BackColor = Fun_Days.LockColor : TxtC04.BackColor = Fun_Days.LockColor : ComboC06.BackColor = Fun_Days.LockColor
        TxtC09.BackColor = Fun_Days.LockColor : TxtC11.BackColor = Fun_Days.LockColor : TxtC12.BackColor = Fun_Days.LockColor
        TxtC13.BackColor = Fun_Days.LockColor : txtC14.BackColor = Fun_Days.LockColor : txtC15.BackColor = Fun_Days.LockColor
        txtC19.BackColor = Fun_Days.LockColor : TxtTotal.BackColor = Fun_Days.LockColor : ComboC18.BackColor = Fun_Days.LockColor
        TxtC23.BackColor = Fun_Days.LockColor : txtC24.BackColor = Fun_Days.LockColor

        TxtC25.BackColor = Fun_Days.LockColor : ComboC33.BackColor = Fun_Days.LockColor : txtC34.BackColor = Fun_Days.LockColor

        TxtA01.ReadOnly = True : ComboA02.Enabled = False : TxtC01.ReadOnly = True
        TxtC02.ReadOnly = True : TxtC04.ReadOnly = True : ComboC06.Enabled = False
        TxtC09.ReadOnly = True : TxtC11.ReadOnly = True : TxtC12.ReadOnly = True
        TxtC13.ReadOnly = True : ckC36.Enabled = False : txtC14.ReadOnly = True
        txtC15.ReadOnly = True : txtC19.ReadOnly = True : TxtTotal.ReadOnly = True
        ComboC18.Enabled = False : TxtC23.ReadOnly = True : txtC24.ReadOnly = True
        TxtC25.ReadOnly = True : CheckBoxC30.Enabled = False : ComboC33.Enabled = False
        txtC34.ReadOnly = True

        ' The same PuC19 and PuUC06 test used on load. When it fails, TxtC13, ckC36 and
        ' LinkLabelC36 are hidden here too, and LKC13 is hidden in both cases.
        If Fun_Days.PuC19 = "A" And Fun_Days.PuUC06 = "Y" Then
            LKC13.Visible = False : lblC13.Visible = True
        Else
            LKC13.Visible = False : lblC13.Visible = False
            TxtC13.Visible = False
            ckC36.Visible = False
            LinkLabelC36.Visible = False
        End If

        LinkLabC23.Visible = True : LinkLabel2.Visible = True : LabC23.Visible = False
        ' TxtIn is emptied and removed from the tab order, so no scan can be typed while locked.
        CType(TxtIn, TextBoxBase).BackColor = Fun_Days.LockColor : TxtIn.TabStop = False : TxtIn.ReadOnly = True : TxtIn.Text = ""

        CheckBox2.Enabled = False : LabEditEND.Visible = True
        ' Grid changes run with leDaBiCo_dg1 set to False, and any error while changing the
        ' columns is ignored, so the rest of the lock still finishes.
        Try
            leDaBiCo_dg1 = False
            Me.DataGridView1.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.White
            Me.DataGridView1.ReadOnly = True : Me.DataGridView1.ClearSelection()
            ' Hides the delete column ColDel and the ColLocaEdit column, and shows ColC12, for
            ' read-only viewing.
            Me.DataGridView1.Columns(ColDel).Visible = False : Me.DataGridView1.Columns(ColC12).Visible = True
            Me.DataGridView1.Columns(ColLocaEdit).Visible = False
        Catch ex As Exception
        Finally
            leDaBiCo_dg1 = True
        End Try

        Me.DataGridView2.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.White
        Me.DataGridView2.ReadOnly = True : Me.DataGridView2.ClearSelection()
        Me.DataGridView2.Columns(G2ColDel).Visible = False
        ' The expense buttons are hidden while locked, and Linksummons is shown.
        ButtonDeLOther.Visible = False : ButtonToOther.Visible = False : Linksummons.Visible = True
    End Sub

End Class
