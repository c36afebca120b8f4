Partial Public Class frmQuotation
    Inherits System.Windows.Forms.Form

    ''' <summary>Totals of the quotation: up1 the sums of the service (mydt2) and item (mydt3) lines, mid1 the tax (custax),
    ''' down1 the amount due after cash (C12), stored value (C25) and the lines paid in kind (C14).</summary>
    Private Sub SamMoney(Optional up1 As Boolean = True, Optional mid1 As Boolean = True, Optional down1 As Boolean = True)
        For Each t As TextBox In {TxtC12, TxtC25, TxtC26, TxtC35, TxtC36, txtC46}
            If IsNumeric(t.Text) = False Then t.Text = "0"
        Next
        If up1 Then
            Dim dblC11 As Double = 0, dblC14 As Double = 0, dblC10 As Double = 0
            For Each r As DataRow In mydt2.Rows
                If r.RowState = DataRowState.Deleted OrElse Not IsNumeric(r(ColC03) & "") Then Continue For
                dblC11 += CDBL_X(Fun_App10.FRd_9Q(CStr(r(ColC03)), PuC748))
                If Fun_App10.Trim(r(ColC10) & "") <> "" Then dblC14 += CDBL_X(Fun_App10.FRd_9Q(CStr(r(ColC03)), PuC748))
            Next
            For Each r As DataRow In mydt3.Rows
                If r.RowState <> DataRowState.Deleted AndAlso IsNumeric(r(ItemColC04) & "") Then dblC10 += CDBL_X(Fun_App10.FRd_9Q(CStr(r(ItemColC04)), PuC748))
            Next
            TxtC10.Text = Fun_App10.FRd_9Q(dblC10.ToString, PuC748) '商品售價合計
            TxtC11.Text = Fun_App10.FRd_9Q(dblC11.ToString, PuC748) '服務合計
            TxtC14.Text = Fun_App10.FRd_9Q(dblC14.ToString, PuC748) '儲值/回數券抵用
            TxtC15.Text = Fun_App10.FRd_9Q((dblC10 + dblC11 + CDbl(TxtC35.Text) + CDbl(TxtC36.Text)).ToString, PuC748)
            If CDbl(TxtC25.Text) > CDbl(TxtC15.Text) Then TxtC25.Text = TxtC15.Text
        End If
        If mid1 Then custax()
        If down1 Then
            Dim due As Double = CDbl(TxtC26.Text) + CDbl(TxtC15.Text) - CDbl(TxtC12.Text) - CDbl(TxtC25.Text) - CDBL_X(TxtC14.Text)
            If PuC21 <> "A" Then due += CDBL_X(Txttax2.Text) '稅額外加
            TxtC13.Text = Fun_App10.FRd_9Q(due.ToString, PuC748)
        End If
        txtC46P.Text = Fun_App10.FRd_9Q(CDBL_X(Txttax3.Text) - CDbl(txtC46.Text), PuC748) '扣訂金後
        Fun_App.STKCOLOR(Me.myDataFlag, ItemColC01, ItemColC01Name, ItemColC02, ItemColINV, DataGridView2, Me)
    End Sub

    ''' <summary>Browse (bVal True) or input mode of the tool bar.</summary>
    Private Sub SetButtons2(ByVal bVal As Boolean, Optional ByVal WithQuest As Boolean = False, Optional ByVal WithSelect As Boolean = False, Optional ByVal WithReport As Boolean = False)
        For Each b As ToolStripItem In {cmdFirst, cmdPrevious, cmdNext, cmdLast}
            b.Enabled = bVal
        Next
        For Each b As ToolStripItem In {cmdAdd, cmdEdit, cmdDelete, cmdHelp, cmdPrn, cmdClose, cmdItem}
            b.Visible = bVal
        Next
        cmdCancel.Visible = Not bVal
        cmdUpdate.Visible = Not bVal
        cmdPAdd.Visible = Not bVal
        cmdsercut.Visible = Not bVal
        cmdprocut.Visible = Not bVal
        Cquest.Visible = WithQuest AndAlso bVal
        Ccopy.Visible = WithQuest AndAlso bVal
        CSelect.Visible = WithSelect AndAlso bVal
    End Sub

    ''' <summary>Add mode: a blank quotation, numbered on saving, dated today, in the user's warehouse.</summary>
    Private Sub subAdd()
        myDataFlag = 1
        pub_ShowRecord(Me, Nothing)
        TxtA01.Text = "自動編號"
        ComboA02.SelectedValue = "A"
        TxtC53.Text = Cdays() : TxtC54.Text = Format(TimeOfDay, "HH:mm")
        ComboC63.SelectedValue = PuWarehouse
        If pubPreEmp.Trim <> "" Then ComboC05.SelectedValue = pubPreEmp
        If Pub_TBB009Q_day = "" Then ini_rw("fang", "TBB009Q_day", Pub_TBB009Q_day)
        TxtC58.Text = Pub_TBB009Q_day
        For Each t As TextBox In {TxtC10, TxtC11, TxtC12, TxtC13, TxtC14, TxtC15, TxtC25, TxtC26, TxtC35, TxtC36, txtC46, Txttax1, Txttax2, Txttax3}
            t.Text = "0"
        Next
        ShowGrid()
        UnLocks()
        SetButtons2(False)
        SamMoney(True, True, True)
    End Sub

    ''' <summary>While the quotation is being changed or deleted, the message when someone else has deleted it meanwhile.</summary>
    Private Function ChackDataDelete() As String
        If myDataFlag = 1 OrElse TxtA01.Text.Trim = "" Then Return ""
        If SqlP_Get(AdoConn1, "select A01 from TBB009L where A01=? and A02=?", TxtA01.Text.Trim, ComboA02.SelectedValue & "") <> "" Then Return ""
        Return fw("此報價單已被刪除，無法更新!!")
    End Function

    ''' <summary>Pending quantities (C01 unshipped, C03 ordered, C04 purchased) per item in the warehouses other than wh.</summary>
    Private Function Ft_TBB5NotWh_Sum(ByVal wh As Object, ByVal bolWH As Boolean) As String
        Return "(select A01,sum(C01) as C01,sum(C03) as C03,sum(C04) as C04 from TBB005 where A03<>" & SqlInsert(wh) & " group by A01)"
    End Function
    Private Function Ft_TBB5NotWh_Sum_GS(ByVal wh As Object) As String
        Return "(select A01,A04,A05,A06,A07,sum(C01) as C01,sum(C03) as C03,sum(C04) as C04 from TBB005GS where A03<>" & SqlInsert(wh) & " group by A01,A04,A05,A06,A07)"
    End Function

    ''' <summary>Double-click on the added tax: a tax is cleared, a cleared one is worked out again.</summary>
    Private Sub SubTax2Click()
        If Txttax2.ReadOnly Then Exit Sub
        If CDBL_X(Txttax2.Text) <> 0 Then
            Txttax2.Text = "0"
            Txttax3.Text = FormatRound(CDBL_X(TxtC15.Text) - CDBL_X(TxtC14.Text))
            SamMoney(False, False, True)
        Else
            SamMoney(False, True, True)
        End If
    End Sub

    ''' <summary>Services (gvS) and products (gvP) told apart by colour; kind "A" colours both grids' headers.</summary>
    Private Sub GV_PS_COLOR(ByVal kind As String, ByVal gvS As DataGridView, ByVal gvP As DataGridView)
        If kind <> "A" Then Exit Sub
        gvS.EnableHeadersVisualStyles = False : gvP.EnableHeadersVisualStyles = False
        gvS.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSalmon
        gvP.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSkyBlue
    End Sub

    ''' <summary>After the item grid is bound: the header totals and the flag column as buttons.</summary>
    Private Sub dg2_DataBindingComplete_sub()
        getGVHeadSum(DataGridView2, mydt3, True, ItemColC01, ItemColC01Name, ItemColC02, False, Nothing, False)
        dg_type_to_btn(DataGridView2, "G2Flag", True)
        GV_PS_COLOR("A", DataGridView1, DataGridView2)
    End Sub

    ''' <summary>The customer's delivery method (TBA037 C65) as the quotation's 物流方式 (C62).</summary>
    Private Sub sub_顧客物流方式變更(ByVal delivery As String)
        If delivery.Trim <> "" Then TxtC62.Text = delivery.Trim
    End Sub
    ''' <summary>The customer's payment method (TBA037 C57, a TBB009AC code) as the quotation's 收款方式 (C47).</summary>
    Private Sub sub_顧客付款方式變更(ByVal pay As String)
        If pay.Trim <> "" Then txtC47.Text = pay.Trim
    End Sub

    ''' <summary>The current quotation of myRS (TBB009L) in the header, blank when there is none; with OpBoolShowGrid its service and
    ''' item lines (ShowGrid) and the totals. A copy keeps the lines under a new number.</summary>
    Private Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True, Optional ByVal bolCopy As Boolean = False)
        Dim row As DataRowView = frmCustOrder.FullRow(AdoConn1, "TBB009L", If(myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing))
        pub_ShowRecord(Me, row)
        If row IsNot Nothing Then
            TxtC05.Text = ComboC05.Text
            Txttax1.Text = row("C31") & "" : Txttax2.Text = row("C32") & ""
            LabEditEND.Text = fun_User最後修改者資訊(AdoConn1, "1", TxtA01.Text.Trim)
        End If
        If row IsNot Nothing AndAlso myDataFlag = 0 Then
            linkC45.Visible = (ComboC45.SelectedValue & "" = "0") : linkQry.Visible = {"1", "3"}.Contains(ComboC45.SelectedValue & "")
            LinkLabelEMAIL.Text = fw("通知顧客報價狀況") : LinkLabelEMAIL.Enabled = True
        End If
        If OpBoolShowGrid Then
            ShowGrid(bolCopy)
            SamMoney(True, True, True)
        End If
        If bolCopy Then TxtA01.Text = "自動編號" : myDataFlag = 1
    End Sub
End Class
