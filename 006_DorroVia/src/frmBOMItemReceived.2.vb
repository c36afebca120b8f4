' Shows and edits received-goods records in a modal form. The form loads rows from a query built
' by fun_FormSQL_formLoad into mydt1, binds them through myRS, and shows the current record with
' subShowData. gHelp passes in a record ID and an edit flag before ShowDialog, and Load reads both
' to narrow the query and disable buttons. When the owner form is frmAPToReverseAll, the
' navigation buttons move the owner's grid row and close this form instead of moving myRS, and the
' window position is passed back and forth with that owner. Locks and UnLocks switch the fields
' and grid between browse and edit state.
Imports System.Runtime.InteropServices
Imports MySharpZip
Imports Utility
Imports MessagingToolkit.QRCode
Imports System.Math
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Threading
Imports BarcodeLib
Imports System.Security.Cryptography
Imports Microsoft

Partial Public Class frmBOMItemReceived
    Inherits System.Windows.Forms.Form

#Region "Init FormLoad ..."


    ''' <summary>
    ''' Sets the private fields that Load reads, then blocks in ShowDialog and returns the result
    ''' flag, which is reset to False first so a dialog that never sets it returns False. FormClosed
    ''' disposes the form, so each call needs a new instance.
    ''' </summary>
    Public Function gHelp(ByVal ByReceivedID As String, Optional ByVal bolEdit As Boolean = True) As Boolean

        PrileByReceivedOK = False
        PriByReceivedID = ByReceivedID
        PribolEdit = bolEdit
        Me.ShowDialog()
        Return PrileByReceivedOK

    End Function

    ''' <summary>
    ''' F8 is handled in every state; the other keys act only while myDataFlag is nonzero, and Load
    ''' sets it to 0.
    ''' </summary>
    Private Sub frmItemReceived_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        If e.KeyCode = Keys.F8 Then Power_show(Me, True, Me.myFromID)

        If myDataFlag Then
            Try
                Select Case e.KeyCode
                    Case Keys.F1
                        ' The first F1 press only moves focus to TxtIn. A press while TxtIn
                        ' already has focus toggles CheckBox2 through its Tag: "A" becomes "B"
                        ' with the item-code caption, and any other Tag, including Nothing,
                        ' becomes "A" with the barcode caption.
                        If Not TxtIn.Focused Then
                            TxtIn.Focus()
                        Else
                            If CheckBox2.Tag = "A" Then
                                CheckBox2.Text = fw("商品代碼")
                                CheckBox2.Tag = "B"
                            Else
                                CheckBox2.Text = fw("商品條碼")
                                CheckBox2.Tag = "A"
                            End If
                        End If
                        TxtIn.Focus()

                    Case Keys.F2

                    Case Keys.F3

                End Select

            Catch ex As Exception
                ' Any failure in the key handling is reported through ShowMsg instead of
                ' propagating out of the event.
                ShowMsg(Me, ex, Err)
            End Try
        End If

    End Sub

    Private Sub frmItemReceived_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim dtR As New DataTable

        LabelPAY1.Text = ""
        LabelPAY1.Tag = ""

        ' When titletype is set, the form name in brackets is put before the caption.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text

        If (PuC19 = "A") Then
            TxtC13.Visible = False
            lblC13.Visible = False
        Else
            TxtC13.Visible = False
            lblC13.Visible = False
        End If

        Me.Icon = AppFromIcon()
        Fun_frmAuto.SetFontSize(Me)

        If PubItemImageShow = True Then
            DataGridView1.RowTemplate.Height = PuImageHight
        End If

        If PubleTest Then Me.WindowState = FormWindowState.Maximized

        Try
            ' The permission flags pub_add1, pub_edit1, pub_del1 and pub_qry1 are passed to
            ' EZ_POWER for this form's ID before they are tested below.
            Call EZ_POWER(Me.myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)

            If pub_add1 = True Then
                cmdAdd.Enabled = False
            Else
                cmdAdd.Enabled = False
            End If

            If pub_edit1 = True Then
                cmdEdit.Enabled = False
            Else
                cmdEdit.Enabled = False
            End If

            If pub_del1 = True Then
                cmdDelete.Enabled = False
            Else
                cmdDelete.Enabled = False
            End If

            If pub_qry1 = True Then
                Cbarcode.Enabled = False
                cmdPrn.Enabled = False
            Else
                Cbarcode.Enabled = False
                cmdPrn.Enabled = False
            End If

            If PuC261 = "A" Then
                objPicBox.Owner = Me
                PictureBox1.Visible = False
                Label2.Visible = False

            Else
                PictureBox1.Visible = False
                Label2.Visible = False
            End If

            PictureBox1.AllowDrop = False

            ' The value member is A01 and the display text joins A01 and C01 from TBA004.
            ComboLists(ComboA02, "Select A01 as cNo,A01+C01 as cText from TBA004", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboLists(ComboC18, fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' The warehouse list is filled before the default warehouse is selected, so the value
            ' can be matched.
            ComboC18.SelectedValue = PuWarehouse

            If PuC109 = "B" Then
                ComboC18.Visible = False
                LabC18.Visible = False
            Else
            End If

            If pub_use_barcode = False Then
                CheckBox2.Checked = False
            Else
                CheckBox2.Checked = False
            End If

            ' With a record ID, the query is built for that ID alone. If the owner is frmPurchase,
            ' the query is rebuilt with the ID passed in a different argument, which replaces the
            ' first result. Adding and querying are then turned off, and editing and deleting too
            ' when the caller passed bolEdit False.
            If PriByReceivedID.Trim <> "" Then
                mycnStr = fun_FormSQL_formLoad(Me, PriByReceivedID, "A", False, "", "", False, "")
                If Me.Owner IsNot Nothing Then
                    If Me.Owner.Name = "frmPurchase" Then mycnStr = fun_FormSQL_formLoad(Me, "", "", False, PriByReceivedID, "", False, "")
                End If
                cmdAdd.Enabled = False
                Cquest.Enabled = False
                If Not PribolEdit Then
                    cmdEdit.Enabled = False
                    cmdDelete.Enabled = False
                End If

            Else
                mycnStr = fun_FormSQL_formLoad(Me, PA01, "A", False, "", "", False, "")
            End If

            ' The shared command and adapter run the chosen SQL and append the result rows to
            ' mydt1.
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)

            ' A non-empty PA01 also turns off add, delete, query, help and barcode, whichever
            ' branch built the query.
            If PA01 <> "" Then
                cmdAdd.Enabled = False
                cmdDelete.Enabled = False
                Cquest.Enabled = False
                cmdHelp.Enabled = False
                Cbarcode.Enabled = False
            End If

            ' The composite key of A01 and A02 is set before the copy, so mydtdiff is built with
            ' the same structure and key as mydt1 and holds the loaded rows.
            mydt1.PrimaryKey = {mydt1.Columns("A01"), mydt1.Columns("A02")}
            mydtdiff.Clear()
            mydtdiff = mydt1.Copy

            ' MoveLast makes the last loaded row the current record. ResetBindings(False)
            ' refreshes the bound values without re-reading the schema.
            myRS.DataSource = mydt1
            myRS.MoveLast()
            myRS.ResetBindings(False)

            subShowData(True, False)

            sub_ItemDataGridViewSelect(PItem)

            Call Locks()

            ' After the buttons are set, myDataFlag is reset to 0, which the KeyUp handler reads
            ' as browse state.
            Call SetButtons2(True, True, False, False)
            myDataFlag = 0

            ' The owner's name picks an automatic start. frmItemNewAdd always starts an add and
            ' feeds in its aRets. frmItemInput2 does so only when cmdAdd is still enabled, and
            ' also passes its dtI table with the final flag True.
            If Me.Owner IsNot Nothing Then
                If Me.Owner.Name = "frmItemNewAdd" Then
                    cmdAdd_Click(cmdAdd, System.EventArgs.Empty)
                    SaleCodeAdd(CType(Owner, frmItemNewAdd).aRets, "", Nothing, False)
                ElseIf Me.Owner.Name = "frmItemInput2" Then
                    If cmdAdd.Enabled Then
                        cmdAdd_Click(cmdAdd, System.EventArgs.Empty)
                        SaleCodeAdd(CType(Owner, frmItemInput2).aRets, "", CType(Owner, frmItemInput2).dtI, True)
                    End If
                End If
            End If

        Catch ex As Exception
            ' A failure during loading is reported and the form closes instead of showing partial
            ' data.
            Call ShowMsg(Me, ex, Err)
            Me.Close()
        Finally
            dtR.Dispose()
        End Try

        ToolTip2.SetToolTip(Me.TxtIn, fw("使用條碼機刷條碼，或直接輸入商品代碼按ENTER尋找商品"))
        ' Text boxes and grid text columns get half-width IME input, and IME is disabled for the
        ' listed code and input boxes.
        ImeSet(Me, "TextBox", ImeMode.OnHalf, "txtC12,txtC13,txtC14,txtIN", ImeMode.Disable)
        ImeSet(Me, "DataGridViewTextBoxColumn", ImeMode.OnHalf, "", ImeMode.Disable)

        ToolTip2.SetToolTip(ButtonToOther, fw("將目前進貨單產生一筆進貨費用，拋轉到當月損益，列入費用類。"))
        ToolTip2.SetToolTip(ButtonDeLOther, fw("將目前進貨單產生的進貨費用取消。"))

        ' Timer1 starts only when fun_Debug.Inck is False.
        If Not fun_Debug.Inck Then
            Timer1.Enabled = True
        End If

        If (PuC768 = "A") Then
            TxtC25.Visible = False
            LabC25.Visible = False
        Else
            TxtC25.Visible = False
            LabC25.Visible = False
        End If
        ' The position stored on frmAPToReverseAll by FormClosed is restored, so records opened
        ' one after another from that list reappear in the same place.
        If Me.Owner IsNot Nothing Then
            If Me.Owner.Name = "frmAPToReverseAll" Then
                Me.Location = New System.Drawing.Point(CType(Me.Owner, frmAPToReverseAll).frm_LO_X, CType(Me.Owner, frmAPToReverseAll).frm_LO_Y)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the window position to frmAPToReverseAll before releasing the picture box, both data
    ''' tables and the form itself. The form is not usable after it closes.
    ''' </summary>
    Private Sub frmItemReceived_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Me.Owner IsNot Nothing Then
            If Me.Owner.Name = "frmAPToReverseAll" Then
                CType(Me.Owner, frmAPToReverseAll).frm_LO_X = Me.Location.X
                CType(Me.Owner, frmAPToReverseAll).frm_LO_Y = Me.Location.Y
            End If
        End If
        objPicBox.Dispose()
        mydt1.Dispose()
        mydt2.Dispose()
        Me.Dispose()
    End Sub

    Private Sub frmItemReceived_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize

        If Me.WindowState = FormWindowState.Minimized Then Exit Sub

        ' The first resize only sets the baseline width and height and sizes the grid to 25 px
        ' less than the form width and 50 px above the form bottom. For example, a 1000x700 form
        ' with the grid top at 150 gives a grid of 975x500.
        If PrevResizeX = 0 Then
            PrevResizeX = Me.Size.Width
            PrevResizeY = Me.Size.Height
            DataGridView1.Width = Me.Size.Width - 25
            DataGridView1.Height = Me.Size.Height - DataGridView1.Top - 50
        Else
            ' Later resizes rescale controls only when the width differs from PrevResizeX by more
            ' than 10 px. For example, with PrevResizeX at 800, a width of 805 is ignored and 820
            ' triggers SubAutoFromX. Height-only changes skip this block.
            If Abs(PrevResizeX - Me.Size.Width) > 10 Then
                SubAutoFromX(Me, PrevResizeX)
                DataGridView1.Width = Me.Size.Width - 25
                DataGridView1.Height = Me.Size.Height - DataGridView1.Top - 50
            End If
        End If
        ' The item grid is laid out again on every resize that is not a minimize, starting 45 px
        ' below PictureBox1.
        reGVitem(DataGridView1, PictureBox1.Location.Y + 45, Me.Size.Width - ColC07, Me.Size.Height - (PictureBox1.Location.Y + 45 + 35), PuImageHight, 1, False)
    End Sub

    Private Sub frmItemReceived_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If Me.ActiveControl.Name = DataGridView1.Name Then

        End If
    End Sub

#End Region

#Region "cmdNext, cmdPrevious, cmdFirst, cmdLast ..."

    ''' <summary>
    ''' With frmAPToReverseAll as owner, moving forward means selecting the next row in the owner's
    ''' DGV1, setting its frm_open flag and closing this form. At the owner's last row, message 1220
    ''' is shown instead. Exit Sub keeps myRS from moving as well.
    ''' </summary>
    Private Sub cmdNext_Click(sender As System.Object, e As System.EventArgs) Handles cmdNext.Click
        If Me.Owner IsNot Nothing Then
            If Me.Owner.Name = "frmAPToReverseAll" Then
                If CType(Me.Owner, frmAPToReverseAll).DGV1.CurrentRow.Index <> CType(Me.Owner, frmAPToReverseAll).DGV1.RowCount - 1 Then
                    CType(Me.Owner, frmAPToReverseAll).DGV1.CurrentCell = CType(Me.Owner, frmAPToReverseAll).DGV1.Rows(CType(Me.Owner, frmAPToReverseAll).DGV1.CurrentRow.Index + 1).Cells(0)
                    CType(Me.Owner, frmAPToReverseAll).frm_open = True
                    Me.Close()
                Else
                    MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
                End If
                Exit Sub
            End If
        End If
        ' Count above 0 guards against an empty table. For example, with 3 rows at Position 2 no
        ' move happens and message 1220 is shown.
        If myRS.Count > 0 Then
            If myRS.Position < (myRS.Count - 1) Then
                myRS.MoveNext()
                subShowData(True, False)
            Else
                MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors cmdNext_Click in reverse: it moves back one row in the owner's grid or in myRS, and
    ''' shows message 1221 at the first row.
    ''' </summary>
    Private Sub cmdPrevious_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrevious.Click
        If Me.Owner IsNot Nothing Then
            If Me.Owner.Name = "frmAPToReverseAll" Then
                If CType(Me.Owner, frmAPToReverseAll).DGV1.CurrentRow.Index <> 0 Then
                    CType(Me.Owner, frmAPToReverseAll).DGV1.CurrentCell = CType(Me.Owner, frmAPToReverseAll).DGV1.Rows(CType(Me.Owner, frmAPToReverseAll).DGV1.CurrentRow.Index - 1).Cells(0)
                    CType(Me.Owner, frmAPToReverseAll).frm_open = True
                    Me.Close()
                Else
                    MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
                End If
                Exit Sub
            End If
        End If
        If myRS.Count > 0 Then
            If myRS.Position > 0 Then
                myRS.MovePrevious()
                subShowData(True, False)
            Else
                MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Jumps to row 0 of the owner's grid or of myRS, and shows message 1221 when that row is
    ''' already current.
    ''' </summary>
    Private Sub cmdFirst_Click(sender As System.Object, e As System.EventArgs) Handles cmdFirst.Click
        If Me.Owner IsNot Nothing Then
            If Me.Owner.Name = "frmAPToReverseAll" Then
                If CType(Me.Owner, frmAPToReverseAll).DGV1.CurrentRow.Index <> 0 Then
                    CType(Me.Owner, frmAPToReverseAll).DGV1.CurrentCell = CType(Me.Owner, frmAPToReverseAll).DGV1.Rows(0).Cells(0)
                    CType(Me.Owner, frmAPToReverseAll).frm_open = True
                    Me.Close()
                Else
                    MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
                End If
                Exit Sub
            End If
        End If
        If myRS.Count > 0 Then
            If myRS.Position > 0 Then
                myRS.MoveFirst()
                subShowData(True, False)
            Else
                MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Jumps to the final row of the owner's grid or of myRS, and shows message 1220 when that row
    ''' is already current.
    ''' </summary>
    Private Sub cmdLast_Click(sender As System.Object, e As System.EventArgs) Handles cmdLast.Click
        If Me.Owner IsNot Nothing Then
            If Me.Owner.Name = "frmAPToReverseAll" Then
                If CType(Me.Owner, frmAPToReverseAll).DGV1.CurrentRow.Index <> CType(Me.Owner, frmAPToReverseAll).DGV1.RowCount - 1 Then
                    CType(Me.Owner, frmAPToReverseAll).DGV1.CurrentCell = CType(Me.Owner, frmAPToReverseAll).DGV1.Rows(CType(Me.Owner, frmAPToReverseAll).DGV1.RowCount - 1).Cells(0)
                    CType(Me.Owner, frmAPToReverseAll).frm_open = True
                    Me.Close()
                Else
                    MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
                End If
                Exit Sub
            End If
        End If
        If myRS.Count > 0 Then
            If myRS.Position < (myRS.Count - 1) Then
                myRS.MoveLast()
                subShowData(True, False)
            Else
                MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub

#End Region

#Region "Locks, UnLocks ..."

    ''' <summary>
    ''' Browse state: each header field gets LockColor. Text boxes become read-only, and combo boxes
    ''' and the check box are disabled because they have no ReadOnly property.
    ''' </summary>
    Private Sub Locks()
        TxtA01.BackColor = LockColor
        ComboA02.BackColor = LockColor
        TxtC01.BackColor = LockColor
        TxtC02.BackColor = LockColor
        TxtC04.BackColor = LockColor
        TxtC09.BackColor = LockColor
        TxtC11.BackColor = LockColor
        TxtC12.BackColor = LockColor
        TxtC13.BackColor = LockColor
        txtC14.BackColor = LockColor
        txtC15.BackColor = LockColor
        txtC19.BackColor = LockColor
        TxtTotal.BackColor = LockColor
        ComboC18.BackColor = LockColor
        TxtC23.BackColor = LockColor
        txtC24.BackColor = LockColor
        TxtC25.BackColor = LockColor

        TxtA01.ReadOnly = True
        ComboA02.Enabled = False
        TxtC01.ReadOnly = True
        TxtC02.ReadOnly = True
        TxtC04.ReadOnly = True
        TxtC09.ReadOnly = True
        TxtC11.ReadOnly = True
        TxtC12.ReadOnly = True
        TxtC13.ReadOnly = True
        txtC14.ReadOnly = True
        txtC15.ReadOnly = True
        txtC19.ReadOnly = True
        TxtTotal.ReadOnly = True

        ComboC18.Enabled = False
        TxtC23.ReadOnly = True
        txtC24.ReadOnly = True
        TxtC25.ReadOnly = True
        CheckBoxC30.Enabled = False

        If (PuC19 = "A") And PuUC06 = "Y" Then
            LKC13.Visible = False
            lblC13.Visible = False
        Else
            LKC13.Visible = False
            lblC13.Visible = False
            TxtC13.Visible = False
        End If

        ' The scan box is cleared and removed from the tab order so it cannot collect input while
        ' browsing.
        TxtIn.BackColor = LockColor
        TxtIn.TabStop = False
        TxtIn.ReadOnly = True
        TxtIn.Text = ""
        CheckBox2.Enabled = False
        ' A white selection background plus ClearSelection leaves no highlighted row in browse
        ' state. Column 0 is hidden here and shown again by UnLocks.
        DataGridView1.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView1.ReadOnly = True
        DataGridView1.ClearSelection()
        DataGridView1.Columns(0).Visible = False

        ' Both expense buttons are hidden in browse state.
        ButtonDeLOther.Visible = False
        ButtonToOther.Visible = False

    End Sub

    ''' <summary>
    ''' Edit state: only the fields set below are reopened. TxtA01, ComboA02, TxtC04, TxtTotal,
    ''' txtC24 and TxtC25 keep the locked state from Locks, and txtC19 keeps LockColor.
    ''' </summary>
    Private Sub UnLocks()
        TxtC01.BackColor = SelectColor
        TxtC02.BackColor = SelectColor
        TxtC09.BackColor = UnLockColor
        TxtC11.BackColor = SelectColor
        TxtC12.BackColor = UnLockColor
        TxtC13.BackColor = UnLockColor
        txtC14.BackColor = UnLockColor
        txtC15.BackColor = UnLockColor
        TxtC23.BackColor = UnLockColor
        txtC19.BackColor = LockColor
        ComboC18.BackColor = UnLockColor

        TxtC01.ReadOnly = False
        TxtC02.ReadOnly = False
        TxtC09.ReadOnly = False
        TxtC11.ReadOnly = False
        TxtC12.ReadOnly = False
        TxtC13.ReadOnly = False
        txtC14.ReadOnly = False
        txtC15.ReadOnly = False
        TxtC23.ReadOnly = False
        ComboC18.Enabled = True
        CheckBoxC30.Enabled = True
        ' unlock_combo_hw_set receives the current myDataFlag, so that flag must already hold the
        ' edit mode when UnLocks is called.
        unlock_combo_hw_set(ComboC18, myDataFlag)
        ' This step runs after TxtC11 has been given SelectColor and made writable. When Pub不鎖定員工
        ' is False, it overrides that by disabling the box and restoring LockColor.
        If Pub不鎖定員工 = False Then
            TxtC11.Enabled = Pub不鎖定員工
            TxtC11.BackColor = LockColor
        End If

        TxtIn.BackColor = UnLockColor
        TxtIn.TabStop = True
        TxtIn.ReadOnly = False
        ' The grid becomes editable except for columns 2, 3 and 5 and the columns held in ColC08,
        ' ColC07, ColAmt and ColQty, which stay computed or lookup-only.
        DataGridView1.Columns(0).Visible = True
        DataGridView1.ReadOnly = False
        DataGridView1.Columns(2).ReadOnly = True
        DataGridView1.Columns(ColC08).ReadOnly = True
        DataGridView1.Columns(3).ReadOnly = True
        DataGridView1.Columns(5).ReadOnly = True

        DataGridView1.Columns(ColC07).ReadOnly = True

        DataGridView1.Columns(ColAmt).ReadOnly = True
        DataGridView1.Columns(ColQty).ReadOnly = True

        set_salegrid_first_into(DataGridView1, "C01Name")

        ' The flag column is shown only when PuC156 is "A".
        If PuC156 = "A" Then
            DataGridView1.Columns(ColFlag).Visible = True
        Else
            DataGridView1.Columns(ColFlag).Visible = False
        End If

        ' The barcode setting is inverted here: CheckBox2 starts checked when pub_use_barcode is
        ' False and unchecked when it is True, and the user can then switch it.
        If pub_use_barcode = False Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If
        CheckBox2.Enabled = True

        ButtonDeLOther.Visible = False
        ButtonToOther.Visible = False

        If (PuC19 = "A") And PuUC06 = "Y" Then
            LKC13.Visible = False
            lblC13.Visible = False
        Else
            LKC13.Visible = False
            lblC13.Visible = False
            TxtC13.Visible = False
        End If

        ' The email link and lblC21 are cleared and the link disabled, so no details from the
        ' previous record stay visible while editing.
        Me.LinkLabelEMAIL.Text = ""
        Me.lblC21.Text = ""
        LinkLabelEMAIL.Enabled = False

    End Sub

#End Region

End Class
