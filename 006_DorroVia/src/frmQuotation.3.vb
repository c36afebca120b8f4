' This partial form edits quotation records and is opened modally through gHelp, which stores the
' mode flags, an order number and a WHERE filter in fields that the Load handler reads to choose
' the query that fills mydt1. Load then sets tax-field visibility, fills the status combos from
' fixed arrays, applies the permission flags to the command buttons, binds mydt1 to myRS at the
' last record and, if the owner is frmCusomer, starts an add with that customer's data. Resize
' splits the area below TxtIn between the two grids, and the navigation buttons move myRS and
' redraw through subShowData. Closing restores PuC21 and disposes the tables.
Imports System.Data.SqlClient
Imports MessagingToolkit
Imports EZTDLL.App
Imports EzTooL.Enumerations
Imports System.Management

Partial Public Class frmQuotation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The fields must be set before ShowDialog, because the Load event raised inside it reads
    ''' them; the function returns True in every case, and only after the dialog has closed.
    ''' </summary>
    Public Function gHelp(ByVal ByCustOrderID As String, Optional ByVal byAdd As Boolean = False, Optional ByVal byEdit As Boolean = False, Optional ByVal byDeL As Boolean = False, Optional ByVal by_whereTSQL As String = "") As Boolean
        PribolAdd = byAdd : PribolEdit = byEdit : PribolDel = byDeL : PriByCustOrderID = ByCustOrderID
        my_whereTSQL = by_whereTSQL
        Me.ShowDialog()
        Return True
    End Function

    Private Sub frmCustOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' PuC21 is saved here so that FormClosed can put it back, whatever happens to it while the
        ' form is open.
        O_PUC21 = PuC21

        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text

        ' The three tax text boxes and their labels are shown only when PuC19 is "A"; any other
        ' value hides all six.
        If PuC19 = "A" Then
            Me.Txttax1.Visible = True : Me.Txttax2.Visible = True : Me.Txttax3.Visible = True
            Me.Labeltax1.Visible = True : Me.Labeltax2.Visible = True : Me.Labeltax3.Visible = True
        Else
            Me.Txttax1.Visible = False : Me.Txttax2.Visible = False : Me.Txttax3.Visible = False
            Me.Labeltax1.Visible = False : Me.Labeltax2.Visible = False : Me.Labeltax3.Visible = False
        End If

        panOut1.Left = Me.TxtC54.Left : panOut1.Top = Me.panC705.Top - 1
        Dim chk_dt As New DataTable

        title1 = IIf(puStoreSaleType = "A", fw("報價單"), fw("報價單"))
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & title1

        Me.Icon = AppFromIcon()
        Fun_Days.sub_FormLoadMose(True)
        Call Fun_frmAuto.SetFontSize(Me)
        If Fun_Days.PubItemImageShow Then
            Me.DataGridView2.RowTemplate.Height = Fun_Days.PuImageHight
        End If

        If Fun_Days.PubleTest Then
            Me.WindowState = FormWindowState.Maximized
        End If

        fun_出貨順序公版(ComboC52, False)
        ' Arrays declared with an upper bound of 3 have four slots, 0 to 3, so the status codes 0,
        ' 1, 3 and 5 each pair with a text at the same index.
        Dim pC37NO(3) As String
        Dim pC37Text(3) As String
        pC37NO(0) = "0" : pC37Text(0) = fw("報價中")
        pC37NO(1) = "1" : pC37Text(1) = fw("已轉訂單")
        pC37NO(2) = "3" : pC37Text(2) = fw("已出貨")
        pC37NO(3) = "5" : pC37Text(3) = fw("報價失效")
        Fun_Days.ComboListsNotDB(Me.ComboC45, pC37NO, pC37Text) '報價單狀況

        ' ReDim without Preserve clears both arrays before they are reused for the two-entry list,
        ' whose first code is an empty string.
        ReDim pC37NO(1) : ReDim pC37Text(1)
        pC37NO(0) = "" : pC37Text(0) = fw("有效")
        pC37NO(1) = "5" : pC37Text(1) = fw("無效")
        Fun_Days.ComboListsNotDB(Me.ComboC45S, pC37NO, pC37Text) '有效 / 無效

        Try
            Call EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            ' In a single-line If, every statement after Then is conditional, so cmdInput is
            ' disabled when either add or edit permission is missing.
            If pub_add1 = False Then cmdAdd.Enabled = False : Me.cmdInput.Enabled = False
            If pub_edit1 = False Then cmdEdit.Enabled = False : Me.cmdInput.Enabled = False
            If pub_del1 = False Then cmdDelete.Enabled = False
            If pub_qry1 = False Then cmdPrn.Enabled = False
            ComboLists(Me.ComboA02, "Select A01 as cNo,A01+C01 as cText from TBA004", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Combo_Warehouse(Me.ComboC63, fun_ComboWarehouseTSQL("B"), "", Nothing, Nothing, Nothing, True) '由 COMBO方法判斷
            ' ComboA02 defaults to "A", and this value is what the order-number branch below
            ' passes to fun_FormSQL_formLoad.
            Me.ComboA02.SelectedValue = "A"
            Me.ComboC63.SelectedValue = PuWarehouse '倉庫別
            If PuC109 = "B" Then
                Me.ComboC63.Visible = False : Me.LabC63.Visible = False
            End If

            Me.ComboC63.BackColor = UnLockColor
            Me.TxtBackDay.BackColor = SelectColor
            Me.TxtBackDay.Text = Cdays() '交易日期

            Me.TxtMoney.BackColor = UnLockColor
            ' The query source is picked in priority order: a filter, then an order number, then
            ' the default query.
            If my_whereTSQL.Trim <> "" Then '由分析的條件判斷
                Me.mycnStr = fun_FormSQL_formLoad(Me, "", "", False, my_whereTSQL, "", False, "")
                ' In the filter branch these lines can only turn a button off. If permission
                ' already disabled cmdEdit, a True PribolEdit leaves it disabled.
                If Me.cmdAdd.Enabled = True Then Me.cmdAdd.Enabled = PribolAdd
                If Me.cmdEdit.Enabled = True Then Me.cmdEdit.Enabled = PribolEdit
                If Me.cmdDelete.Enabled = True Then Me.cmdDelete.Enabled = PribolDel
                Me.Cquest.Enabled = False
                Me.cmdInput.Enabled = False
            ElseIf PriByCustOrderID.Trim <> "" Then '本表按單號
                ' Opening by order number always blocks adding, querying and input, and editing
                ' stays on only when PribolEdit was passed as True.
                Me.mycnStr = fun_FormSQL_formLoad(Me, PriByCustOrderID, ComboA02.SelectedValue, False, "", "", False, "")
                cmdAdd.Enabled = False : Me.Cquest.Enabled = False
                Me.cmdInput.Enabled = False
                If PribolEdit = False Then
                    cmdEdit.Enabled = False
                End If

            Else
                Me.mycnStr = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            End If
            ' Fill appends the rows returned by the built query to mydt1.
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            ' The key is the pair A01 and A02, set after Fill. A repeated pair makes this line
            ' throw, and the Catch below then closes the form.
            mydt1.PrimaryKey = New DataColumn() {mydt1.Columns("A01"), mydt1.Columns("A02")}
            myRS.DataSource = mydt1
            ' The form opens on the last record, and subShowData, Locks and SetButtons2 then run
            ' in that order against it.
            myRS.MoveLast()
            myRS.ResetBindings(False)    'refresh the binding source and datareader
            Me.subShowData(True, False)
            Call Locks()
            Call SetButtons2(True, True, False, False)
            Call CHVIS()
            If PuC108 = "A" Then
                Me.PanelC108.Visible = True
            Else
                Me.PanelC108.Visible = False
            End If

            ' myDataFlag is reset here and is tested again at the end of Load before the
            ' empty-data message is shown.
            myDataFlag = 0


            '由外部資料帶入
            If Me.Owner IsNot Nothing Then
                ' The owner is matched by its Name before the cast, so only a frmCusomer owner
                ' triggers the add-with-customer path.
                If Me.Owner.Name = "frmCusomer" Then
                    Dim frmC01 As frmCusomer = Me.Owner
                    Dim pay1 As String = "", delivery1 As String = ""
                    '由外部呼叫，且進入新增模式
                    Call subAdd()
                    ' subAdd runs first so the customer data goes into a new record. delivery1 and
                    ' pay1 start empty and go to the two change routines after the lookup.
                    DailyDaleGetCustomerData(frmC01.TxtA01.Text.Trim, True, delivery1, pay1)
                    sub_顧客物流方式變更(delivery1)
                    sub_顧客付款方式變更(pay1)
                    Call SamMoney(True, True, True)
                End If
            End If
            ' The warehouse handler is called directly so the warehouse selected during Load is
            ' applied without a user action.
            Me.ComboC63_SelectionChangeCommitted(Me.ComboC63, EventArgs.Empty)
        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", False)
            Me.Close() : Me.Dispose()
        Finally
            chk_dt.Dispose()
            ' Being in Finally, this call pairs with sub_FormLoadMose(True) at the start even when
            ' an error closed the form.
            Fun_Days.sub_FormLoadMose(False)
        End Try
        Call ImeSet(Me, "TextBox", ImeMode.OnHalf, "txtC35,txtC36,txtC38,txtC40,txtC41,txtC46,txtC50,txtC51,txtC66,TxtC04Card,TxtIn", ImeMode.Disable)
        Call ImeSet(Me, "DataGridViewTextBoxColumn", ImeMode.OnHalf, "", ImeMode.Disable)
        ' The message label and its timer start only when the binding is empty,
        ' Pub_access_havedata is set, the database type is ACCESS and myDataFlag is still 0; VB's
        ' And evaluates all parts.
        If Me.myRS.Count = 0 And Pub_access_havedata And PubDBType = "ACCESS" Then
            If myDataFlag = 0 Then
                Me.Labelmsg3.Visible = True : Me.Labelmsg3.Refresh() : Me.TimerMSG3.Enabled = True
            End If
        End If
    End Sub
    Private Sub frmCustOrder_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        PuC21 = O_PUC21 '呼叫表單一帶單號 離開時.換為本表編號
        frmMain.objDailySale = Nothing
        mydt1.Dispose() : mydt2.Dispose() : mydt3.Dispose() : Me.Dispose()
    End Sub
    Private Sub frmCustOrder_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState <> FormWindowState.Minimized Then
            ' The first resize only records the size. Later ones call SubAutoFromX only when the
            ' width differs from that record by more than 10.
            If PrevResizeX = 0 Then
                PrevResizeX = Me.Size.Width
                PrevResizeY = Me.Size.Height
            ElseIf Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
                SubAutoFromX(Me, PrevResizeX)
            End If

            Dim yBased As Double, LDY As Integer

            ' Each grid gets half of the height left below yBased minus 40. With height 600 and
            ' yBased 107, (600-107-40)/2 = 226.5, and Math.Round's default banker's rounding gives
            ' 226. Mode "A" puts DataGridView1 on top, and other modes put DataGridView2 on top.
            If puStoreSaleType = "A" Then
                yBased = Me.TxtIn.Top + Me.TxtIn.Height + 7
                Me.DataGridView1.Width = Me.GroupBox1.Left - 5 : Me.DataGridView2.Width = Me.GroupBox1.Left - 5
                Me.DataGridView1.Top = CInt(yBased)
                Me.DataGridView1.Height = (Math.Round((Me.Size.Height - yBased - 40) / 2, 0))
                Me.DataGridView2.Top = CInt(yBased + Me.DataGridView1.Height + 1)
                Me.DataGridView2.Height = (Math.Round((Me.Size.Height - yBased - 40) / 2, 0))
                Me.GroupBox1.Height = Me.DataGridView1.Height + Me.DataGridView2.Height
                Me.GroupBox1.Top = Me.DataGridView1.Top - 5
            Else
                yBased = Me.TxtIn.Top + Me.TxtIn.Height + 7
                Me.DataGridView1.Width = Me.GroupBox1.Left - 5 : Me.DataGridView2.Width = Me.GroupBox1.Left - 5
                Me.DataGridView2.Top = CInt(yBased)
                Me.DataGridView2.Height = (Math.Round((Me.Size.Height - yBased - 40) / 2, 0))

                Me.DataGridView1.Top = CInt(yBased + Me.DataGridView2.Height + 1)
                Me.DataGridView1.Height = (Math.Round((Me.Size.Height - yBased - 40) / 2, 0))
                Me.GroupBox1.Height = Me.DataGridView1.Height + Me.DataGridView2.Height

                Me.GroupBox1.Top = Me.DataGridView2.Top - 5

            End If


            ' LDY is one pixel below DataGridView1 in mode "A", and one grid height plus one pixel
            ' above its top otherwise.
            If puStoreSaleType = "A" Then
                LDY = Me.DataGridView1.Location.Y + Me.DataGridView1.Height + 1
            Else
                LDY = Me.DataGridView1.Location.Y - Me.DataGridView1.Height - 1
            End If

            reGVitem(Me.DataGridView2, CInt(LDY), Me.DataGridView1.Width, CInt(Me.DataGridView1.Height), PuImageHight, ItemColImage, False)

            CheckBox2.Left = TxtIn.Left - CheckBox2.Width - 5


            ' With mode "B" and PuC110 "A", DataGridView2 takes both heights and DataGridView1 is
            ' hidden.
            If puStoreSaleType = "B" And PuC110 = "A" Then
                Me.DataGridView2.Height = Me.DataGridView1.Height + Me.DataGridView2.Height
                Me.DataGridView1.Visible = False
            End If


        End If

    End Sub


    Private Sub frmCustOrder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' Show the next record
        If Me.myRS.Count > 0 Then
            If Me.myRS.Position < Me.myRS.Count - 1 Then
                Me.myRS.MoveNext()      'move to next record
                Me.subShowData(True, False)                '  show the record in the form
            Else
                MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        ' On the first record, message 1221 is shown instead of moving.
        If Me.myRS.Count > 0 Then
            If Me.myRS.Position > 0 Then
                Me.myRS.MovePrevious()   ' Show the previous record
                Me.subShowData(True, False)                 ' show the record in the form
            Else
                MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub

    Private Sub cmdFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFirst.Click
        ' Show the first record
        If Me.myRS.Count > 0 Then
            ' Already on the first record, the same 1221 message as cmdPrevious is shown.
            If Me.myRS.Position > 0 Then
                Me.myRS.MoveFirst()
                Me.subShowData(True, False)     ' Show the record in the form
            Else
                MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub

    Private Sub cmdLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLast.Click
        ' Show the last record
        If Me.myRS.Count > 0 Then
            ' Already on the last record, the same 1220 message as cmdNext is shown.
            If Me.myRS.Position < Me.myRS.Count - 1 Then
                Me.myRS.MoveLast()                    ' move to the last record
                Me.subShowData(True, False)                          ' show the record in the form
            Else
                MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub

End Class
