' Shows deleted customer orders for browsing and final removal. Load fills mydt1 with the
' TBB009L_D header rows through AdoConn1 and binds it to myRS. It then hides the entry buttons and
' locks the boxes, combos and grids. Each real move of myRS ends in subShowData, which fills the
' header and loads the service lines into mydt2 and the item lines into mydt3, then recomputes the
' money boxes through SamMoney. cmdDelete removes the current order from the three _D tables in
' one transaction, and Cquest refills mydt1 from a search. The other handlers follow the order
' entry screen; most of them return early unless myDataFlag is 1 (add) or 2 (edit), or unless the
' box they use is writable. SetButtons2 and cmdCancel switch between those modes.
Partial Public Class frmCustOrderDelete

    ''' <summary>The deleted orders (TBB009L_D, fun_FormSQL_formLoad), or the one handed in by gHelp, shown read-only: only
    ''' browsing, finding, and removing a deleted order for good are offered.</summary>
    Private Sub frmCustOrderDelete_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        title1 = fw("訂單刪除查詢")
        ' The caption puts the form's name in brackets ahead of the title only when titletype is
        ' set; otherwise it is the title alone.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & title1
        Me.Icon = AppFromIcon()
        ' All six tax controls follow one setting: they show only when PuC19 is "A", and any other
        ' value hides all of them.
        For Each c As Control In {Txttax1, Txttax2, Txttax3, Labeltax1, Labeltax2, Labeltax3}
            c.Visible = (PuC19 = "A")
        Next
        ' The busy state set here is undone by the call in the Finally below, so it is reset even
        ' when loading fails and the form closes.
        Fun_Days.sub_FormLoadMose(True)
        Call Fun_frmAuto.SetFontSize(Me)
        ' With item pictures on, every item row is made as tall as a picture, so the pictures
        ' grid_load_pic puts into the rows fit.
        If Fun_Days.PubItemImageShow Then DataGridView2.RowTemplate.Height = Fun_Days.PuImageHight
        fun_出貨順序公版(ComboC52, False)
        ' The shipping state offers only the values "1" and "3"; btnOut2 writes '3' into C45 when
        ' the order goes out.
        ComboListsNotDB(ComboC45, {"1", "3"}, {fw("待出貨"), fw("已出貨")})
        Try
            ' Only pub_del1 is read after the rights call; the add, edit and query rights are not
            ' used anywhere on this screen.
            Call EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            ' With no order number handed in, the delete right alone decides. With a number handed
            ' in, PribolDel must also be set, or the delete button stays disabled.
            cmdDelete.Enabled = pub_del1 AndAlso (PriByCustOrderID.Trim = "" OrElse PribolDel)
            ' The kind combo shows code and name joined (A01+C01) but keeps the code A01 as its
            ' value; "A" is then chosen as the default kind.
            ComboLists(ComboA02, "Select A01 as cNo,A01+C01 as cText from TBA004", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Combo_Warehouse(ComboC63, fun_ComboWarehouseTSQL("B"), "", Nothing, Nothing, Nothing, True)
            ComboA02.SelectedValue = "A"
            ComboC63.SelectedValue = PuWarehouse
            ' When PuC109 is "B" the warehouse combo is hidden, but it still holds PuWarehouse,
            ' and the handlers below still read its SelectedValue.
            If PuC109 = "B" Then ComboC63.Visible = False : LabC63.Visible = False
            ' An order number handed in loads just that order for the default kind, and searching
            ' is turned off so the screen stays on it.
            If PriByCustOrderID.Trim <> "" Then
                mycnStr = fun_FormSQL_formLoad(Me, PriByCustOrderID, ComboA02.SelectedValue, False, "", "", False, "")
                Cquest.Enabled = False
            Else
                mycnStr = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            End If
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            ' The key A01+A02 lets Cquest find the picked order with Rows.Find, which needs a
            ' primary key. Clear keeps the key, so it survives each refill.
            mydt1.PrimaryKey = New DataColumn() {mydt1.Columns("A01"), mydt1.Columns("A02")}
            myRS.DataSource = mydt1
            ' The last row fetched is shown first. With no rows, Position stays at -1 and
            ' subShowData blanks the header.
            myRS.MoveLast()
            myRS.ResetBindings(False)
            ' These buttons are hidden for good. SetButtons2 can show only cmdCancel, cmdUpdate,
            ' cmdPAdd, cmdsercut and cmdprocut again, so add, edit, item, import, copy and report
            ' stay out of reach from the tool bar.
            For Each b As ToolStripItem In {cmdAdd, cmdEdit, cmdUpdate, cmdCancel, cmdPAdd, cmdsercut, cmdprocut, cmdItem, cmdInput, cmdDeptInput, Ccopy, CReport}
                b.Visible = False
            Next
            ' GetAllTextBoxes searches nested containers too, so boxes inside panels and group
            ' boxes are locked along with the top-level ones.
            For Each t As TextBox In GetAllTextBoxes(Me)
                t.ReadOnly = True : t.BackColor = LockColor
            Next
            For Each c As ComboBox In {ComboA02, ComboC05, ComboC45, ComboC52, ComboC63}
                c.Enabled = False
            Next
            DataGridView1.ReadOnly = True : DataGridView2.ReadOnly = True
            ' The header and lines are shown before CHVIS and the PanelC108 test, so those run
            ' against the order already on screen.
            subShowData()
            CHVIS()
            PanelC108.Visible = (PuC108 = "A")
        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        Finally
            Fun_Days.sub_FormLoadMose(False)
        End Try
        ' The "no order" hint appears only for an empty list on an Access database with
        ' Pub_access_havedata set. TimerMSG3 hides it again after one tick.
        If myRS.Count = 0 AndAlso Pub_access_havedata AndAlso PubDBType = "ACCESS" Then Labelmsg3.Visible = True : TimerMSG3.Enabled = True
    End Sub

    ''' <summary>
    ''' Recurses depth-first through Controls. A TextBox is added without searching inside it, and
    ''' every other control is searched for nested boxes. For example, a form holding a panel with
    ''' two boxes yields those two boxes, and the panel itself is not returned.
    ''' </summary>
    Private Shared Function GetAllTextBoxes(ByVal parent As Control) As List(Of TextBox)
        Dim l As New List(Of TextBox)
        For Each c As Control In parent.Controls
            If TypeOf c Is TextBox Then l.Add(CType(c, TextBox)) Else l.AddRange(GetAllTextBoxes(c))
        Next
        Return l
    End Function

    ''' <summary>The current deleted order of myRS in the header (its whole row, FullRow), blank when there is none, with its services (TBB010L_D) and
    ''' items (TBB011L_D) in the grids' column order (ColXX, ItemColXX, as frmCustOrder shows an order) and the totals.</summary>
    Private Sub subShowData()
        ' myRS.Current is cast only when the list has rows, because an empty list has no current
        ' item; Nothing is passed instead.
        Dim row As DataRowView = frmCustOrder.FullRow(AdoConn1, "TBB009L_D", If(myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing))
        pub_ShowRecord(Me, row)
        If row IsNot Nothing Then
            ' TxtC05 copies the clerk combo's displayed text. PrileByCustOK is set only when an
            ' order was actually shown.
            TxtC05.Text = ComboC05.Text : PrileByCustOK = True
            ' dx_house follows the order's warehouse only when the fetched row has a C63 column.
            ' Otherwise it keeps its previous value, which the item query below uses to choose the
            ' stock table.
            If row.Row.Table.Columns.Contains("C63") Then dx_house = row("C63") & ""
        End If
        ' The number and kind are read back from the controls pub_ShowRecord just filled, so the
        ' lines always belong to the header on screen.
        Dim A01 As String = TxtA01.Text.Trim, A02 As String = ComboA02.SelectedValue & ""
        ' Service lines are the TBB010L_D rows of this order whose C24 is empty, ordered by C20.
        ' The C04 name is d.C02 when d.C27 is empty, else d.C27. The values after the SQL fill the
        ' ? markers by position: pub_點選用料 becomes column C43, then A01 and A02 fill the where
        ' clause.
        pub_FillLines(mydt2, "select 'DL' as G1D,rtrim(a.C01) as C01,b.C01 as C01Name,a.C02,a.C03,a.C07,a.C09,a.C10,a.C15,c.C01 as C15Name,a.C17,a.C04," &
            Ft_IIF("d.C27=''", "d.C02", "d.C27") & " as C04Name,a.C18,a.C19,a.C20,a.C21,a.C22,a.C23,a.A03,a.C14 as G1Flag,b.C02 as DefAmt,? as C43" &
            " from (((TBB010L_D a left join TBA015 b on a.C01=b.A01) left join TBA151 c on a.C15=c.A01) left join TBA007 d on a.C04=d.A01)" &
            " where a.A01=? and a.A02=? and a.C24='' order by a.C20", pub_點選用料, A01, A02)
        ' Item lines come from TBB011L_D, ordered by A03. They are joined to the item, unit and
        ' TBA007 names, to the stock table that Ft_TBB5_A01C01 picks for dx_house, and to per-item
        ' sums of TBB005 over rows whose A03 differs from dx_house. Missing values become 0 or
        ' '0'. The ? markers take dx_house, then A01, then A02.
        pub_FillLines(mydt3, "select 'DL' as G2D,'' as G2Image,rtrim(a.C01) as C01,rtrim(b.C01) as C01Name,a.C02," & Ft_IIF_Isnull("x.C01", "''") & " as Unit,a.C03,a.C04,a.C06," &
            "a.C07,a.C08,a.C10,a.C05," & Ft_IIF("c.C27=''", "c.C02", "c.C27") & " as C05Name,b.C04 as kindid,b.C06 as staffp,a.C11,a.C12,a.C13,a.C14,a.C15,a.C16,a.A03,a.C18 as G2Flag," &
            "rtrim(a.C17) as C17,'' as C17List," & Ft_IIF_Isnull("d.C01", "0") & " as inv," & Ft_IIF_Isnull("d.C04", "0") & " as pur," & Ft_IIF_Isnull("d.C03", "0") & " as ord,b.C09 as DefAmt," &
            "a.C19,a.C20,a.C21,a.C22,a.C23,a.C24,a.C25,a.C02 as C02Old,b.C59 as free," & Ft_IIF_Isnull("e.C01", "'0'") & " as uninv," & Ft_IIF_Isnull("e.C03", "'0'") & " as unord," &
            Ft_IIF_Isnull("e.C04", "'0'") & " as unpur,a.C19 as DisType,a.C20 as DisCode,a.C21 as DisDelID," & Ft_IIF_Isnull("a.C26", "0") & " as DedPoint" &
            " from (((((TBB011L_D a left join TBA011 b on a.C01=b.A01) left join TBA105 x on b.C07=x.A01) left join TBA007 c on a.C05=c.A01)" &
            " left join " & Ft_TBB5_A01C01(dx_house, False) & " d on a.C01=d.A01)" &
            " left join (select A01,sum(C01) as C01,sum(C03) as C03,sum(C04) as C04 from TBB005 where A03<>? group by A01) e on a.C01=e.A01)" &
            " where a.A01=? and a.A02=? order by a.A03", dx_house, A01, A02)
        ' Binding after both tables are filled raises the DataBindingComplete handlers below,
        ' which write the header sums from the fresh lines.
        DataGridView1.DataSource = mydt2
        DataGridView2.DataSource = mydt3
        ' Resetting the counter lets the first scroll of this order load its pictures once (see
        ' DataGridView2_Scroll).
        load_pic_x = 0
        ' All three flags are set because both line tables were replaced: totals, tax and amount
        ' due are rebuilt together.
        SamMoney(True, True, True)
    End Sub

    Private Sub frmCustOrderDelete_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mydt1.Dispose() : mydt2.Dispose() : mydt3.Dispose()
    End Sub

    ''' <summary>The services and items grids share the room under the scan box (store type A: services on top).</summary>
    Private Sub frmCustOrderDelete_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' A minimized form does not report its working size, so the layout waits until the form is
        ' restored.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        ' The first resize only records the size. Later ones rescale the controls only when the
        ' width moved by more than 10 pixels: 1024 to 1030 is ignored, while 1024 to 1040 calls
        ' SubAutoFromX.
        If PrevResizeX = 0 Then
            PrevResizeX = Me.Size.Width : PrevResizeY = Me.Size.Height
        ElseIf Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
            SubAutoFromX(Me, PrevResizeX)
        End If
        ' The grids start 7 pixels below the scan box, and each gets half of what remains after a
        ' 40 pixel margin. For a height of 700 with yBased 160, that is (700-160-40)/2 = 250
        ' pixels per grid.
        Dim yBased As Integer = TxtIn.Top + TxtIn.Height + 7
        Dim h As Integer = CInt(Math.Round((Me.Size.Height - yBased - 40) / 2, 0))
        ' Store type "A" puts the services grid on top; any other value puts the items grid on
        ' top.
        Dim top As DataGridView = If(puStoreSaleType = "A", DataGridView1, DataGridView2)
        Dim bottom As DataGridView = If(puStoreSaleType = "A", DataGridView2, DataGridView1)
        ' Both grids end 5 pixels left of GroupBox1. The box is as tall as both grids together and
        ' starts 5 pixels above them.
        DataGridView1.Width = GroupBox1.Left - 5 : DataGridView2.Width = GroupBox1.Left - 5
        top.Top = yBased : top.Height = h
        bottom.Top = yBased + h + 1 : bottom.Height = h
        GroupBox1.Height = h * 2 : GroupBox1.Top = yBased - 5
    End Sub

    Private Sub frmCustOrderDelete_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' F8 opens the rights display for this form's ID.
        If e.KeyCode = Keys.F8 Then Power_show(Me, True, myFromID)
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If myRS.Count = 0 Then Exit Sub
        ' Moving past either end shows a message instead of moving, so subShowData runs only on a
        ' real move. cmdFirst shares message 1221 with this handler's counterpart, and cmdLast
        ' shares 1220.
        If myRS.Position < myRS.Count - 1 Then myRS.MoveNext() : subShowData() Else MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position > 0 Then myRS.MovePrevious() : subShowData() Else MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFirst.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position > 0 Then myRS.MoveFirst() : subShowData() Else MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLast.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position < myRS.Count - 1 Then myRS.MoveLast() : subShowData() Else MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>Removes the current deleted order (TBB009L_D) and its lines for good, after confirming; xdel tells gHelp's caller.</summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            ' The key is taken from myRS before anything is deleted, because the row itself is
            ' removed from mydt1 afterwards.
            If myRS.Count <= 0 Then Exit Sub
            Dim A01 As String = myRS.Current("A01") & "", A02 As String = myRS.Current("A02") & ""
            ' When bol_del is set the confirmation is skipped. Otherwise anything but OK leaves
            ' the order untouched.
            If Not bol_del AndAlso MsgBox_fw(LanguageText("1219", "") & " " & A01, MsgBoxStyle.OkCancel, PuMsgHand) <> MsgBoxResult.Ok Then Exit Sub
            ' The header and both line tables are deleted under one transaction on
            ' AdoConn1.objCmd. Any failed delete rolls all three back and rethrows to the outer
            ' Catch, so mydt1 keeps the row and xdel is not set.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            Try
                For Each tb As String In {"TBB009L_D", "TBB010L_D", "TBB011L_D"}
                    SqlP_Exec(AdoConn1, "delete from " & tb & " where A01=? and A02=?", A01, A02)
                Next
                AdoConn1.objCmd.Transaction.Commit()
            Catch
                AdoConn1.objCmd.Transaction.Rollback()
                Throw
            End Try
            ' xdel is set only after the commit, so gHelp's caller learns of a removal only when
            ' all three tables were cleared.
            xdel = True
            ' The row leaves mydt1 only after the commit. ResetBindings and subShowData then show
            ' whatever row myRS now points at, or a blank header when none is left.
            mydt1.Rows.Remove(CType(myRS.Current, DataRowView).Row)
            myRS.ResetBindings(False)
            subShowData()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>Finds deleted orders (frmCustOrderQuestDelete) and shows the one picked; Ccopy shows it as a new order with its lines.</summary>
    Private Sub Cquest_Click(sender As System.Object, e As System.EventArgs) Handles Cquest.Click, Ccopy.Click
        ' These arrays are filled by fun_FormSQL and gHelp. aRet(1) and aRet(2) are used below as
        ' the A01 and A02 of the picked order, and aSel builds the new list query.
        Dim colNames() As String = Nothing, colLen() As Double = Nothing, aRet() As String = Nothing, aSel() As String = Nothing
        Try
            Dim cSQLStr As String = fun_FormSQL(Me, colNames, colLen, aRet, aSel, False, "", False)
            ' When gHelp returns False the search was cancelled: the list and the shown order stay
            ' as they were.
            If Not New frmCustOrderQuestDelete().gHelp(Me.Text, cSQLStr, colNames, colLen, aRet, aSel, ComboA02.SelectedValue & "", ComboC63.SelectedValue & "") Then Exit Sub
            sub_FormLoadMose(True)
            ' Clear empties the rows but keeps the columns and the A01+A02 key, so the Find below
            ' still works after the refill.
            mydt1.Clear()
            mycnStr = fun_FormSQL_QuestToForm(Me.Name, aSel, False, "", "")
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            myRS.ResetBindings(False)
            ' Find looks up the picked key in the order of the primary key columns (A01, then
            ' A02), and IndexOf turns the row into the list position.
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {aRet(1), aRet(2)}))
            subShowData()
            ' Copying turns the shown order into an add. The number box gets the auto-number text,
            ' myDataFlag becomes 1, and SetButtons2(False) switches to input mode with the lines
            ' kept.
            If sender Is Ccopy Then TxtA01.Text = "自動編號" : myDataFlag = 1 : SetButtons2(False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            sub_FormLoadMose(False)
        End Try
    End Sub

    Private Sub ComboC63_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC63.SelectionChangeCommitted
        ' Only a user's choice raises this event. subShowData may later overwrite dx_house from
        ' the order's own C63.
        dx_house = ComboC63.SelectedValue & ""
        dx_house_name = ComboC63.Text
    End Sub

    ''' <summary>A cell value the grid cannot show is left as it is rather than raising the grid's dialog.</summary>
    Private Sub DataGridView_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError, DataGridView2.DataError
        e.ThrowException = False
    End Sub

    Private Sub DataGridView1_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        ' Each sum waits until its table has the quantity column (C22 for services, C02 for
        ' items), so a table not yet filled with the line columns is skipped.
        If mydt2.Columns.Contains("C22") Then getGVHeadSum(DataGridView1, mydt2, False, ColC01, ColC01Name, ColC22, False, Nothing, False)
    End Sub

    Private Sub DataGridView2_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridView2.DataBindingComplete
        If mydt3.Columns.Contains("C02") Then getGVHeadSum(DataGridView2, mydt3, True, ItemColC01, ItemColC01Name, ItemColC02, False, Nothing, False)
    End Sub

    ''' <summary>Opens the customer's record.</summary>
    Private Sub TxtC04L1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TxtC04L1.LinkClicked, TxtC04L.LinkClicked
        ' Without a customer code there is nothing to open, so neither link does anything.
        If TxtC04.Text.Trim = "" Then Exit Sub
        Dim frm As New frmCusomer
        frm.Owner = Me
        frm.gHelp_Show(TxtC04.Text.Trim, "")
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    Private Sub TimerMSG_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMSG.Tick
        ' One-shot timer: its first tick turns it off and hides the message.
        TimerMSG.Enabled = False
        LabelMSG.Visible = False
    End Sub

    ''' <summary>The "no order yet" hint shown at load goes away after its time.</summary>
    Private Sub TimerMSG3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMSG3.Tick
        TimerMSG3.Enabled = False
        Labelmsg3.Visible = False
    End Sub

    ''' <summary>Double-clicking a header of the item grid switches it between its normal and its enlarged size.</summary>
    Private Sub DataGridView2_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView2.ColumnHeaderMouseDoubleClick
        DataGridView2.BringToFront()
        ' A top of 55 marks the enlarged state that reGVitem sets. Clearing PrevResizeX makes the
        ' resize handler only record the size instead of rescaling, and then split the two grids
        ' again.
        If DataGridView2.Location.Y = 55 Then
            PrevResizeX = 0
            OnResize(System.EventArgs.Empty)
        Else
            ' Enlarges the item grid to start at 55 pixels, with the services grid's width and the
            ' form height less 85, using the large picture height.
            reGVitem(DataGridView2, 55, DataGridView1.Width, Size.Height - 85, PuBigImageHight, ItemColImage, True)
        End If
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' The caption swaps between code and barcode mode. CheckBox2.Text and its Tag are passed
        ' to fun_TSQL_ItemBaCode when an item is scanned.
        CheckBox2.Text = fw(If(CheckBox2.Checked, "代碼", "條碼"))
    End Sub

    ''' <summary>A service line shows its discount note (C18) as the tooltip.</summary>
    Private Sub DataGridView1_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellMouseEnter
        ' Header cells (index -1) and any row index past mydt2's last row are skipped, so
        ' mydt2.Rows is never indexed out of range.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.RowIndex > mydt2.Rows.Count - 1 Then Exit Sub
        Try
            ' If the note cannot be read, the Catch puts the error text in the tooltip instead.
            Dim note As String = mydt2.Rows(e.RowIndex)("C18").ToString.Trim
            DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = If(note = "", fw("無折扣說明"), note)
        Catch ex As Exception
            DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Err.Description
        End Try
    End Sub

    ''' <summary>An item line shows its discount note (C11) as the tooltip.</summary>
    Private Sub DataGridView2_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellMouseEnter
        ' Same bounds rule as the services grid, checked against mydt3.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.RowIndex > mydt3.Rows.Count - 1 Then Exit Sub
        Try
            Dim note As String = mydt3.Rows(e.RowIndex)("C11").ToString.Trim
            DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = If(note = "", fw("無折扣說明"), note)
        Catch ex As Exception
            DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Err.Description
        End Try
    End Sub

    ''' <summary>The item button of a line opens the item's stock list, or the bundle's list for a bundle line (C17).</summary>
    Private Sub DataGridView2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        ' Only clicks in the column bound to C01 go on. The test uses DataPropertyName, so it
        ' follows that column wherever it is placed.
        If e.RowIndex < 0 OrElse DataGridView2.Columns(e.ColumnIndex).DataPropertyName <> "C01" Then Exit Sub
        Try
            Dim r As DataRow = mydt3.Rows(e.RowIndex)
            If (r("C01") & "").Trim = "" Then Exit Sub
            ' A line with a bundle code in C17 opens the bundle list with the warehouse and the
            ' line quantity C02; any other line opens the stock list for the trimmed item code.
            If (r("C17") & "").Trim <> "" Then
                Dim gro As New frmItemGropList
                gro.gHelp(r("C01") & "", r("C01Name") & "", dx_house, dx_house_name, r("C02") & "")
            Else
                Dim item As New prnItemList
                item.Owner = Me
                item.gHelp((r("C01") & "").Trim, "", "0")
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>Double-clicking a line's picture opens it (Image\Item + item code).</summary>
    Private Sub DataGridView2_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        If e.RowIndex < 0 OrElse e.ColumnIndex <> ItemColImage Then Exit Sub
        ' The path is Apppath\Image\Item followed by the raw item code, with no extension added.
        ' The picture opens only if that exact file exists.
        Dim mypic As String = Apppath & "\Image\Item" & mydt3.Rows(e.RowIndex)("C01")
        If My.Computer.FileSystem.FileExists(mypic) Then frmLoadImage.gHelp(mypic)
    End Sub

    Private Sub DataGridView2_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView2.Scroll
        ' Pictures are loaded once per shown order. The counter is reset to 0 by subShowData, so
        ' only the first scroll after a new order loads them.
        If PubItemImageShow = False OrElse load_pic_x <> 0 Then Exit Sub
        grid_load_pic(DataGridView2, mydt3, ItemColImage, PuImageHight, "C01")
        load_pic_x += 1
    End Sub

    Private Sub LinkTax2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkTax2.LinkClicked
        SubTax2Click()
    End Sub

    Private Sub lKC705C_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lKC705C.LinkClicked
        ' Sends a Return key press to the member card box's key handler, so the link does exactly
        ' what Enter does there.
        TxtC04Card_KeyPress(TxtC04Card, New KeyPressEventArgs(ChrW(Keys.Return)))
    End Sub

    ''' <summary>Opens the carrier's tracking page for the order's shipment (carrier C59, number C60).</summary>
    Private Sub linkC60_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkC60.LinkClicked
        Dim url As String = ""
        ' Both the carrier and the tracking number are needed. When the page cannot be opened, the
        ' text pub_open_Logistics_http returns in url is shown.
        If TxtC59.Text.Trim = "" OrElse TxtC60.Text.Trim = "" Then Exit Sub
        If Not pub_open_Logistics_http(TxtC59.Text.Trim, TxtC60.Text.Trim, True, url) Then MsgBox_fw(url, MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>The payables, petty cash, vouchers and other payments whose source is this order number stay after the
    ''' order is deleted: each link opens its screen on them.</summary>
    Private Sub Link_請款單_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Link_請款單.LinkClicked
        ' Each link needs a shown order number. The helper screen is closed and disposed after
        ' gHelp returns, and the order is shown again here and after the petty cash screen.
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim d As New frmPayment
        d.gHelp_備註來源(AdoConn1.pu_GAflagType_訂單, TxtA01.Text.Trim, ComboC63.SelectedValue & "", False, "", False)
        d.Close() : d.Dispose()
        subShowData()
    End Sub

    Private Sub Link_零用金_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Link_零用金.LinkClicked
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim d As New frmPettycash
        d.gHelp_備註來源(AdoConn1.pu_GAflagType_訂單, TxtA01.Text.Trim, ComboC63.SelectedValue & "")
        d.Close() : d.Dispose()
        subShowData()
    End Sub

    Private Sub Linksummons_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Linksummons.LinkClicked
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim d As New frmSummons
        d.gHelp_備註來源(AdoConn1.pu_GAflagType_訂單, TxtA01.Text.Trim, ComboC63.SelectedValue & "")
        d.Close() : d.Dispose()
    End Sub

    Private Sub LinkOterPay_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkOterPay.LinkClicked
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim d As New frmOtherDS
        d.Owner = Me
        d.gHelp_備註來源(AdoConn1.pu_GAflagType_訂單, TxtA01.Text.Trim, ComboC63.SelectedValue & "")
        d.Close()
        subShowData()
    End Sub
End Class
Partial Public Class frmCustOrderDelete
#Region "新增、修改 (as frmCustOrder)"
    ''' <summary>Browse (bVal True: boxes, combos and grids locked) or input mode of the tool bar, as Load leaves it.</summary>
    Private Sub SetButtons2(ByVal bVal As Boolean)
        ' bVal True shows the browsing buttons and hides the editing ones; False does the reverse.
        ' Every box, combo and grid follows the same flag.
        For Each b As ToolStripItem In {cmdFirst, cmdPrevious, cmdNext, cmdLast, Cquest, cmdDelete, cmdPrn, cmdClose}
            b.Visible = bVal
        Next
        For Each b As ToolStripItem In {cmdCancel, cmdUpdate, cmdPAdd, cmdsercut, cmdprocut}
            b.Visible = Not bVal
        Next
        For Each t As TextBox In GetAllTextBoxes(Me)
            t.ReadOnly = bVal : t.BackColor = If(bVal, LockColor, UnLockColor)
        Next
        For Each c As ComboBox In {ComboA02, ComboC05, ComboC45, ComboC52, ComboC63}
            c.Enabled = Not bVal
        Next
        DataGridView1.ReadOnly = bVal : DataGridView2.ReadOnly = bVal
        ' The payment, deposit, clerk and carrier pickers work only in input mode. LabelPAYC90
        ' works only in browse mode, and its handler checks myDataFlag as well.
        For Each l As Control In {LabC37, LinkLabC90, linkP, linkC59}
            l.Enabled = Not bVal
        Next
        LabelPAYC90.Enabled = bVal
        ' In input mode the deposit becomes a link (LinkLabel46) in place of its plain label.
        LinkLabel46.Visible = Not bVal : Label46.Visible = bVal
        LinkLabel3.Visible = Not bVal
        ' The tax switch appears only in input mode with PuC259 "A". The member card panel appears
        ' in input mode unless PuC705 is "A".
        LinkTax3.Visible = Not bVal AndAlso PuC259 = "A"
        panC705.Visible = Not bVal AndAlso PuC705 <> "A"
    End Sub

    ''' <summary>Add mode: a blank order, numbered on saving, dated today, in the user's warehouse.</summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            ' Passing Nothing blanks the header. The line tables lose their rows but keep their
            ' columns, so the grids stay bound.
            pub_ShowRecord(Me, Nothing)
            mydt2.Rows.Clear() : mydt3.Rows.Clear()
            TxtA01.Text = "自動編號"
            ComboA02.SelectedValue = "A"
            TxtC01.Text = Cdays()
            ' Assigning SelectedValue in code does not raise SelectionChangeCommitted, so dx_house
            ' is set here directly.
            ComboC63.SelectedValue = PuWarehouse
            dx_house = PuWarehouse
            If pubPreEmp.Trim <> "" Then ComboC05.SelectedValue = pubPreEmp
            myDataFlag = 1
            SetButtons2(False)
            SamMoney(True, True, True)
        Catch ex As Exception
            ' On a failure the flag is put back to browse so the grid handlers stop acting, and
            ' the error is shown.
            myDataFlag = 0
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>Changing is refused when the deleted order was removed for good meanwhile.</summary>
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        ' The check goes to the database, not to mydt1, so a removal made elsewhere is noticed; an
        ' empty result counts as removed.
        If SqlP_Get(AdoConn1, "select A01 from TBB009L_D where A01=? and A02=?", TxtA01.Text.Trim, ComboA02.SelectedValue & "") = "" Then
            MsgBox_fw(fw("此訂單已被刪除，無法更新!!"), MsgBoxStyle.OkOnly, "") : Exit Sub
        End If
        ' Flag 2 means edit; the grid and box handlers below act only while myDataFlag is not 0.
        myDataFlag = 2
        SetButtons2(False)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' The flag goes back to 0 before the reload, so the grid handlers, which return early at
        ' 0, do nothing while the order is shown again.
        myDataFlag = 0
        subShowData()
        SetButtons2(True)
    End Sub

    ''' <summary>A deleted order (TBB009L_D) is not saved again: the changes are dropped as cmdCancel drops them.</summary>
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        ' EndEdit commits any cell still being typed in, so its change handlers run before the
        ' changes are dropped.
        DataGridView1.EndEdit() : DataGridView2.EndEdit()
        MsgBox_fw(fw("此訂單已被刪除，無法更新!!"), MsgBoxStyle.OkOnly, PuMsgHand)
        cmdCancel_Click(sender, e)
    End Sub

    ''' <summary>Another order kind (A02) keeps the lines but numbers the order again on saving.</summary>
    Private Sub ComboA02_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboA02.SelectionChangeCommitted
        ' Only an order being added gets its number reset; an order being edited keeps its number.
        If myDataFlag = 1 Then TxtA01.Text = "自動編號"
    End Sub

    ''' <summary>F3 while the order is edited goes to the member card box.</summary>
    Private Sub frmCustOrderDelete_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F3 goes to the card box only while editing and only when its panel is shown.
        If e.KeyCode = Keys.F3 AndAlso myDataFlag <> 0 AndAlso panC705.Visible Then TxtC04Card.Focus()
    End Sub

    ''' <summary>Adds the items picked from the item sets as lines of the order.</summary>
    Private Sub cmdItem_Click(sender As Object, e As EventArgs) Handles cmdItem.Click
        Dim picked As String() = Nothing
        If frmItemSetSelect.gHelp(picked) Then
            ' The picked sets are added to both the services and items tables before the totals
            ' are rebuilt.
            SaleICAdd(picked, mydt2, mydt3, DataGridView1, DataGridView2, ComboC05, ItemColImage, dx_house, "", 1D, 1)
            SamMoney(True, True, True)
        End If
    End Sub

    Private Sub cmdPAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPAdd.Click
        Dim frm As New frmItem
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    ''' <summary>報表: the order reports (訂單明細).</summary>
    Private Sub CReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CReport.Click
        Dim frm As New frmMainprnOrder
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    ''' <summary>The discount is always negative: a positive amount is turned round when the box is left.</summary>
    Private Sub TxtC35_Leave(sender As Object, e As EventArgs) Handles TxtC35.Leave
        If TxtC35.ReadOnly Then Exit Sub
        ' Non-numeric text becomes 0 and a positive amount is negated: 50 becomes -50, while -50
        ' and 0 stay as they are. Read-only means browse mode, so nothing happens then.
        If Not IsNumeric(TxtC35.Text) Then TxtC35.Text = "0"
        If CDbl(TxtC35.Text) > 0 Then TxtC35.Text = (-CDbl(TxtC35.Text)).ToString
        SamMoney(True, True, True)
    End Sub

    Private Sub TxtC35_Enter(sender As Object, e As EventArgs) Handles TxtC35.Enter
        TxtC35.SelectAll()
    End Sub

    ''' <summary>The order date is picked from the calendar while the order is edited.</summary>
    Private Sub TxtC01_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01.Click
        ' ReadOnly serves as the edit-mode test, because Load and SetButtons2 lock every text box
        ' outside input mode.
        If TxtC01.ReadOnly Then Exit Sub
        TxtC01.Text = SelectDate(TxtC01.Text, "", False, False, False)
    End Sub

    ''' <summary>預計出貨日: picked from the calendar while the order is edited.</summary>
    Private Sub txtC70_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC70.Click, LKC70.LinkClicked
        If txtC70.ReadOnly Then Exit Sub
        txtC70.Text = SelectDate(txtC70.Text, "", False, False, False)
    End Sub

    ''' <summary>預計到貨日: picked from the calendar while the order is edited.</summary>
    Private Sub lblC69_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblC69.LinkClicked
        ' This date link tests myDataFlag, while the two other date pickers test their box's
        ' ReadOnly; both are only open while editing.
        If myDataFlag = 0 Then Exit Sub
        txtC69.Text = SelectDate(txtC69.Text, "", False, False, False)
    End Sub

    ''' <summary>Picks the carrier (TBA103) and its route.</summary>
    Private Sub TxtC59_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC59.DoubleClick
        If TxtC59.ReadOnly Then Exit Sub
        Dim s As String = ShowHelp.GetHelp("TBA103", "COL2", "", "", "", "", True, Nothing, "", "")
        If s.Trim = "" Then Exit Sub
        ' The picker returns fields joined by "|_|": the first is the carrier code and the second
        ' the route. A reply with one field clears the route.
        Dim a() As String = Split(s, "|_|")
        TxtC59.Text = a(0) : TxtC62.Text = IIf(a.Length > 1, a(1), "")
    End Sub

    ''' <summary>A carrier code typed by hand drops the route picked for the previous one.</summary>
    Private Sub TxtC59_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC59.KeyUp
        If TxtC59.ReadOnly Then Exit Sub
        ' Any key other than Enter or Tab clears the route, arrows included, since the typed
        ' carrier may no longer match it.
        If e.KeyCode <> Keys.Enter AndAlso e.KeyCode <> Keys.Tab Then TxtC62.Text = ""
    End Sub

    ''' <summary>物流商: the same carrier picker as a double click on the carrier box.</summary>
    Private Sub linkC59_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkC59.LinkClicked
        TxtC59_DoubleClick(TxtC59, EventArgs.Empty)
    End Sub

    ''' <summary>打單人員: the clerk set as the default (pubPreEmp) becomes the order's clerk.</summary>
    Private Sub linkP_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkP.LinkClicked
        ' Needs input mode and a default clerk; the trimmed pubPreEmp is chosen in the clerk
        ' combo.
        If myDataFlag = 0 OrElse pubPreEmp.Trim = "" Then Exit Sub
        ComboC05.SelectedValue = pubPreEmp.Trim
    End Sub

    ''' <summary>訂單備註: the order's note, shown in the message screen outside of editing.</summary>
    Private Sub LKC03_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC03.LinkClicked
        ' The note screen opens only in browse mode on a numbered order. When gHelp returns True,
        ' the edited text in stGetStr is written back to TxtC03.
        If myDataFlag = 1 OrElse myDataFlag = 2 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim stGetStr As String = TxtC03.Text
        Dim frm As New frmMessage
        frm.Owner = Me
        If frm.gHelp(TxtA01.Text, stGetStr, "4") Then TxtC03.Text = stGetStr
        frm.Close() : frm.Dispose()
    End Sub

    Private Sub TxtC04Card_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC04Card.TextChanged
        ' The member card link is enabled only while the card box holds something.
        lKC705C.Enabled = TxtC04Card.Text.Trim <> ""
    End Sub

    ''' <summary>Enter after a customer code fills in the customer, its delivery and its payment method.</summary>
    Private Sub TxtC04_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC04.KeyPress
        ' Acts only on Enter in input mode with a code. Handled stops the Enter key from reaching
        ' the box.
        If e.KeyChar <> vbCr OrElse myDataFlag = 0 OrElse TxtC04.Text.Trim = "" Then Exit Sub
        e.Handled = True
        DailyDaleGetCustomerData(TxtC04.Text.Trim, True)
        SamMoney(True, True, True)
    End Sub

    ''' <summary>Picks the customer (cusqryhead) while the order is edited, with the customer's promotions and prices.</summary>
    Private Sub TxtC04_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC04.DoubleClick
        If Me.TxtC04.ReadOnly = True Then Exit Sub
        Dim ss(), ArrMallname() As String
        Dim SumNewTotel2() As Double
        Dim a01_bedit As Boolean
        Dim Fun_message As String = "", Fun_cocntrolview As String = ""
        Dim ctrview As System.Windows.Forms.Form
        ' cusqryhead fills ss, ArrMallname and a01_bedit. Only when a01_bedit is True is
        ' ArrMallname(1) used as the customer code.
        Call cusqryhead(ss, SumNewTotel2, ArrMallname, Nothing, a01_bedit, Fun_message, Fun_cocntrolview, ctrview, Nothing, Nothing, Me.TxtC04.Text, False, False, "")
        If a01_bedit = True Then
            DailyDaleGetCustomerData(ArrMallname(1), True)
            ' With a new customer, the promotions (pub_折扣活動_加入) and offtable are run on both
            ' tables before the totals, so prices and offers follow that customer.
            pub_折扣活動_加入(mydt3, mydt2, TxtC01.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)
            offtable(True, True, Me.TxtC04, mydt2, mydt3, Me.DataGridView2, ItemColImage, Me.DataGridView1, True, Me.ComboC05, Me.ComboC63.SelectedValue, 1)
            SamMoney(True, True, True)
        End If
    End Sub

    ''' <summary>常用商品: the frequent items picked are added as lines for the order's customer.</summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        If myDataFlag = 0 Then Exit Sub
        Dim QQ() As String = Nothing, YY() As String = Nothing
        Dim frm As New frmDailySaleSaleCode2
        frm.Owner = Me
        ' AddItems runs only when the frequent-items screen returns True with codes in QQ.
        If frm.gHelp(QQ, YY, "1", "", "", False, False, "2", "", Me.Name) Then AddItems(QQ)
    End Sub

    ''' <summary>Enter after a scanned barcode or typed code adds the item as a line.</summary>
    Private Sub TxtIn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtIn.KeyPress
        If e.KeyChar <> vbCr OrElse TxtIn.Text.Trim = "" OrElse myDataFlag = 0 Then Exit Sub
        e.Handled = True
        Try
            Dim dt1 As New DataTable, strG As String = ""
            ' A failed lookup raises its message strG through Err, so the Catch shows it. The
            ' Finally always clears the box and gives it focus for the next scan.
            If Not fun_TSQL_ItemBaCode(CheckBox2.Tag, CheckBox2.Text, Me.Name, TxtIn.Text, dt1, strG) Then
                Err.Description = strG
                Err.Raise(1)
            End If
            ' Only the first row found is added, by its A01 code.
            AddItems(New String() {dt1.Rows(0)("A01") & ""})
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            TxtIn.Text = ""
            TxtIn.Focus()
        End Try
    End Sub

    ''' <summary>The items picked or scanned as lines of the order, at the customer's prices, with the totals.</summary>
    Private Sub AddItems(ByVal codes() As String)
        ' The items are added first, then offtable applies the customer's offers to both tables.
        ' After that the totals, the line colours and the header sum are refreshed.
        SaleItemAdd(codes, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me, False, False, "", 1, GetEmpIDName(TxtC04.Text.Trim), ComboC63.SelectedValue, TxtC04.Text, 1, 0, "", "", "", False, True, True)
        offtable(False, True, TxtC04, mydt2, mydt3, DataGridView2, ItemColImage, DataGridView1, True, ComboC05, ComboC63.SelectedValue, 1)
        SamMoney(True, True, True)
        service_use_ch_color(DataGridView1, DataGridView2, False)
        getGVHeadSum(DataGridView2, mydt3, True, ItemColC01, ItemColC01Name, ItemColC02, True, Nothing, False)
        ' leSeleLock stays True until Timer1's first tick clears it.
        leSeleLock = True
        Timer1.Enabled = True : TimerFIX.Enabled = True
    End Sub

    ''' <summary>Once the short click guard after adding lines is over, the grids take clicks again.</summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        leSeleLock = False
    End Sub

    Private Sub TimerFIX_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerFIX.Tick
        TimerFIX.Enabled = False
    End Sub
#End Region

#Region "出貨、匯入 (as frmCustOrder)"
    ''' <summary>直接出貨: opens the panel that ships the order, dated today.</summary>
    Private Sub linkC45_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkC45.LinkClicked
        ' The shipping panel opens only in browse mode on a numbered order, with today's date in
        ' its box.
        If myDataFlag <> 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        txtOutD.Text = Cdays()
        panOut.Visible = True : panOut.BringToFront()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        panOut.Visible = False
    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        panOut1.Visible = False
    End Sub

    ''' <summary>報價、Excel: the import panel (panOut1), which Button4 closes.</summary>
    Private Sub cmdInput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInput.Click
        ' Toggles the import panel. When shown, it sits at the customer box's left, one pixel
        ' above the member card panel.
        panOut1.Visible = Not panOut1.Visible
        If panOut1.Visible Then panOut1.Left = TxtC04.Left : panOut1.Top = panC705.Top - 1 : panOut1.BringToFront()
    End Sub

    ''' <summary>Excel匯入: imports orders from Excel (frmCustOrderInput), then reloads the list on the last one.</summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        panOut1.Visible = False
        Dim frm As New frmCustOrderInput
        frm.Owner = Me
        frm.ShowDialog()
        ShowOrders()
    End Sub

    ''' <summary>The deleted orders of the list again, on the last one.</summary>
    Private Sub ShowOrders()
        Try
            ' Loads with an empty number, so a screen opened on a single order (PriByCustOrderID)
            ' gets the whole list afterwards.
            mydt1.Clear()
            mycnStr = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1 : myRS.MoveLast() : myRS.ResetBindings(False)
            subShowData()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>報價單匯入 (cmdOD, TBB009L) / 國外報價單匯入 (cmdODEn, TBB009Q): the open quotation picked becomes an order, dated today
    ''' (frmCustOrder.PickQuotationToOrder), and the order screen shows it.</summary>
    Private Sub cmdOD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOD.Click, cmdODEn.Click
        panOut1.Visible = False
        Dim A02 As String = ""
        ' cmdODEn asks for kind "Q" and cmdOD for "L". The button text is passed as the title, and
        ' A02 is handed over by reference. An empty number means nothing was picked.
        Dim no As String = frmCustOrder.PickQuotationToOrder(If(sender Is cmdODEn, "Q", "L"), CType(sender, Button).Text, ComboA02.SelectedValue & "", ComboC63.SelectedValue & "", A02)
        If no = "" Then Exit Sub
        Dim f As New frmCustOrder
        f.Owner = Me
        f.gHelp(no)
    End Sub

    ''' <summary>網購匯入: the web shops' orders into the program (EZRpWork.frmCustOrderInput_API_V2, as the main window's order button), then the list again.</summary>
    Private Sub cmdDeptInput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeptInput.Click
        Dim fr1 As New EZRpWork.frmCustOrderInput_API_V2
        ' The parameter is the login ID followed by five flags, each turned into text by
        ' fun_truefalse01 and preceded by "/a", in this order: size and colour, XYZ012 use, XYZ013
        ' use, XYZ013 message, XYZ012 message. The receiving screen depends on that order.
        Dim strPara As String = PubLoginID.Trim() + "/a" + fun_truefalse01(pub_size_color) + "/a" + fun_truefalse01(Pub_USE_XYZ012) + "/a" +
            fun_truefalse01(Pub_USE_XYZ013) + "/a" + fun_truefalse01(XYZ013_SHOWMSG) + "/a" + fun_truefalse01(XYZ012_SHOWMSG)
        Dim strErr As String = ""
        If Not fr1.gHelp_EZ(AdoConn1, strPara, strErr) Then MsgBox_fw(strErr, MsgBoxStyle.OkOnly, "")
        fr1.Dispose()
        ShowOrders()
    End Sub

    ''' <summary>The grids stay disabled while the shipping panel is shown.</summary>
    Private Sub panOut_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles panOut.VisibleChanged
        DataGridView1.Enabled = Not panOut.Visible : DataGridView2.Enabled = Not panOut.Visible
    End Sub

    ''' <summary>The grids stay disabled while the import panel is shown.</summary>
    Private Sub panOut1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles panOut1.VisibleChanged
        DataGridView1.Enabled = Not panOut1.Visible : DataGridView2.Enabled = Not panOut1.Visible
    End Sub

    ''' <summary>The invoice choices show only when an invoice is to be made on shipping.</summary>
    Private Sub ckinv_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckinv.CheckedChanged
        Comboinv.Visible = ckinv.Checked
    End Sub

    Private Sub ckMail_CheckedChanged(sender As Object, e As EventArgs) Handles ckMail.CheckedChanged
        ' Ticking the mail box sets the shared PuC202 to "B", and unticking sets it to "A".
        PuC202 = If(ckMail.Checked, "B", "A")
    End Sub

    Private Sub txtOutD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOutD.Click
        txtOutD.Text = ShowHelp.SelectDate(txtOutD.Text, "", False, False, False)
    End Sub

    ''' <summary>A shipping date other than today is marked (非今日), or (非當月) when it is in another month and more than 5 days away.</summary>
    Private Sub txtOutD_TextChanged(sender As Object, e As EventArgs) Handles txtOutD.TextChanged
        ' Acts only on a full 10-character date while the box is shown. Writing the formatted text
        ' raises this event again, which then only repeats the test.
        If txtOutD.Text.Length <> 10 OrElse Not txtOutD.Visible Then Exit Sub
        If Not IsDate(txtOutD.Text) Then LabelTODAY.Text = "" : LabelTODAY.Refresh() : Exit Sub
        txtOutD.Text = FormatDay(txtOutD.Text, "yyyy/MM/dd")
        Dim today1 As String = Today.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
        ' The same day shows nothing. Another month more than 5 days away shows 非當月 in red.
        ' Anything else, such as 3 days into the next month or a far day in the same month, shows
        ' 非今日.
        If txtOutD.Text.Trim = today1 Then
            LabelTODAY.Text = ""
        ElseIf txtOutD.Text.Trim.Substring(0, 7) <> today1.Substring(0, 7) AndAlso Math.Abs(DateDiff(DateInterval.Day, Convert.ToDateTime(txtOutD.Text.Trim), Today)) > 5 Then
            LabelTODAY.ForeColor = Color.Red : LabelTODAY.Text = fw("(非當月)")
        Else
            LabelTODAY.ForeColor = Color.Navy : LabelTODAY.Text = fw("(非今日)")
        End If
        LabelTODAY.Refresh()
    End Sub

    ''' <summary>E-Mail通知: the shipping mail (form "3" of frmSMailMsg) for this order.</summary>
    Private Sub lkMail_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkMail.LinkClicked
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim ff As New frmSMailMsg
        ff.Owner = Me
        ' The number is wrapped in quotes with any quote doubled and a comma after it, and form
        ' "3" is asked for.
        ff.gHelp("'" & Replace(TxtA01.Text.Trim, "'", "''") & "',", "3", "訂單出貨", True, False, "xls", "", "")
    End Sub

    ''' <summary>簡訊通知: the SMS screen for this order.</summary>
    Private Sub linkC170_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkC170.LinkClicked
        If myRS.Count = 0 Then Exit Sub
        ' Clone copies only the columns; ImportRow adds the current order, so the SMS screen gets
        ' a one-row table shaped like mydt1.
        Dim dt As DataTable = mydt1.Clone
        dt.ImportRow(CType(myRS.Current, DataRowView).Row)
        Dim ff As New frmDSSendMsgX
        ff.Owner = Me
        ff.gHelp("", "", dt, True, False, 1)
    End Sub
#End Region
#Region "明細、列印 (as frmCustOrder)"
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' In input mode, a click on the header of column 0 shows how to add services; a click on a
        ' row does nothing here.
        If myDataFlag = 0 OrElse Me.DataGridView1.RowCount <= 0 Then Exit Sub
        Dim mycol As Integer = e.ColumnIndex
        If mycol = 0 AndAlso e.RowIndex < 0 Then
            MsgBox_fw("項目名稱任意列點擊2下，即可新增項目。", MsgBoxStyle.OkOnly, "")
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If myDataFlag = 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        Dim Get_CTable() As String = Nothing, Get_CTable2() As String = Nothing, c_item, strEMPName As String : c_item = "" : strEMPName = ""
        Dim mycol As Integer = e.ColumnIndex   '點選欄位
        ' Columns are chosen by fixed position: 1 and 2 pick price codes, 12 picks the person for
        ' the line, and 22 picks stock items for it.
        Select Case mycol
            Case 1, 2     '查詢計價代碼
                Dim myform As New frmDailySaleSaleCode1 With {.Owner = Me}
                ' The picked codes become service lines (SaleCodeAdd2) and their materials become
                ' item lines (SaleItemAdd2). The two are then linked by fun_saleItem_服務用料備註 before
                ' offers and totals are run.
                If myform.gHelp(Get_CTable, "1", "", False) Then
                    strEMPName = GetEmpIDName(TxtC04.Text.Trim)
                    SaleCodeAdd2(Get_CTable, Get_CTable2, mydt2, ComboC05, DataGridView1, "", 1, strEMPName, TxtC04.Text)
                    SaleItemAdd2(Get_CTable, Get_CTable2, mydt3, ComboC05, DataGridView2, 1, dx_house, 1, Me, False, False, "", 1, strEMPName, ComboC63.SelectedValue)
                    fun_saleItem_服務用料備註(mydt2, mydt3)
                    If offtable(True, False, TxtC04, mydt2, mydt3, DataGridView2, 1, DataGridView1, True, ComboC05, ComboC63.SelectedValue, 1) = True Then
                        SamMoney(True, True, True)
                    End If
                    clstable(mydt2, "C01")   'Tag
                    set_salegrid_first(mydt2, DataGridView1, "C13")
                    SamMoney(True, True, True)
                    service_use_ch_color(DataGridView1, DataGridView2, True)
                    ' The header sum of the services grid uses columns 1, 2 and 17 by position
                    ' here.
                    getGVHeadSum(DataGridView1, mydt2, False, 1, 2, 17, True, Nothing, False)
                    Timer1.Enabled = True
                End If
            Case 12 '查詢技術人員代碼
                ' A line without a code in column 1 takes no person.
                If Trim(mydt2.Rows(e.RowIndex).Item(1)) = "" Then Exit Sub
                c_item = GetHelp("1", "1.2", "", "", "", "", True, ComboC63, "", TxtC04.Text.Trim)
                If c_item.Trim = "" Then Exit Sub
                ' The reply "code|_|name" is split, and its two parts go into columns 11 and 12 of
                ' the line.
                Get_CTable = Split(c_item, "|_|")
                ' With one line the person is set at once. With more, datatable_group counts the
                ' distinct C04 values into k; at most one lets OK (result 1) give every line with
                ' text in column 2 the same person, and Cancel sets only this line.
                If mydt2.Rows.Count = 1 Then
                    mydt2.Rows(e.RowIndex).Item(11) = Get_CTable(0)
                    mydt2.Rows(e.RowIndex).Item(12) = Get_CTable(1)
                    Exit Sub
                Else
                    Dim k As Integer = 0
                    datatable_group(mydt2, k, "C04")
                    If k <= 1 Then
                        If CStr(MsgBox_fw("全部一起變更為同人員？", MsgBoxStyle.OkCancel, "")) = 1 Then
                            Dim c As Integer = 0
                            For c = 0 To mydt2.Rows.Count - 1 Step 1
                                If Trim(mydt2.Rows(c).Item(2)) <> "" Then
                                    mydt2.Rows(c).Item(11) = Get_CTable(0)
                                    mydt2.Rows(c).Item(12) = Get_CTable(1)
                                End If
                            Next
                            Exit Sub
                        Else
                            mydt2.Rows(e.RowIndex).Item(11) = Get_CTable(0)
                            mydt2.Rows(e.RowIndex).Item(12) = Get_CTable(1)
                            Exit Sub
                        End If
                    Else
                        mydt2.Rows(e.RowIndex).Item(11) = Get_CTable(0)
                        mydt2.Rows(e.RowIndex).Item(12) = Get_CTable(1)
                        Exit Sub
                    End If
                End If
            ' The picked stock rows are added as items tied to this service through its columns 15
            ' and 1, then the service and item notes are linked again.
            Case 22 '查詢庫存
                Dim myitem() As String = Nothing
                If Trim(mydt2.Rows(e.RowIndex).Item(1)) = "" Then Exit Sub
                Dim get_salce As DataTable = New DataTable : Dim c_Item3 As String = "", c_Item4 As String = "", c_Item5 As String = ""
                Dim myform As New frmItemSeAG, mybol As Boolean
                mybol = myform.gHelp(myitem, "0", "1", ComboA02.SelectedValue, c_Item5, dx_house, True, "1", Me, get_salce, False, ComboC63.SelectedValue)
                myform.Close() : myform.Dispose()
                If Not mybol Then Exit Sub
                c_Item3 = Trim(mydt2.Rows(e.RowIndex).Item(15))
                c_item = Trim(mydt2.Rows(e.RowIndex).Item(1))
                SaleItemAdd2_service_item(get_salce, c_Item3, c_item, mydt3, ComboC05, DataGridView2, 1, dx_house, 1, Me.Name, False, False, "", 1, c_Item4, ComboC63.SelectedValue)
                fun_saleItem_服務用料備註(mydt2, mydt3)
        End Select
    End Sub

    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If myDataFlag = 0 Then Exit Sub
        ' Columns 1, 2 and 12 look selected. Columns 3, 4, 5 and 17 open for typing in UnLockColor
        ' and start editing at once. Every other column keeps the row's colour.
        Select Case e.ColumnIndex
            Case 1, 2, 12
                DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
                DataGridView1(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = SelectColor           '設定末端顏色
            Case 3, 4, 5, 17
                DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = UnLockColor
                DataGridView1(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = UnLockColor           '設定末端顏色
                DataGridView1.BeginEdit(True)
            Case Else
                DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
                DataGridView1(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
        End Select
    End Sub

    Private Sub DataGridView1_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        If myDataFlag = 0 Then Exit Sub
        DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
        DataGridView1(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor '設定末端顏色
        Select Case e.ColumnIndex
            Case 3, 4, 5, 17
                DataGridView1.BeginEdit(False)
        End Select
    End Sub

    Private Sub DataGridView1_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        DataGridView1.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        ' Blank input passes. Columns 3 (price), 4 (amount), 5 (discount) and 17 (quantity) must
        ' pass IsNumeric_X; on failure the edit is cancelled and the row shows the message.
        If myDataFlag = 0 OrElse e.FormattedValue.ToString.Length = 0 Then Exit Sub
        Dim headerText As String
        Select Case e.ColumnIndex
            Case 3  '單價
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    headerText = fw("錯誤!!單價，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView1.Rows(e.RowIndex).ErrorText = headerText
                    e.Cancel = True
                    Me.DataGridView1.CancelEdit()
                    MsgBox_fw(headerText, MsgBoxStyle.OkOnly, "")
                End If
            Case 4  '金額
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    headerText = fw("錯誤!!金額，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView1.Rows(e.RowIndex).ErrorText = headerText
                    e.Cancel = True
                    Me.DataGridView1.CancelEdit()
                    MsgBox_fw(headerText, MsgBoxStyle.OkOnly, "")
                End If
            Case 5 '折扣
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    headerText = fw("錯誤!!折扣，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView1.Rows(e.RowIndex).ErrorText = headerText
                    e.Cancel = True
                    Me.DataGridView1.CancelEdit()
                    MsgBox_fw(headerText, MsgBoxStyle.OkOnly, "")
                End If
            Case 17  '數量
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    headerText = fw("錯誤!!數量，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView1.Rows(e.RowIndex).ErrorText = headerText
                    e.Cancel = True
                    Me.DataGridView1.CancelEdit()
                    MsgBox_fw(headerText, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
                ' A quantity of zero or less is refused only when column 6 of the line is empty: 0
                ' with column 6 blank is refused, and 0 with column 6 filled is kept.
                If DataGridView1.Rows(e.RowIndex).Cells(6).Value.ToString.Trim = "" AndAlso CDbl(e.FormattedValue.ToString) <= 0 Then
                    headerText = fw("錯誤!!數量不得小於等於0")
                    Me.DataGridView1.Rows(e.RowIndex).ErrorText = headerText
                    e.Cancel = True
                    Me.DataGridView1.CancelEdit()
                    MsgBox_fw(headerText, MsgBoxStyle.OkOnly, "")
                End If
        End Select
    End Sub

    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If myDataFlag = 0 Then Exit Sub
        Dim mycol As Integer
        mycol = e.ColumnIndex   '點選欄位
        Select Case mycol
            Case 3
                ' A price change resets the percent to 100, or to 0 for a zero price. Then amount
                ' = price × quantity × percent / 100, rounded to intRound; for example 200 × 3 ×
                ' 100 / 100 = 600.
                If Not IsNumeric(mydt2.Rows(e.RowIndex).Item(3)) Then mydt2.Rows(e.RowIndex).Item(3) = 0
                If mydt2.Rows(e.RowIndex).Item(3) = 0 Then
                    mydt2.Rows(e.RowIndex).Item(5) = 0
                Else
                    mydt2.Rows(e.RowIndex).Item(5) = 100
                End If
                mydt2.Rows(e.RowIndex).Item(4) = RoundS(CDbl(mydt2.Rows(e.RowIndex).Item(3)) * CDbl(mydt2.Rows(e.RowIndex).Item(17)) * (CDbl(mydt2.Rows(e.RowIndex).Item(5)) / 100), intRound)
                SamMoney(True, True, True)
            Case 4
                If Not IsNumeric(mydt2.Rows(e.RowIndex).Item(4)) Then mydt2.Rows(e.RowIndex).Item(4) = 0
                ' An amount change derives the percent as amount / (price × quantity), rounded to
                ' 2 places, times 100: 540 / (200 × 3) = 0.9 gives 90. A price of 0 or less gives
                ' 0.
                If CDbl(mydt2.Rows(e.RowIndex).Item(3)) > 0 Then
                    mydt2.Rows(e.RowIndex).Item(5) = RoundS((mydt2.Rows(e.RowIndex).Item(4) / (mydt2.Rows(e.RowIndex).Item(3) * mydt2.Rows(e.RowIndex).Item(17))), 2) * 100
                Else
                    mydt2.Rows(e.RowIndex).Item(5) = 0
                End If
                SamMoney(True, True, True)
            Case 5
                ' A blank percent becomes 100. The amount is then recomputed with Math.Round,
                ' which rounds halves to even: 200 × 3 × 85 / 100 = 510.
                If Not IsNumeric(mydt2.Rows(e.RowIndex).Item(5)) Then mydt2.Rows(e.RowIndex).Item(5) = 100
                mydt2.Rows(e.RowIndex).Item(4) = Math.Round(mydt2.Rows(e.RowIndex).Item(3) * mydt2.Rows(e.RowIndex).Item(17) * (mydt2.Rows(e.RowIndex).Item(5) / 100), intRound)
                SamMoney(True, True, True)
            Case 17
                ' A quantity change keeps price and percent and recomputes the amount the same
                ' way; non-numeric input counts as 0.
                If Not IsNumeric(mydt2.Rows(e.RowIndex).Item(17)) Then mydt2.Rows(e.RowIndex).Item(17) = 0
                mydt2.Rows(e.RowIndex).Item(4) = Math.Round(mydt2.Rows(e.RowIndex).Item(3) * mydt2.Rows(e.RowIndex).Item(17) * (mydt2.Rows(e.RowIndex).Item(5) / 100), intRound)
                SamMoney(True, True, True)
        End Select
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        Dim column As Integer = e.ColumnIndex
        Select Case column
            ' The delete button works only in input mode. It confirms with the line's name and
            ' code, then removes the item lines tied to this service's C20 and rebinds the items
            ' grid if any went.
            Case 0 '=========刪除列
                If myDataFlag = 0 Then Exit Sub
                If DataGridView1.RowCount <= 0 Then Exit Sub
                If DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub
                Dim NotHaveNowItem As Boolean = (mydt2.Rows.Count = 1)
                ' A single line with no code is already empty, so there is nothing to delete.
                If NotHaveNowItem And mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01).ToString.Trim = "" Then Exit Sub
                Dim mStr As String = MBastIn.LanguageText("1219", "") & Fun_Days.strNewLine & (mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01Name) & "，")
                If Fun_Days.MsgBox_fw(mStr & "[" & mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01).ToString.Trim & "]", MsgBoxStyle.OkCancel, "") <> vbOK Then Exit Sub
                Dim ColC03Value As String = ""
                ColC03Value = mydt2.Rows(e.RowIndex)(ColC01) & ""
                Dim gcolC20 As String = mydt2.Rows(e.RowIndex)(ColC20) & ""
                Dim HaveItem05 As Boolean = False
                Fun_AppSale.fun_saleItem_服務用料商品移除(gcolC20, mydt3, HaveItem05)
                If HaveItem05 = True Then
                    Me.DataGridView2.DataSource = mydt3
                    Me.DataGridView2.Refresh()
                End If
                ' The last remaining line is blanked rather than removed, so one empty line stays:
                ' price 0, percent 100, quantity 1. With more lines the row is removed and
                ' comp_start checks the order again.
                If mydt2.Rows.Count = 1 Then
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01Name) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC02) = 0
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC03) = 0
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC07) = 100
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC09) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC10) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC15) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC15Name) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC17) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC04) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC04Name) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC22) = 1 '数量
                Else
                    mydt2.Rows.RemoveAt(DataGridView1.CurrentRow.Index)
                    Dim CYC05V As String = ""
                    Fun_App.comp_start(mydt2, mydt3, Fun_Days.AdoConn1, Me.DataGridView1, Me.DataGridView2, Me.ComboC05, ItemColImage, CYC05V, Me.ComboC63.SelectedValue, True, True, True, 1)
                End If
                SamMoney(True, True, True)
                Fun_App.service_use_ch_color(DataGridView1, DataGridView2, False)
            ' The flag editor returns the new C14 in ColC14Value. In browse mode it is written
            ' straight to the deleted order's line in TBB010L_D, matched by A01, A02 and the
            ' line's A03; while editing only the table changes.
            Case ColFlag 'C14
                If DataGridView1.RowCount <= 0 Then Exit Sub
                If DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub
                Dim NotHaveNowItem As Boolean = (mydt2.Rows.Count = 1)
                If NotHaveNowItem And mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01).ToString.Trim = "" Then Exit Sub
                Dim frm As New frmQuotationFlag2
                frm.Owner = Me
                Dim ColC14Value As String = mydt2.Rows(DataGridView1.CurrentRow.Index)(ColFlag)
                If Not frm.gHelp(mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01), mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01Name), "0", ColC14Value) Then
                    Exit Sub
                Else
                    If myDataFlag = 0 Then
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(ColFlag) = ColC14Value
                        SqlP_Exec(AdoConn1, "update TBB010L_D set C14=? where A01=? and A02=? and A03=?", ColC14Value, TxtA01.Text.Trim, ComboA02.SelectedValue & "", mydt2.Rows(DataGridView1.CurrentRow.Index)(ColA03))
                    Else
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(ColFlag) = ColC14Value
                    End If
                End If
            ' A coded line can take more material items: the picked rows are added under the
            ' line's C20 and C01, then the notes, totals and colours are refreshed.
            Case ColC43 '備註
                If Fun_App10.Trim(mydt2.Rows(e.RowIndex)(ColC01)) <> "" Then
                    Dim myA02V As String = ""
                    Dim myC95V As String
                    Dim myV As String = ""
                    Dim TmpDt As New DataTable
                    Dim frm As New frmItemSeAG
                    Dim isSelected As Boolean = frm.gHelp(Nothing, "0", "1", Me.ComboA02.SelectedValue, myV, dx_house, True, "1", Me, TmpDt, False, Me.ComboC63.SelectedValue)
                    frm.Close()
                    frm.Dispose()
                    If isSelected Then
                        myC95V = Fun_App10.Trim(mydt2.Rows(e.RowIndex)(ColC20))
                        Dim myC01V As String = Fun_App10.Trim(mydt2.Rows(e.RowIndex)(ColC01))
                        Fun_AppSale.SaleItemAdd2_service_item(TmpDt, myC95V, myC01V, mydt3, Me.ComboC05, Me.DataGridView2, ItemColImage, dx_house, 1, Me.Name, False, False, "", 1, myA02V, Me.ComboC63.SelectedValue)
                        Fun_AppSale.fun_saleItem_服務用料備註(mydt2, mydt3)
                        SamMoney(True, True, True)
                        Fun_App.service_use_ch_color(DataGridView1, DataGridView2, True)
                    End If
                End If
        End Select
    End Sub

    Private Sub DataGridView2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        If myDataFlag = 0 Then Exit Sub  '非修改不執行
        If DataGridView2.RowCount <= 0 Then Exit Sub
        Dim column As Integer = e.ColumnIndex
        Select Case column
            Case 0
                ' In input mode, a click on the header of column 0 shows how to add items and how
                ' price cells work.
                If e.RowIndex < 0 Then
                    Fun_Days.MsgBox_fw("商品名稱任意列點擊2下，即可新增多筆商品。" & strNewLine2 & "點擊【單價】若呈現綠色，可直接輸入，也可點擊2下", MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
        End Select
    End Sub

    Private Sub DataGridView2_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        If myDataFlag = 0 Then Return
        With DataGridView2
            Select Case e.ColumnIndex
                ' Name columns look selected. Quantity and discount open for typing. The price
                ' column opens only when PuC951 is not "A".
                Case ItemColC01Name, ItemColC05Name
                    .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.SelectColor
                    .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Fun_Days.SelectColor
                Case ItemColC02, ItemColC06                              '數量 、折扣
                    .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.UnLockColor
                    .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Fun_Days.UnLockColor
                    .BeginEdit(True)
                Case ItemColC04                                          '單價
                    If Fun_Days.PuC951 = "A" Then
                        .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
                        .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Color.White
                    Else
                        .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.UnLockColor
                        .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Fun_Days.UnLockColor
                        .BeginEdit(True)
                    End If
                ' The amount cell's colour depends on the row's staffp value. If the amount equals
                ' it, the cell is UnLockColor. If staffp is 0, the cell is SelectColor when PuC52
                ' is "B" or PuC715 is "A", else UnLockColor. Any other value gives SelectColor.
                ' Editing starts in every case.
                Case ItemColC03     '金額
                    .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Fun_Days.UnLockColor
                    Dim InvQty As Double = CDBL_X(.Item(e.ColumnIndex, e.RowIndex).Value.ToString()) '此筆要修改金額
                    If InvQty = CDBL_X(.Item(ItemColstaffp, e.RowIndex).Value.ToString()) Then
                        .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.UnLockColor
                    Else
                        Dim StockQty As Double = CDBL_X(.Item(ItemColstaffp, e.RowIndex).Value.ToString()) '此筆庫存
                        If StockQty = 0 Then    '庫存為0
                            If Fun_Days.PuC52 = "B" Or Fun_Days.PuC715 = "A" Then
                                .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.SelectColor
                            Else
                                .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.UnLockColor
                            End If
                        Else                    '庫存>0時,隨便可以改。
                            .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.SelectColor
                        End If
                    End If
                    .BeginEdit(True)
                Case Else
                    .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
                    .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
            End Select
        End With
    End Sub

    Private Sub DataGridView2_CellLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellLeave
        If myDataFlag = 0 Then Return
        With DataGridView2
            .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
            .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
            Select Case e.ColumnIndex
                Case ItemColC02, ItemColC03, ItemColC04, ItemColC06
                    .BeginEdit(False)
            End Select
        End With
    End Sub

    Private Sub DataGridView2_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellValidated
        DataGridView2.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub DataGridView2_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView2.CellValidating
        If myDataFlag = 0 Then Return
        If e.FormattedValue.ToString.Length = 0 Then Exit Sub
        Select Case e.ColumnIndex
            ' Each of the four editable item columns must pass IsNumeric_X. A failed value is
            ' cancelled, shown on the row and in a message, and the check stops there.
            Case ItemColC02 '數量
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    Dim msg As String = fw("錯誤!!數量，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    DataGridView2.CancelEdit()                      'okay         
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
            Case ItemColC03 '金額
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    Dim msg As String = fw("錯誤!!金額，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    DataGridView2.CancelEdit()                      'okay         
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
            Case ItemColC04 '單價
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    Dim msg As String = fw("錯誤!!金額，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    DataGridView2.CancelEdit()                      'okay         
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                Else
                    Dim myRow As DataRow = mydt3.Rows(e.RowIndex)   '資料集C1Table
                    ' A negative quantity refuses a positive value in the ItemColC04 column:
                    ' quantity -2 with 100 is refused, and with -100 it is accepted.
                    If CDBL_X(myRow(ItemColC02)) < 0 And CDBL_X(e.FormattedValue.ToString) > 0 Then '數量是負數時，金額不可正數。
                        Dim msg As String = fw("錯誤!!數量為負數,金額必須為負數。")
                        Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                        e.Cancel = True
                        DataGridView2.CancelEdit()                      'okay         
                        MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                        Exit Sub
                    End If
                End If
            Case ItemColC06 '折扣
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    Dim msg As String = fw("錯誤!!折扣，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    DataGridView2.CancelEdit()                      'okay         
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
        End Select
    End Sub

    Private Sub DataGridView2_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged
        If myDataFlag = 0 Then Exit Sub
        Try
            Select Case e.ColumnIndex
                Case ItemColC02                                     '數據 欄
                    Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                    If IsNumeric(dr.Item(ItemColC02)) = False Then mydt3.Rows(e.RowIndex).Item(ItemColC02) = 0
                    ' A quantity change recomputes ItemColC04 = C03 × C02 × C06 / 100, rounded to
                    ' intRound_金額; for example 150 × 2 × 90 / 100 = 270. Notes, offtoTBop,
                    ' comp_start and the promotions follow. SamMoney(True) uses the defaults for
                    ' the other two flags, so all three parts are rebuilt.
                    mydt3.Rows(e.RowIndex).Item(ItemColC04) = RoundS(CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC03)) * CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC02)) * (CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC06)) / 100), intRound_金額)
                    Dim b As Boolean
                    If e.ColumnIndex = ItemColC02 Then
                        b = False
                    Else
                        b = True
                    End If
                    fun_saleItem_服務用料備註(mydt2, mydt3)
                    offtoTBop("B", CType(DataGridView2.DataSource, DataTable), ComboC63.SelectedValue, b, e.RowIndex)
                    Dim InmainItem As String = ""
                    Dim B_opItem As Boolean = False
                    If comp_start(mydt2, mydt3, AdoConn1, DataGridView1, DataGridView2, ComboC05, ItemColImage, InmainItem, ComboC63.SelectedValue, True, True, B_opItem) = False Then
                    End If
                    pub_折扣活動_加入(mydt3, mydt2, TxtC01.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)
                    Call SamMoney(True)
                    Call fun_datagirdview_EnterNext(DataGridView2, e.ColumnIndex, e.RowIndex)
                Case ItemColC03
                    Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                    If IsNumeric(dr.Item(ItemColC03)) = False Then mydt3.Rows(e.RowIndex).Item(ItemColC03) = 0
                    ' A change in ItemColC03 resets the percent to 100, or to 0 when the new value
                    ' is 0, and recomputes ItemColC04. Promotions run again only when PuC957 is
                    ' "A".
                    If mydt3.Rows(e.RowIndex).Item(ItemColC03) = 0 Then
                        mydt3.Rows(e.RowIndex).Item(ItemColC06) = 0
                    Else
                        mydt3.Rows(e.RowIndex).Item(ItemColC06) = 100
                    End If
                    mydt3.Rows(e.RowIndex).Item(ItemColC04) = RoundS(CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC03)) * CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC02)) * (CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC06)) / 100), intRound_金額)
                    offtoTBop("B", CType(DataGridView2.DataSource, DataTable), ComboC63.SelectedValue, True, e.RowIndex)
                    If PuC957 = "A" Then
                        pub_折扣活動_加入(mydt3, mydt2, TxtC01.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)
                    End If
                    Call SamMoney(True)
                    Call fun_datagirdview_EnterNext(DataGridView2, e.ColumnIndex, e.RowIndex)
                Case ItemColC04
                    Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                    If IsNumeric(dr.Item(ItemColC04)) = False Then mydt3.Rows(e.RowIndex).Item(ItemColC04) = 0
                    ' The percent is derived as C04 / C02 / C03, rounded to 2 places, times 100:
                    ' 270 / 2 / 150 = 0.9 gives 90. A zero in C03 or C02 gives 0 and no division.
                    If CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC03)) <> 0 Then
                        If mydt3.Rows(e.RowIndex).Item(ItemColC02) <> 0 Then
                            mydt3.Rows(e.RowIndex).Item(ItemColC06) = RoundS(CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC04)) / CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC02)) / CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC03)), 2) * 100
                        Else
                            mydt3.Rows(e.RowIndex).Item(ItemColC06) = 0
                        End If
                    Else
                        mydt3.Rows(e.RowIndex).Item(ItemColC06) = 0
                    End If
                    offtoTBop("B", CType(DataGridView2.DataSource, DataTable), ComboC63.SelectedValue, True, e.RowIndex)
                    If PuC957 = "A" Then
                        pub_折扣活動_加入(mydt3, mydt2, TxtC01.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)
                    End If
                    Call SamMoney(True)
                    Call fun_datagirdview_EnterNext(DataGridView2, e.ColumnIndex, e.RowIndex)
                Case ItemColC06
                    Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                    If IsNumeric(dr.Item(ItemColC06)) = False Then mydt3.Rows(e.RowIndex).Item(ItemColC06) = 0
                    ' A nonzero percent recomputes ItemColC04 as C03 × percent / 100 × C02; a zero
                    ' percent sets it to 0.
                    If CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC06)) <> 0 Then
                        mydt3.Rows(e.RowIndex).Item(ItemColC04) = RoundS(CDBL_X(mydt3.Rows(e.RowIndex).Item(ItemColC03)) * (mydt3.Rows(e.RowIndex).Item(ItemColC06) / 100) * CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC02)), intRound_金額)
                    Else
                        mydt3.Rows(e.RowIndex).Item(ItemColC04) = 0
                    End If
                    offtoTBop("B", CType(DataGridView2.DataSource, DataTable), ComboC63.SelectedValue, True, e.RowIndex)
                    If PuC957 = "A" Then
                        pub_折扣活動_加入(mydt3, mydt2, TxtC01.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)
                    End If
                    Call SamMoney(True)
                    Call fun_datagirdview_EnterNext(DataGridView2, e.ColumnIndex, e.RowIndex)
            End Select
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>Prints the order in the layout PuC13 names: A4 (A), 78 mm (B), 58 mm (C), the whole order on A4 (D/F, E without
    ''' the totals), as frmCustOrder prints an order, from the deleted order's tables.</summary>
    Private Sub cmdPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrn.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim A01 As String = TxtA01.Text.Trim, A02 As String = ComboA02.SelectedValue & "", str1 As String = ""
        Try
            ' The logo follows the order's warehouse while printing. The Finally restores the
            ' user's warehouse and empties tbx, tby and tbz, so the next print starts empty even
            ' after an error.
            subLogoSet(ComboC63.SelectedValue & "", True, True)
            Select Case PuC13
                Case "A"
                    ' The text filled into str1 by the layout call becomes prPrintStr before
                    ' PrintDocument1 prints.
                    sub_PrnA58_78_SQL(tbx, tby, tbz, A01, A02, Me)
                    PrnXA431(Me, tbx, tby, tbz, str1, prPrintStr)
                    prPrintStr = str1
                    PrintDocument_print(PrintDocument1)
                Case "B", "C"
                    sub_PrnA58_78_SQL(tbx, tby, tbz, A01, A02, Me)
                    ' "B" prints through PrintDocument3 and "C" through PrintDocument2. Their page
                    ' handlers below draw from the three tables filled just before.
                    PrintDocument_print(If(PuC13 = "B", PrintDocument3, PrintDocument2))
                Case Else
                    Sub_PrnA4All_SQL(tbx, tby, tbz, A01, A02, Me)
                    ' "F" goes to Excel. Any value other than A, B, C, E or F prints the whole
                    ' order on A4 with totals, as "D" does.
                    If PuC13 = "F" Then
                        PrnExcelA4(tbx, tby, tbz, Me)
                    Else
                        PrnXA4ALL(PuC13 <> "E", Me, tbx, tby, tbz, str1, prPrintStr)
                        prPrintStr = str1
                        PrintDocument_print(PrintDocument1)
                    End If
            End Select
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            tbx.Rows.Clear() : tby.Rows.Clear() : tbz.Rows.Clear()
            subLogoSet(PuWarehouse)
        End Try
    End Sub

    Private Sub PrintDocument2_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
        ' The page handlers read tbx, tby and tbz, which cmdPrn fills before printing and clears
        ' afterwards.
        Fun_Print.PrintDocument2_Sub(sender, e, tbx, tby, tbz, Me)
    End Sub

    Private Sub PrintDocument3_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument3.PrintPage
        Fun_Print.PrintDocument3_Sub(sender, e, tbx, tby, tbz, Me)
    End Sub
    ''' <summary>Backspace on a service line while the order is edited deletes the line, as its delete button does.</summary>
    Private Sub DataGridView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridView1.KeyPress
        If myDataFlag = 0 OrElse Me.DataGridView1.RowCount <= 0 OrElse DataGridView1.CurrentCell Is Nothing Then Exit Sub
        ' Backspace sends a click on column 0 of the current row. The delete path reads
        ' CurrentRow, so the confirmation and the removal concern the same line.
        If e.KeyChar = ControlChars.Back Then DataGridView1_CellContentClick(DataGridView1, New DataGridViewCellEventArgs(0, DataGridView1.CurrentCell.RowIndex))
    End Sub

    ''' <summary>Backspace on the code or name of an item line while the order is edited deletes the line after confirming.</summary>
    Private Sub DataGridView2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridView2.KeyPress
        If myDataFlag = 0 OrElse DataGridView2.RowCount <= 0 OrElse DataGridView2.CurrentCell Is Nothing Then Exit Sub
        If e.KeyChar <> ControlChars.Back Then Exit Sub
        If DataGridView2.CurrentCell.ColumnIndex <> ItemColC01 AndAlso DataGridView2.CurrentCell.ColumnIndex <> ItemColC01Name Then Exit Sub
        Dim i As Integer = DataGridView2.CurrentCell.RowIndex
        ' A line without a code is not deleted. After a removal, comp_start and the note links run
        ' again before the totals.
        If mydt3.Rows(i)(ItemColC01).ToString.Trim = "" Then Exit Sub
        If MsgBox_fw(LanguageText("1219", "") & strNewLine & mydt3.Rows(i)(ItemColC01Name) & "，[" & mydt3.Rows(i)(ItemColC01).ToString.Trim & "]", MsgBoxStyle.OkCancel, "") <> MsgBoxResult.Ok Then Exit Sub
        mydt3.Rows.RemoveAt(i)
        Fun_App.comp_start(mydt2, mydt3, AdoConn1, Me.DataGridView1, Me.DataGridView2, Me.ComboC05, ItemColImage, "", Me.ComboC63.SelectedValue, True, True, True, 1)
        Fun_AppSale.fun_saleItem_服務用料備註(mydt2, mydt3)
        SamMoney(True, True, True)
    End Sub
#End Region
#Region "收款、稅 (as frmCustOrder)"
    Private Sub LinkTax3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkTax3.LinkClicked
        ' Nothing switches while the tax-included total is 0. A total in C15 equal to Txttax3
        ' switches to tax added (PuC21 "B") with a typed tax; otherwise it switches to tax
        ' included ("A") with the tax locked. Totals from the grids are not rebuilt.
        If CDBL_X(Txttax3.Text) = 0 Then
            Exit Sub
        End If
        If CDBL_X(TxtC15.Text) = CDBL_X(Txttax3.Text) Then
            LinkTax3.Text = fw("稅額外加總計")
            PuC21 = "B"
            SamMoney(False, True, True)
            LinkTax2.Visible = True
            Labeltax2.Visible = False
            Txttax2.ReadOnly = False
        Else
            LinkTax3.Text = fw("稅額內含總計")
            PuC21 = "A"
            SamMoney(False, True, True)
            LinkTax2.Visible = False
            Labeltax2.Visible = True
            Txttax2.ReadOnly = True
        End If
    End Sub

    ''' <summary>收款方式: the order's payment method (a TBB009AC code, shown as frmDailySale shows it) picked while the order is edited.</summary>
    Private Sub LabC37_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LabC37.LinkClicked
        If myDataFlag = 0 Then Exit Sub
        ' The picker returns "code|_|name". Fewer than two parts or an empty code is ignored. The
        ' code goes to LabelC46 and the name becomes the link text.
        Dim a() As String = Split(ShowHelp.GetHelp("4", "COL2", "", "", "", "", True, Nothing, Me.Name, ""), "|_|")
        If a.Length < 2 OrElse a(0).Trim = "" Then Exit Sub
        LabelC46.Text = a(0).Trim : LabC37.Text = a(1).Trim
    End Sub

    ''' <summary>訂金收款方式: the deposit's payment method (a TBB009AC code, C90) picked while the order is edited.</summary>
    Private Sub LinkLabC90_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabC90.LinkClicked
        If myDataFlag = 0 Then Exit Sub
        ' Same picker and rule as the payment method: the code goes to TxtC90 and the name to the
        ' link.
        Dim a() As String = Split(ShowHelp.GetHelp("4", "COL2", "", "", "", "", True, Nothing, Me.Name, ""), "|_|")
        If a.Length < 2 OrElse a(0).Trim = "" Then Exit Sub
        TxtC90.Text = a(0).Trim : LinkLabC90.Text = a(1).Trim
    End Sub

    ''' <summary>未收款: the customers' receivables are collected (frmARToReverseAll); the order is shown again.</summary>
    Private Sub LabelPAYC90_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LabelPAYC90.LinkClicked
        ' Works only in browse mode on a numbered order. no is empty, so the collection screen is
        ' not tied to this order; the order is shown again afterwards.
        If myDataFlag <> 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim no As String = ""
        Dim f As New frmARToReverseAll
        f.Owner = Me
        f.gHelp(no)
        subShowData()
    End Sub

    ''' <summary>訂金: the whole total as deposit, or none again.</summary>
    Private Sub LinkLabel46_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel46.LinkClicked
        If txtC46.ReadOnly Then Exit Sub
        ' The link toggles the deposit: any nonzero deposit becomes 0, and 0 becomes the rounded
        ' total, e.g. a total of 1234 gives a deposit of 1234. Only the amount due is then
        ' recomputed.
        txtC46.Text = If(CDBL_X(txtC46.Text) <> 0, "0", FormatRound(TxtC15.Text, False, False))
        SamMoney(False, False, True)
    End Sub

    ''' <summary>銷售單號: the sale made from this order (TBB009 C33 is the order's number), shown read-only.</summary>
    Private Sub linkC33_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles linkC33.LinkClicked
        If TxtA01.Text.Trim = "" Then Exit Sub
        ' The sale is looked up by C33; when none is found nothing opens.
        Dim no As String = SqlP_Get(AdoConn1, "select A01 from TBB009 where C33=?", TxtA01.Text.Trim)
        If no = "" Then Exit Sub
        Dim f As New frmDailySale
        f.Owner = Me
        f.gHelp(no, False, False, "", "")
    End Sub
#End Region
#Region "日期、電話、出貨 (as frmCustOrder)"
    ''' <summary>A new order date (a whole yyyy/MM/dd) while the order is edited: the promotions of that day (fun_折扣活動 takes the
    ''' order's date) are checked again for the lines, as a new customer checks them.</summary>
    Private Sub TxtC01_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01.TextChanged
        ' Only a complete, valid 10-character date in input mode triggers this, so each keystroke
        ' of a partial date does nothing.
        If myDataFlag = 0 OrElse TxtC01.Text.Length <> 10 OrElse Not IsDate(TxtC01.Text) Then Exit Sub
        pub_折扣活動_加入(mydt3, mydt2, TxtC01.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)
        SamMoney(True, True, True)
    End Sub

    ''' <summary>Enter in a phone box of the orderer or the recipient, while the order is edited and has no customer yet, takes the
    ''' customer with that number (TBA037 C08/C09 for the mobile boxes, C07 for the phone boxes, the columns the boxes are filled from).</summary>
    Private Sub TxtC50_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC50.KeyUp, TxtC51.KeyUp, TxtC40.KeyUp, TxtC41.KeyUp
        Dim t As TextBox = CType(sender, TextBox)
        ' Needs Enter, input mode, a number, and no customer chosen yet. The mobile boxes pass the
        ' number twice to fill both ? markers (C08 or C09); the phone boxes search C07 only.
        If e.KeyCode <> Keys.Enter OrElse myDataFlag = 0 OrElse t.Text.Trim = "" OrElse TxtC04.Text.Trim <> "" Then Exit Sub
        Dim no As String
        If t Is TxtC50 OrElse t Is TxtC40 Then
            no = SqlP_Get(AdoConn1, "select A01 from TBA037 where C08=? or C09=?", t.Text.Trim, t.Text.Trim)
        Else
            no = SqlP_Get(AdoConn1, "select A01 from TBA037 where C07=?", t.Text.Trim)
        End If
        If no = "" Then Exit Sub
        DailyDaleGetCustomerData(no, True)
        SamMoney(True, True, True)
    End Sub

    ''' <summary>查看: the order of this number in the order screen, read-only.</summary>
    Private Sub TL_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles TL.LinkClicked
        ' Not in add mode, since the number box then holds the auto-number text rather than an
        ' order number.
        If TxtA01.Text.Trim = "" OrElse myDataFlag = 1 Then Exit Sub
        Dim f As New frmCustOrder
        f.Owner = Me
        f.gHelp(TxtA01.Text.Trim, False, False)
    End Sub

    ''' <summary>出貨 (the panel 直接出貨 opens): the order shown goes out on the panel's date, C68 實際出貨日, and its state C45
    ''' becomes '3' (已出貨).</summary>
    Private Sub btnOut2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOut2.Click
        ' Works only in browse mode on a shown order. ChackDay returns an empty string for an
        ' acceptable date; any message is shown and nothing is written. The update goes to
        ' TBB009L_D, matched by number and kind.
        If myDataFlag <> 0 OrElse myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim msg As String = ChackFun.ChackDay(txtOutD.Text, "出貨日期", True)
        If msg <> "" Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        Try
            SqlP_Exec(AdoConn1, "update TBB009L_D set C45='3',C68=? where A01=? and A02=?", txtOutD.Text.Trim, TxtA01.Text.Trim, ComboA02.SelectedValue & "")
            panOut.Visible = False
            subShowData()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>多種支付 (code PubAR多種支付): the kinds paid (cash, card, stored value) are picked in PanelCA.</summary>
    Private Sub rbsu6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbsu6.CheckedChanged
        PanelCA.Visible = rbsu6.Checked
    End Sub
#End Region
End Class
