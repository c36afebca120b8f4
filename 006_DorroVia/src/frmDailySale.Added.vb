Partial Public Class frmDailySale
    Inherits System.Windows.Forms.Form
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


    ''' <summary>The current sale of myRS in the header (blank when there is none), then its service (TBB010 → mydt2), item (TBB011 → mydt3)
    ''' and discount-fee lines (TBB009CT → mydt_折扣費用) with the columns the line helpers fill, and the totals.</summary>
    Private Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True, Optional ByVal bolPic As Boolean = False)
        Dim row As DataRowView = If(myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing)
        pub_ShowRecord(Me, row)
        ' 傳 (Linksummons) opens the voucher of the sale (TBB154: C17 the sale's source code, C18 the sale).
        Linksummons.Tag = If(row Is Nothing, "", SqlP_Get(AdoConn1, "select A01 from TBB154 where C17=? and C18=?", AdoConn1.puACC_InCode_銷售, TxtA01.Text.Trim))
        If row IsNot Nothing Then
            Txttax1.Text = row("C31") & "" : Txttax2.Text = row("C32") & "" : LabelC46.Text = Trim(row("C46") & "")
            LabEditEND.Text = fun_User最後修改者資訊(AdoConn1, "4", TxtA01.Text.Trim, "")
            If TxtC04.Text.Trim <> "" Then DailyDaleGetCustomerData(TxtC04.Text, "")
        End If
        If Not OpBoolShowGrid Then Exit Sub
        pri_Fill(mydt2, SaleLinesSql(True))
        pri_Fill(mydt3, SaleLinesSql(False))
        pri_Fill(mydt_折扣費用, "select 'DL' as G2D,a.C01 as SC01,b.C01,a.C02 as SC02,a.C08 as SC08,a.C09 as SC09 from TBB009CT a left join TBA140 b on a.C01=b.A01 where a.A01=? order by a.A03")
        DataGridView1.DataSource = mydt2
        DataGridView2.DataSource = mydt3
        SamMoney(False, True, False)
    End Sub
    ''' <summary>The service (TBB010) or item lines (TBB011) of the sale with their columns first in the order of the ColC.. and ItemCol.. constants
    ''' the grid handlers index by (as the quotation's ShowGrid reads them), then the line's other columns.</summary>
    Friend Shared Function SaleLinesSql(ByVal services As Boolean) As String
        If services Then
            Return "select 'DL' as G1D,a.C01,b.C01 as C01Name,a.C02,a.C03,a.C07,a.C09,a.C10,a.C15,c.C01 as C15Name,a.C17,a.C04," & Ft_IIF("d.C27=''", "d.C02", "d.C27") & " as C04Name," &
                "a.C18,a.C19,a.C20,a.C21,a.C22,a.C23,a.A03,a.C14 as G1Flag,b.C02 as DefAmt,'' as kindid,'' as C43,'' as DisType,'' as DisCode,'' as DisDelID,0 as DedPoint,a.*" &
                " from (((TBB010 a left join TBA015 b on a.C01=b.A01) left join TBA151 c on a.C15=c.A01) left join TBA007 d on a.C04=d.A01) where a.A01=? order by a.A03"
        End If
        Return "select 'DL' as G2D,'' as G2Image,a.C01,b.C01 as C01Name,a.C02," & Ft_IIF_Isnull("x.C01", "''") & " as Unit,a.C03,a.C04,a.C06," &
            Ft_IIF_Isnull("a2.C03", "''") & " as GS1," & Ft_IIF_Isnull("a2.C04", "''") & " as GS2,a.C07,a.C08,a.C10,a.C05," & Ft_IIF("c.C27=''", "c.C02", "c.C27") & " as C05Name," &
            "b.C04 as kindid,b.C06 as staffp,a.C11,a.C12,a.C13,a.C14,a.C15,a.C16,a.A03,a.C18 as G2Flag,a.C17,'' as C17List,0 as inv,0 as ord,0 as pur,b.C09 as DefAmt," &
            "a.C19,a.C20,a.C21,a.C22,a.C23,a.C24,a.C25,b.C59 as free,0 as uninv,0 as unord,0 as unpur,'' as DisType,'' as DisCode,'' as DisDelID,0 as DedPoint,'' as Loca,a.*" &
            " from (((TBB011 a left join TBA011 b on a.C01=b.A01) left join TBB011GS a2 on a.A01=a2.A01 and a.A03=a2.A03) left join TBA105 x on b.C07=x.A01)" &
            " left join TBA007 c on a.C05=c.A01 where a.A01=? order by a.A03"
    End Function
    Private Sub pri_Fill(ByVal dt As DataTable, ByVal sql As String)
        dt.Clear()
        dt.Merge(SqlP_Table(AdoConn1, sql, TxtA01.Text.Trim), False, MissingSchemaAction.Add)
    End Sub

    Private Sub Locks()
        pub_LockInputs(Me, True)
        DataGridView1.ReadOnly = True : DataGridView2.ReadOnly = True
        LabEditEND.Visible = True
    End Sub

    ''' <summary>While the sale is changed or deleted: the message when it was deleted meanwhile or belongs to a closed period; ckPay1 gets the
    ''' batch receipt (TBB101 C04 'A') that took its payment, AuotChcokSub whether payment requests or petty cash were made from it.</summary>
    Private Function ChackDataDelete(ByRef ckPay1 As String, ByVal byDEL As Boolean, ByRef AuotChcokSub As Boolean) As String
        ckPay1 = "" : AuotChcokSub = False
        If myDataFlag = 1 Then Return ""
        If SqlP_Get(AdoConn1, "select A01 from TBB009 where A01=?", TxtA01.Text.Trim) = "" Then Return fw("此銷售單已被刪除，無法" & If(byDEL, "刪除", "更新") & "!!")
        ckPay1 = SqlP_Get(AdoConn1, "select A01 from TBB101 where C01=? and C04=?", TxtA01.Text.Trim, AdoConn1.puAllPay_InCode_銷貨收入)
        AuotChcokSub = SqlP_Get(AdoConn1, "select A01 from TBB012 where C11=? and A02='A'", TxtA01.Text.Trim) <> ""
        Return ""
    End Function

    ''' <summary>Before a sale paid through batch receipt ckPay1 is saved again, that receipt's lines, payments and header go; str3 gets its number.</summary>
    Private Sub del_paydata(ByRef DB As EZTSlogic.ClassDB, ByRef str3 As String, ByVal ckPay1 As String)
        str3 = ckPay1
        For Each tb As String In {"TBB101", "TBB102", "TBB102Un", "TBB102DEPT", "TBB103", "TBB100"}
            SqlP_Exec(DB, "delete from " & tb & " where A01=?", ckPay1)
        Next
    End Sub

    ''' <summary>The batch adjustment the sale's save made (fun_批號調整單, kind B) is undone before the sale is saved again or deleted.</summary>
    Private Function fun_Del批號調整單(ByRef DB As EZTSlogic.ClassDB, ByVal kind As String, ByVal A01 As String, ByVal day As String, ByRef rErr As String) As Boolean
        Return Fun_AppInv.fun_Del批號調整單(DB, kind, A01, rErr)
    End Function

    ''' <summary>The service (mydt2 → TBB010) and item lines (mydt3 → TBB011) of the sale, their notes (G1Flag, G2Flag) as C14 and C18; rChg gets their counts.</summary>
    Private Function DtillUpdate(ByRef DB As EZTSlogic.ClassDB, ByRef rChg As String, ByRef rErr As String) As Boolean
        Try
            For Each t In {({mydt2, "G1Flag", "C14"}), ({mydt3, "G2Flag", "C18"})}
                Dim dt As DataTable = t(0)
                If dt.Columns.Contains(t(1)) AndAlso dt.Columns.Contains(t(2)) Then
                    For Each r As DataRow In dt.Rows
                        If r.RowState <> DataRowState.Deleted Then r(t(2)) = r(t(1))
                    Next
                End If
            Next
            rChg = pub_DtillWrite(DB, "TBB010", TxtA01.Text, ComboA02.SelectedValue & "", mydt2, "C01") & "/" &
                   pub_DtillWrite(DB, "TBB011", TxtA01.Text, ComboA02.SelectedValue & "", mydt3, "C01")
            Return True
        Catch ex As Exception
            rErr = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>The discount fees of the sale (mydt_折扣費用: account SC01, amount SC02, note SC08, kind SC09) as TBB009CT; unused with PuC945 "B".
    ''' They must add up to the total discount (-C35).</summary>
    Private Function pri_總額折扣_費用檔異動(ByRef DB As EZTSlogic.ClassDB, ByRef rErr As String) As Boolean
        Try
            SqlP_Exec(DB, "delete from TBB009CT where A01=?", TxtA01.Text.Trim)
            If PuC945 = "B" Then Return True
            Dim seq As Integer = 0, sum As Double = 0
            For Each r As DataRow In mydt_折扣費用.Rows
                If Trim(r("SC01") & "") = "" OrElse CDBL_X(r("SC02")) = 0 Then Continue For
                seq += 1 : sum += CDBL_X(r("SC02"))
                SqlP_Exec(DB, "insert into TBB009CT (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10) values (?,?,?,?,?,'NTD',1,0,?,0,?,?,'')",
                          TxtA01.Text.Trim, ComboA02.SelectedValue & "", seq, Trim(r("SC01") & ""), CDBL_X(r("SC02")), CDBL_X(r("SC02")), r("SC08") & "", r("SC09") & "")
            Next
            If seq > 0 AndAlso Math.Round(sum + CDBL_X(TxtC35.Text), 4) <> 0 Then rErr = fw("資料發生異常!!請重新" & vbCrLf2 & "新增或修改一次。") : Return False
            Return True
        Catch ex As Exception
            rErr = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>No follow-up for the sale (售後 B): its follow-ups (TBB115Item, TBB115Service) that were not yet done go.</summary>
    Private Function fun_售後服務異動2(ByRef DB As EZTSlogic.ClassDB, ByVal A01 As String, ByRef rErr As String, ByVal x As String) As Boolean
        Try
            For Each tb As String In {"TBB115Item", "TBB115Service"}
                SqlP_Exec(DB, "delete from " & tb & " where A01=? and C06<>'Y'", A01.Trim)
            Next
            Return True
        Catch ex As Exception
            rErr = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>Follow-ups of the sale: with days (售後 A, all lines tracked) each item and service line gets one, due that many days after the
    ''' sale, for its customer; without, only the old open ones go.</summary>
    Private Function fun_售後服務異動1(ByRef DB As EZTSlogic.ClassDB, ByVal A01 As String, ByRef rErr As String, ByVal days As String) As Boolean
        If Not fun_售後服務異動2(DB, A01, rErr, "") Then Return False
        If days.Trim = "" OrElse TxtC04.Text.Trim = "" Then Return True
        Try
            Dim due As String = CDate(TxtC01.Text).AddDays(CDBL_X(days)).ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
            For Each t In {({"TBB115Item", "TBB011", "C04"}), ({"TBB115Service", "TBB010", "C03"})}
                SqlP_Exec(DB, "insert into " & t(0) & " (A01,A02,C01,C02,C05,C06,C07,C10,C11,C12,C14) select A01,A03,?,C01,?,'','',?,''," & t(2) & ",'' from " & t(1) &
                          " where A01=? and A03 not in (select A02 from " & t(0) & " where A01=?)", TxtC01.Text.Trim, due, TxtC04.Text.Trim, A01.Trim, A01.Trim)
            Next
            Return True
        Catch ex As Exception
            rErr = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>The freight the sale pays the carrier (C51) as a voucher of its own: 銷貨運費 on the debit side, 應付帳款 on the credit side.</summary>
    Private Function fun_支付貨運行_銷售(ByRef DB As EZTSlogic.ClassDB, ByVal A01 As String, ByRef rErr As String) As Boolean
        Return pub_支付貨運行(DB, A01, TxtC51.Text, TxtC01.Text, ComboC43.SelectedValue & "", rErr)
    End Function

    ''' <summary>Each payment row (mydtAR: method A03, amount C01, received C02) takes the whole total (C37) when it is the sale's method
    ''' (LabelC46), the others nothing; 00003 (receivable) is not received, 00000 leaves the rows as the user split them, 00004 zeroes all.</summary>
    Private Sub prisub_Multiplepayment()
        If LabelC46.Text = "" Then LabelC46.Text = "00003"
        If LabelC46.Text = "00000" Then Exit Sub
        For Each r As DataRow In mydtAR.Rows
            Dim mine As Boolean = LabelC46.Text <> "00004" AndAlso Trim(r("A03") & "") = LabelC46.Text
            r("C01") = If(mine, TxtC37.Text, "0")
            If mine Then r("C02") = If(LabelC46.Text = "00001" OrElse (LabelC46.Text <> "00003" AndAlso CheckBoxPAY1.Checked), "Y", "N")
        Next
    End Sub

    ''' <summary>The item of the bar code or code in TxtIn added as a sale line; gg3 tells whether one was added, lcd1 shows it.</summary>
    Private Sub Sub_ItemBaCode(ByRef lcd1 As String, ByRef gg3 As Boolean)
        gg3 = False
        Try
            Dim msg As String = "", dt As New DataTable
            If Not fun_TSQL_ItemBaCode(CheckBox2.Tag, CheckBox2.Text, Me.Name, TxtIn.Text, dt, msg) Then Err.Description = msg : Err.Raise(1)
            SaleItemAdd({dt.Rows(0)("A01") & ""}, mydt3, ComboC05, DataGridView2, 1, dx_house, Me, False, False, lcd1, 1, "", ComboC43.SelectedValue & "", TxtC04.Text)
            gg3 = True
            SamMoney(True, True, True)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            TxtIn.Text = "" : TxtIn.Focus()
        End Try
    End Sub

    ''' <summary>The promotion pass byKind (A amount, B quantity, C..F sets; HasSetCount: run the set passes): fun_折扣活動 applies every
    ''' promotion valid on the sale's day, store and customer at once, so the first pass gives the lines and the later ones add nothing.</summary>
    Private Function fun_折扣活動All(ByRef DB As EZTSlogic.ClassDB, ByRef mydt3 As DataTable, ByRef mydt_x As DataTable, ByVal day As String, ByVal wh As Object,
                                 ByVal cust As String, ByRef rMsg As String, ByVal bolMsg As Boolean, ByVal byKind As String, ByVal mode As Integer, ByRef HasSetCount As Boolean) As Boolean
        If byKind <> "A" Then Return True
        Return Fun_Appdef.fun_折扣活動(DB, mydt3, mydt_x, day, wh, cust, rMsg, bolMsg)
    End Function
    ''' <summary>The service lines the promotions of pass mode give (see SaleCodeAdd2free), mode 0 keeping the lines of the amount pass
    ''' first; the later passes replace what an earlier pass of the same promotion (DisCode) gave.</summary>
    Private Sub SaleCodeAdd2free_All(ByRef dtFree As DataTable, ByRef mydt2 As DataTable, ByRef ComboC05 As ComboBox, ByRef DataGridView1 As DataGridView, ByVal mode As Integer)
        If mode <> 0 AndAlso dtFree.Columns.Contains("DisCode") AndAlso mydt2.Columns.Contains("DisCode") Then
            For Each f As DataRow In dtFree.Rows
                For Each old As DataRow In mydt2.Select("DisCode='" & (f("DisCode") & "").Replace("'", "''") & "' and DisCode<>''")
                    mydt2.Rows.Remove(old)
                Next
            Next
        End If
        SaleCodeAdd2free(dtFree, mydt2, ComboC05, DataGridView1, "", 1, TxtC04.Text)
    End Sub

    ''' <summary>抵扣: the customer's prepaid tickets (TBB147; the monthly one month_sid0/month_sid1 when set, else the tickets picked) add
    ''' their service (TBA153) as a line paid by the ticket (C17 the ticket, no charge).</summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        If myDataFlag = 0 OrElse TxtC04.Text.Trim = "" Then Exit Sub
        Dim dt As DataTable
        If month_sid0 <> "" Then
            dt = SqlP_Table(AdoConn1, "select a.A02,b.A03 from TBB147 a inner join TBA153 b on a.A02=b.A01 and a.A03=b.A02 where a.A01=? and a.A02=? and a.A03=? and a.C03>0", TxtC04.Text.Trim, month_sid0, month_sid1)
        Else
            Dim card As String = ShowHelp.GetHelp("TBB147", "1", "", TxtC04.Text.Trim)
            If card.Trim = "" Then Exit Sub
            dt = SqlP_Table(AdoConn1, "select a.A02,b.A03 from TBB147 a inner join TBA153 b on a.A02=b.A01 and a.A03=b.A02 where a.A01=? and a.A02=? and a.C03>0", TxtC04.Text.Trim, card.Trim)
        End If
        For Each r As DataRow In dt.Rows
            Dim t() As String = {""}
            SaleCodeAdd2({Trim(r("A03") & "")}, t, mydt2, ComboC05, DataGridView1, lcd1, 1, "", TxtC04.Text)
            For Each l As DataRow In mydt2.Select("C20='" & t(0).Replace("'", "''") & "'")
                l("C17") = Trim(r("A02") & "") : l("C03") = 0
            Next
        Next
        SamMoney(True, True, True)
    End Sub

    ''' <summary>新增: a new sale of today at the user's store, with empty lines, in input mode.</summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            myDataFlag = 1
            pub_ShowRecord(Me, Nothing)
            mydt2.Clear() : mydt3.Clear() : mydt_折扣費用.Clear()
            TxtA01.Text = "自動編號" : TxtC01.Text = Cdays() : ComboA02.SelectedValue = "A" : ComboC43.SelectedValue = dx_house
            For Each t As TextBox In {TxtC12, TxtC13, TxtC25, TxtC26, TxtC35, TxtC36, TxtC37, TxtC51}
                t.Text = "0"
            Next
            pub_LockInputs(Me, False)
            DataGridView1.ReadOnly = False : DataGridView2.ReadOnly = False
            SetButtons2(False)
            SamMoney(True, True, True)
        Catch ex As Exception
            myDataFlag = 0
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' True when the totals shown still agree with the lines and the money accounts as SamMoney (pub_SamMoney) sets them:
    ''' items (C10), services (C11), those paid by ticket (C14), the total (C15) and the amount due (C13).
    ''' </summary>
    Private Function CKB() As Boolean
        Dim live = Function(dt As DataTable) dt.AsEnumerable().Where(Function(r) r.RowState <> DataRowState.Deleted)
        Dim v = Function(t As TextBox) CDBL_X(t.Text)
        Dim same = Function(x As Double, t As TextBox) CDBL_X(FormatRound(RoundS(x, intRound), False, False)) = v(t)
        Dim items As Double = live(mydt3).Sum(Function(r) CDBL_X(r("C04")))
        Dim svc As Double = live(mydt2).Sum(Function(r) CDBL_X(r("C03")))
        Dim ded As Double = If(mydt2.Columns.Contains("C17"), live(mydt2).Where(Function(r) Trim(r("C17") & "") <> "").Sum(Function(r) CDBL_X(r("C03"))), 0)
        Dim due As Double = v(TxtC26) + v(TxtC15) + If(PuC21 = "A", 0, v(Txttax2)) - v(TxtC12) - v(TxtC25) - v(TxtC14)
        If v(Txttax1) + v(Txttax2) + v(TxtC26) = 0 Then due = 0
        Return same(items, TxtC10) AndAlso same(svc, TxtC11) AndAlso same(ded, TxtC14) AndAlso
            same(v(TxtC10) + v(TxtC11) + v(TxtC35) + v(TxtC36), TxtC15) AndAlso CDBL_X(FormatRound(due, False, False)) = v(TxtC13)
    End Function

    ''' <summary>
    ''' 匯入銷單 of the sale import (frmDailySaleInput): each previewed sale (a row of dtO, its item lines dtP and service lines dtS
    ''' by 編號) is entered here as a new sale of store wh with the sheet's day, customer, staff, remark, discount, freight, payment
    ''' and lines (quantity and unit price; a price of 0 takes the item's or service's own), and saved by 更新 as taken from Excel (myExcel).
    ''' Returns how many were saved; rErr gets the remark and reason of each one 更新 refused (err_msg1).
    ''' </summary>
    Friend Function pub_ExcelSaleSave(ByVal dtO As DataTable, ByVal dtP As DataTable, ByVal dtS As DataTable, ByVal wh As String, ByRef rErr As String) As Integer
        Dim saved As Integer = 0
        err_msg1 = "" : err_count1 = 0 : myExcel = True
        Try
            For Each o As DataRow In dtO.Rows
                cmdAdd_Click(cmdAdd, EventArgs.Empty)
                If myDataFlag <> 1 Then Exit For
                If wh <> "" Then ComboC43.SelectedValue = wh : ComboC43_SelectionChangeCommitted(ComboC43, EventArgs.Empty)
                TxtC01.Text = o("銷售日期") & ""
                TxtC04.Text = o("顧客代號") & "" : TxtC04L.Text = o("顧客") & ""
                ComboC05.SelectedValue = o("服務員") & ""
                TxtC03.Text = o("交易備註") & ""
                TxtC35.Text = CDBL_X(o("折扣")).ToString : TxtC36.Text = CDBL_X(o("運費")).ToString
                LabelC46.Text = o("顧客付款方式") & ""
                Dim no As String = "編號='" & (o("編號") & "").Replace("'", "''") & "'"
                For Each p As DataRow In dtP.Select(no & " and 商品代碼<>''")
                    SaleItemAdd({p("商品代碼") & ""}, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me, False, False, lcd1, 1, "",
                                ComboC43.SelectedValue & "", TxtC04.Text, CDBL_X(p("商品數量")), CDBL_X(p("商品單價")))
                Next
                For Each sv As DataRow In dtS.Select(no & " and 服務代碼<>''")
                    Dim t() As String = {""}
                    SaleCodeAdd2({sv("服務代碼") & ""}, t, mydt2, ComboC05, DataGridView1, lcd1, 1, "", TxtC04.Text)
                    For Each l As DataRow In mydt2.Select("C20='" & (t(0) & "").Replace("'", "''") & "'")
                        If CDBL_X(sv("服務單價")) <> 0 Then l("C02") = CDBL_X(sv("服務單價"))
                        l("C22") = CDBL_X(sv("服務數量")) : l("C03") = RoundS(CDBL_X(l("C02")) * CDBL_X(l("C22")), intRound)
                    Next
                Next
                SamMoney(True, True, True)
                Dim failed As Integer = err_count1
                cmdUpdate_Click(cmdUpdate, EventArgs.Empty)
                If err_count1 = failed Then saved += 1
            Next
        Finally
            myExcel = False
            If myDataFlag = 1 Then cmdCancel_Click(cmdCancel, EventArgs.Empty)
        End Try
        rErr = err_msg1
        Return saved
    End Function
End Class
