Partial Public Class frmReturnSale
    Inherits System.Windows.Forms.Form

    ''' <summary>Totals of the return: up1 the item lines (mydt3 C04; those paid by ticket, C10, in C14), mid1 the tax (custax1),
    ''' down1 the amount due after cash (C12) and stored value (C25).</summary>
    Private Sub SamMoney(Optional up1 As Boolean = True, Optional mid1 As Boolean = True, Optional down1 As Boolean = True)
        For Each t As TextBox In {TxtC11, TxtC12, TxtC14, TxtC15, TxtC25, TxtC26, TxtC35, TxtC36}
            If Not IsNumeric(t.Text) Then t.Text = "0"
        Next
        If up1 Then
            Dim amt As Double = 0, ticket As Double = 0
            For Each r As DataRow In mydt3.Rows
                If r.RowState = DataRowState.Deleted Then Continue For
                amt += CDBL_X(r("C04"))
                If Trim(r("C10") & "") <> "" Then ticket += CDBL_X(r("C04"))
            Next
            TxtC10.Text = FormatRound(amt)
            TxtC14.Text = FormatRound(ticket)
            TxtC15.Text = FormatRound(amt + CDbl(TxtC11.Text) + CDbl(TxtC35.Text) + CDbl(TxtC36.Text))
            If CDbl(TxtC25.Text) > CDbl(TxtC15.Text) Then TxtC25.Text = TxtC15.Text
        End If
        If mid1 Then custax1()
        If down1 Then
            Dim due As Double = CDbl(TxtC26.Text) + CDBL_X(TxtC15.Text) - CDbl(TxtC12.Text) - CDbl(TxtC25.Text) - CDBL_X(TxtC14.Text)
            If PuC21 <> "A" Then due += CDBL_X(Txttax2.Text)
            TxtC13.Text = FormatRound(due)
        End If
    End Sub

    Private Sub Locks()
        pub_LockInputs(Me, True)
        DataGridView2.ReadOnly = True
        LabEditEND.Visible = True
    End Sub
    Private Sub SetButtons2(ByVal bVal As Boolean, Optional ByVal WithQuest As Boolean = False, Optional ByVal WithSelect As Boolean = False, Optional ByVal WithReport As Boolean = False)
        pub_SetButtons2(Me, bVal, WithQuest, WithSelect)
    End Sub

    ''' <summary>The current return of myRS in the header (its whole row, FullRow; blank when there is none), then its lines (TBB011R) and totals.</summary>
    Private Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True)
        Dim row As DataRowView = frmCustOrder.FullRow(AdoConn1, "TBB009R", If(myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing))
        pub_ShowRecord(Me, row)
        If row IsNot Nothing Then
            Txttax1.Text = row("C31") & "" : Txttax2.Text = row("C32") & ""
            LabEditEND.Text = fun_User最後修改者資訊(AdoConn1, "5", TxtA01.Text.Trim)
        End If
        If OpBoolShowGrid Then
            Dim dt As DataTable = SqlP_Table(AdoConn1, "select 'DL' as G2D,'' as G2Image,a.*,b.C01 as C01Name,'' as free from TBB011R a left join TBA011 b on a.C01=b.A01 where a.A01=? order by a.A03", TxtA01.Text.Trim)
            mydt3.Clear()
            mydt3.Merge(dt, False, MissingSchemaAction.Add)
            DataGridView2.DataSource = mydt3
            SamMoney(False, True, False)
        End If
    End Sub

    ''' <summary>While the return is being changed or deleted, the message when someone else has deleted it meanwhile.</summary>
    Private Function ChackDataDelete(Optional ByVal byDEL As Boolean = False) As String
        If myDataFlag = 1 Then Return ""
        If SqlP_Get(AdoConn1, "select A01 from TBB009R where A01=?", TxtA01.Text.Trim) <> "" Then Return ""
        Return fw("此銷退單已被刪除，無法" & If(byDEL, "刪除", "更新") & "!!")
    End Function

    ''' <summary>The returned lines (mydt3) as the lines TBB011R of the return; rMsg gets their count.</summary>
    Private Sub DtillUpdate(ByRef DB As EZTSlogic.ClassDB, ByRef rMsg As String, ByVal C43 As String)
        rMsg = pub_DtillWrite(DB, "TBB011R", TxtA01.Text, ComboA02.SelectedValue & "", mydt3, "C01").ToString
    End Sub

    ''' <summary>A return of sale TxtC33: when that sale moved its stock from another warehouse by a transfer (TBB009 C50 → TBB107),
    ''' a new return moves it back (bolAllocation, from warehouse outWH) and is flagged C53 = "Y". False when the sale is not there.</summary>
    Private Function pri_RtoPOPI(ByRef bolAllocation As Boolean, ByRef outWH As String, ByRef rC53 As String, ByRef rErr As String) As Boolean
        Dim dt As DataTable = SqlP_Table(AdoConn1, "select a.C50,b.C03 from TBB009 a left join TBB107 b on a.C50=b.A01 where a.A01=?", TxtC33.Text.Trim)
        If dt.Rows.Count = 0 Then rErr = fw("無此銷售單號: ") & TxtC33.Text : Return False
        outWH = Trim(dt.Rows(0)("C03") & "")
        bolAllocation = myDataFlag = 1 AndAlso Trim(dt.Rows(0)("C50") & "") <> "" AndAlso outWH <> ""
        rC53 = If(bolAllocation, "Y", "")
        Return True
    End Function

    ''' <summary>The returned lines of return A01 take the cost (C27) they had on the sale they come from (TxtC33).</summary>
    Private Sub sub_ReturnCost(ByRef DB As EZTSlogic.ClassDB, ByVal A01 As String, ByVal kind As String)
        If TxtC33.Text.Trim = "" Then Exit Sub
        Exec_SqlMSAC(DB, Ft_Update_Join("TBB011R", "TBB011", "a.C27=b.C27", "a.C01=b.A01 and b.A01=" & SqlInsert(TxtC33.Text.Trim) & " and a.C01=b.C01",
                                        "a.A01=" & SqlInsert(A01)))
    End Sub
    ''' <summary>Lines of the return without a cost take the item's average cost (TBA011 C34), as fun_up_Sales_cost does for sales.</summary>
    Private Function fun_up_UnSales_cost(ByVal A01 As String, ByVal C01 As String, ByRef rErr As String) As Boolean
        Try
            Exec_SqlMSAC(AdoConn1, Ft_Update_Join("TBB011R", "TBA011", "a.C27=b.C34", "a.C01=b.A01", "a.A01=" & SqlInsert(A01) & " and " & Ft_IIF_Isnull("a.C27", "0") & "=0"))
            Return True
        Catch ex As Exception
            rErr = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>The freight the return pays the carrier (C51) as a voucher of its own (其他收入支出 of the return number): 銷貨運費 on the debit side, 應付帳款 on the credit side.</summary>
    Private Function fun_支付貨運行_退貨(ByRef DB As EZTSlogic.ClassDB, ByVal A01 As String, ByRef rErr As String) As Boolean
        Return pub_支付貨運行(DB, A01, TxtC51.Text, TxtC01.Text, ComboC43.SelectedValue & "", rErr)
    End Function

    ''' <summary>The item of the bar code or code in TxtIn added as a returned line.</summary>
    Private Sub Sub_ItemBaCode()
        Try
            Dim msg As String = "", dt As New DataTable
            If Not fun_TSQL_ItemBaCode(CheckBox2.Tag, CheckBox2.Text, Me.Name, TxtIn.Text, dt, msg) Then Err.Description = msg : Err.Raise(1)
            SaleItemAdd({dt.Rows(0)("A01") & ""}, mydt3, ComboC05, DataGridView2, 1, CStr(ComboC43.SelectedValue), Me, , , , 1, GetEmpIDName(ComboC05.SelectedValue & ""), , , 1, 0, , , "X")
            SamMoney(True, True, True)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            TxtIn.Text = "" : TxtIn.Focus()
        End Try
    End Sub

    ''' <summary>Enter on the sale number (C33): the sale's customer and its item lines (TBB011) become the lines returned.</summary>
    Private Sub TxtEnter_add()
        Dim head As DataTable = SqlP_Table(AdoConn1, "select C04 from TBB009 where A01=?", TxtC33.Text.Trim)
        If head.Rows.Count = 0 Then MsgBox_fw(fw("無此銷售單號: ") & TxtC33.Text) : Exit Sub
        TxtC04.Text = Trim(head.Rows(0)("C04") & "")
        Dim dt As DataTable = SqlP_Table(AdoConn1, "select 'DL' as G2D,'' as G2Image,a.*,b.C01 as C01Name,'' as free from TBB011 a left join TBA011 b on a.C01=b.A01 where a.A01=? order by a.A03", TxtC33.Text.Trim)
        mydt3.Clear()
        mydt3.Merge(dt, False, MissingSchemaAction.Add)
        DataGridView2.DataSource = mydt3
        SamMoney(True, True, True)
    End Sub

    ''' <summary>True when the totals shown still agree with the lines and the money accounts, as SamMoney sets them: the
    ''' items (C10) and those paid by ticket (C14) with the lines, and the amount due (C13) with the total less cash and stored value.</summary>
    Private Function CKB() As Boolean
        Dim amt As Double = 0, ticket As Double = 0
        For Each r As DataRow In mydt3.Rows
            If r.RowState = DataRowState.Deleted Then Continue For
            amt += CDBL_X(r("C04"))
            If Trim(r("C10") & "") <> "" Then ticket += CDBL_X(r("C04"))
        Next
        Dim due As Double = CDBL_X(TxtC26.Text) + CDBL_X(TxtC15.Text) - CDBL_X(TxtC12.Text) - CDBL_X(TxtC25.Text) - CDBL_X(TxtC14.Text)
        If PuC21 <> "A" Then due += CDBL_X(Txttax2.Text)
        Dim same As Func(Of Double, TextBox, Boolean) = Function(v, t) CDBL_X(FormatRound(v)) = CDBL_X(t.Text)
        Return same(amt, TxtC10) AndAlso same(ticket, TxtC14) AndAlso same(due, TxtC13)
    End Function
End Class
