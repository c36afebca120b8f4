Partial Public Class frmDailySale
    ''' <summary>up1 rebuilds the totals from the grids, mid1 the tax, down1 the amount due (see pub_SamMoney).</summary>
    Private Sub SamMoney(Optional up1 As Boolean = True, Optional mid1 As Boolean = True, Optional down1 As Boolean = True)
        pub_SamMoney(Me, mydt2, mydt3, up1, mid1, down1, AddressOf custax)
        Fun_App.STKCOLOR(myDataFlag, 2, 3, 4, ItemColINV, DataGridView2, Me)
    End Sub

    ''' <summary>The tax of the sale on its total less the stored-value part (TxtC14), split only when tax is charged (PuC19 "A") and the customer is not exempt (PPC61 "A").</summary>
    Private Sub custax()
        pri_custax(CDBL_X(TxtC15.Text) - CDBL_X(TxtC14.Text))
    End Sub
    ''' <summary>custax on the total without the shipping fee (TxtC36).</summary>
    Private Sub custax_不含運費()
        pri_custax(CDBL_X(TxtC15.Text) - CDBL_X(TxtC14.Text) - CDBL_X(TxtC36.Text))
    End Sub
    Private Sub pri_custax(ByVal total As Double)
        If PuC19 = "A" AndAlso PPC61 <> "A" Then
            Dim a As String = "", b As String = "", c As String = "", taxPer As Boolean
            Dim free = mydt3.AsEnumerable().Where(Function(x) x.Table.Columns.Contains("free") AndAlso x("free").ToString.Trim = "Y")
            fun_get稅額計算(a, b, c, total.ToString, free.Sum(Function(x) CDBL_X(x("C04"))).ToString, free.Count, taxPer)
            Txttax1.Text = FormatRound(a, False, False) : Txttax2.Text = FormatRound(b, False, False) : Txttax3.Text = FormatRound(c, False, False)
        Else
            Txttax1.Text = FormatRound(total, False, False) : Txttax2.Text = FormatRound("0", False, False) : Txttax3.Text = FormatRound(total, False, False)
        End If
        LinkTax2.Enabled = PPC61 <> "A"
        LinkTax2.Text = fw(If(PPC61 = "A", "顧客不計稅", "稅額"))
    End Sub

    ''' <summary>bVal True is browse mode (moving and the document buttons), False editing (save and cancel only).</summary>
    Private Sub SetButtons2(ByVal bVal As Boolean, Optional ByVal WithQuest As Boolean = False, Optional ByVal WithSelect As Boolean = False, Optional ByVal WithReport As Boolean = False)
        For Each b As ToolStripItem In {cmdFirst, cmdPrevious, cmdNext, cmdLast}
            b.Enabled = bVal
        Next
        For Each b As ToolStripItem In {cmdAdd, cmdEdit, cmdDelete, cmdPrint, cmdInvoice, cmdInput, cmdHelp, cmdClose}
            b.Visible = bVal
        Next
        For Each b As ToolStripItem In {cmdCancel, cmdUpdate, cmdprocut, cmdsercut, cmdItem, cmdPAdd}
            b.Visible = Not bVal
        Next
        CSelect.Visible = WithSelect AndAlso bVal
        Cquest.Visible = WithQuest AndAlso bVal
        Ccopy.Visible = False
    End Sub

    ''' <summary>The sale's pictures (Image\sale&lt;number&gt;-1..3, as the customer screen reads them), kept when pictures are in use (PuC151 "A").</summary>
    Private Sub SavePicBox()
        If PuC151 <> "A" Then Exit Sub
        Dim f As String = "sale" & TxtA01.Text.Trim & "-"
        SavePic(objPicBox.pic1, objPicBox.prtxtPhoto1, Apppath & "\Image\" & f & "1", f & "1")
        SavePic(objPicBox.pic2, objPicBox.prtxtPhoto2, Apppath & "\Image\" & f & "2", f & "2")
        SavePic(objPicBox.pic3, objPicBox.prtxtPhoto3, Apppath & "\Image\" & f & "3", f & "3")
    End Sub

    ''' <summary>After the item grid binds: its header totals, and the 摘要 and 明細 cells as buttons while the sale is edited.</summary>
    Private Sub dg2_DataBindingComplete_sub()
        Try
            getGVHeadSum(DataGridView2, mydt3, True, 2, 3, 4, True, Nothing, False)
            dg_type_to_btn(DataGridView2, "G2Flag", myDataFlag <> 0)
            dg_type_to_btn(DataGridView2, "C17List", myDataFlag <> 0)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Puts customer byCustomerID (TBA037) on the sale: code, name and phones on the customer links, stored-value card TxtC24, remarks
    ''' txtPS/txtPS1, tax exemption PPC61, the VIP and birthday note, and a new sale's staff member; lcd1 gets the name for the
    ''' customer display ("" when there is no such customer).
    ''' </summary>
    Private Sub DailyDaleGetCustomerData(ByVal byCustomerID As String, ByRef lcd1 As String)
        lcd1 = ""
        Dim dt As DataTable = SqlP_Table(AdoConn1, "select C01,C02,C07," & Ft_IIF("rtrim(C08)=''", "C09", "C08") & " as C08,C14,C15,C24,C31,C36,C37,C38,C39," &
            Ft_IIF_Isnull("C20", "''") & " as C20," & Ft_IIF_Isnull("C40", "''") & " as C40," & Ft_IIF_Isnull("C41", "''") & " as C41," & Ft_IIF_Isnull("C42", "''") & " as C42,C61 from TBA037 where A01=?", byCustomerID.Trim)
        lblLate.Text = ""
        If dt.Rows.Count = 0 Then
            TxtC04L.Text = "" : TxtC04L1.Text = "" : txtPS.Text = "" : txtPS1.Text = "" : PPC61 = "B"
            Exit Sub
        End If
        Dim r As DataRow = dt.Rows(0), bir As String = ""
        TxtC04.Text = byCustomerID.Trim
        PPC61 = Trim(r("C61") & "")
        TxtC24.Text = Trim(r("C01") & "")
        txtPS.Text = Trim(r("C20") & "") : txtPS1.Text = Trim(r("C40") & "")
        vip_show(bir, lblLate, dt, TxtC04, Me)
        TxtC04L.Text = Trim(r("C02") & "") & Space(2) & Trim(r("C08") & "") & Space(2) & Trim(r("C07") & "")
        TxtC04L1.Text = TxtC04L.Text
        ToolTip2.SetToolTip(TxtC04L, bir)
        If myDataFlag = 1 AndAlso (ComboC05.SelectedValue & "") = "" AndAlso Trim(r("C24") & "") <> "" Then ComboC05.SelectedValue = Trim(r("C24") & "")
        lcd1 = Trim(r("C02") & "")
    End Sub
End Class
