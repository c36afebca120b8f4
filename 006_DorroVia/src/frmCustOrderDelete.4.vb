' Loads a customer's header data into this order form and keeps the form's amount, tax and print
' fields in step with user input. DailyDaleGetCustomerData runs three queries in order: the
' customer row, a stored-value balance keyed by the card number the first query writes to TxtC24,
' and the earliest active entry in TBB147. Together these fill the name box, its tooltip, the note
' fields and PPC61. custax later reads PPC61 to decide whether tax applies. Key and double-click
' handlers on the amount and tax boxes rewrite fields and then call SamMoney. printtax and
' printsum format the tax boxes for printing.
Imports System.Data.SqlClient

Partial Public Class frmCustOrderDelete
    Inherits System.Windows.Forms.Form

#Region "頭資料"
    '客戶代號
    Private Sub DailyDaleGetCustomerData(ByVal byCustomerID As String, Optional ByVal cShow As Boolean = False)
        'cshow true-- 是否顯示客戶基本資料

#Region "欄位"
        Dim sql As String
        Dim dt1 As New DataTable
        Dim cusFormName As String = ""
        Dim cusLastTime2 As String = ""
        Dim cusLastTime3 As String = ""
        Dim plan_name As String = ""
        Dim cardname As String = ""
        Dim BirStr As String = ""

#End Region

#Region "資料區塊"
        ' Cleared first so a previous customer's late label does not remain when vip_show does not
        ' set it again.
        lblLate.Text = ""

        ' Paired with the call in Finally, so the second call runs even when a query throws.
        sub_FormLoadMose(True)
        Try

#Region "GET 基本資料"
            sql = "select C01,C02,C07," & Ft_IIF("rtrim(C08)=''", "C09", "C08") & " as C08,C14,C15,C24," &
                  "C31,C36,C37,C38,C39," & Ft_IIF_Isnull("C20", "''") & " as C20," & Ft_IIF_Isnull("C40", "''") & " as C40," & Ft_IIF_Isnull("C41", "''") & " as C41," & Ft_IIF_Isnull("C42", "''") & " as C42,C61 from TBA037 "
            ' Customer lookup is by A01, while the card handler below finds A01 from C01, C36 or
            ' C37 first.
            sql = sql & " Where A01={0}"
            sql = String.Format(sql, SqlInsert(byCustomerID, False))
            AdoConn1.objCmd.CommandText = sql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt1)
            ' With no matching customer row, the name detail and note boxes are blanked and PPC61
            ' becomes "B". Because that is not "A", custax will still compute tax for this order.
            If dt1.Rows.Count <= 0 Then
                TxtC04L1.Text = ""
                txtPS.Text = ""
                txtPS1.Text = "" : PPC61 = "B"
            Else
                ' cShow only controls the extra detail boxes; the card and name fields below are
                ' filled either way.
                If cShow Then
                    TxtC49.Text = Trim(dt1.Rows(0)("C02") & "")
                    TxtC37.Text = Trim(dt1.Rows(0)("C02") & "")
                    TxtC40.Text = Trim(dt1.Rows(0)("C08") & "")
                    TxtC50.Text = Trim(dt1.Rows(0)("C08") & "")
                    TxtC51.Text = Trim(dt1.Rows(0)("C07") & "")
                    TxtC41.Text = Trim(dt1.Rows(0)("C07") & "")
                    TxtC38.Text = Trim(dt1.Rows(0)("C31") & "")
                    TxtC39.Text = Trim(dt1.Rows(0)("C15") & "")
                    txtC42.Text = Trim(dt1.Rows(0)("C14") & "")
                End If
                ' PPC61 is read by custax: the value "A" skips tax and disables LinkTax2.
                PPC61 = Trim(dt1.Rows(0)("C61") & "")
                TxtC24.Text = Trim(dt1.Rows(0)("C01") & "")

                TxtC04.Text = byCustomerID
                ' Each part is trimmed and followed by two spaces, e.g. C02="Lee", C08="0912",
                ' C07="Taipei" gives "Lee  0912  Taipei  ".
                cusFormName = dt1.Rows(0)("C02").ToString.Trim & Space(2) & dt1.Rows(0)("C08").ToString.Trim & Space(2) & dt1.Rows(0)("C07").ToString.Trim & Space(2)

                ' BirStr is handed to vip_show here and later becomes the start of both tooltips.
                vip_show(BirStr, lblLate, dt1, TxtC04, Me)

                ' The card type name is fetched only when PuC52 is "B" and C42 is non-blank, and
                ' is then wrapped in brackets, e.g. "[Gold]", before being appended to the name.
                If PuC52 = "B" Then
                    If Trim(dt1.Rows(0)("C42")) <> "" Then
                        cardname = Fun_GetData(AdoConn1, " select a.c01  from tba011PrTy a where a.a01=" & SqlInsert(Trim(dt1.Rows(0)("C42")), False), False)
                        If cardname <> "" Then cardname = "[" & cardname & "]"
                    End If
                End If
                ' C41 only takes part in the test; txtPS and txtPS1 show C20 and C40 alone.
                If Trim(dt1.Rows(0)("C20")) <> "" Or Trim(dt1.Rows(0)("C40")) <> "" Or Trim(dt1.Rows(0)("C41")) <> "" Then
                    txtPS.Text = Trim(dt1.Rows(0)("C20"))
                    txtPS1.Text = Trim(dt1.Rows(0)("C40"))
                Else
                    txtPS.Text = ""
                    txtPS1.Text = ""
                End If
                If myDataFlag = 1 Then
                    setComboC05Value(ComboC05, True)
                    ' The customer's C24 is applied only when setComboC05Value left no selection.
                    ' If that value is not accepted, the selection falls back to empty instead of
                    ' aborting the load.
                    If (ComboC05.SelectedValue & "") = "" Then
                        Try
                            ComboC05.SelectedValue = Trim(dt1.Rows(0)("C24") & "")
                        Catch ex As Exception
                            ComboC05.SelectedValue = ("")
                        End Try
                    End If
                End If
            End If

            dt1.Clear()

            '儲值餘額
            sql = " select C02 from TBB144 where A01={0}"
            sql = sql & " and A02={1}"
            ' Keyed by the card number just written to TxtC24 and by the current ComboA02
            ' selection.
            sql = String.Format(sql, SqlInsert(TxtC24.Text, False), SqlInsert(ComboA02.SelectedValue, False))
            plan_name = Fun_GetData(AdoConn1, sql, False)

            ' A blank result still yields "(儲值) card" when a card exists. Otherwise the balance is
            ' appended, e.g. "(儲值) 123 (餘)$500".
            If plan_name.Trim = "" Then
                If TxtC24.Text.Trim <> "" Then
                    cusLastTime2 = fw("(儲值) ") & TxtC24.Text.Trim
                End If
            Else
                cusLastTime2 = fw("(儲值) ") & TxtC24.Text.Trim & fw(" (餘)$") & FormatRound(plan_name, False, False)
            End If

            dt1.Clear()
            ' Reset drops the columns as well as the rows, so the next Fill builds the different
            ' column set of the join query.
            dt1.Reset()
            sql = " Select Top 1 e.C01,a.C02"

            sql = sql & " from ((((TBB147 a "
            sql = sql & " inner join TBA153 b on a.A02=b.A01 and a.A03=b.A02) "
            sql = sql & " inner join TBA015 c on b.A02=c.A01) "
            sql = sql & " inner join TBA015 d on b.A03=d.A01) "
            sql = sql & " inner join TBA151 e on b.A01=e.A01) "
            sql = sql & " where a.A01=" & SqlInsert(TxtC04.Text, False)
            ' Only rows with C03 above zero count. Ordering by C02 ascending with Top 1 picks the
            ' smallest C02.
            sql = sql & " and a.C03 > 0"
            sql = sql & " order by a.C02"
            AdoConn1.objCmd.CommandText = sql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt1)
            If dt1.Rows.Count > 0 Then
                cusLastTime3 = "[" & dt1.Rows(0)("C01")
                ' A C02 earlier than Cdays() gets the expired marker, giving e.g. "[Plan
                ' ※過期※20230101]"; otherwise it reads "[Plan 20230101]".
                If dt1.Rows(0)("C02") < Cdays() Then
                    cusLastTime3 &= Space(1) & fw("※過期※") & dt1.Rows(0)("C02") & "]"
                Else
                    cusLastTime3 &= Space(1) & dt1.Rows(0)("C02") & "]"
                End If
            End If
            dt1.Clear()
            dt1.Reset()
            TxtC04L.Text = cusFormName & cardname
            TxtC04L1.Text = cusFormName & cardname
            ' Tooltip text is BirStr, then the stored-value part, a space, then the TBB147 part.
            ' Either part may be empty.
            ToolTip2.SetToolTip(TxtC04L, BirStr & cusLastTime2 & Space(1) & cusLastTime3)
            ToolTip2.SetToolTip(TxtC04L1, BirStr & cusLastTime2 & Space(1) & cusLastTime3)

            ' Places the late label 10 pixels to the right of the name box, whose width depends on
            ' the layout.
            lblLate.Left = TxtC04L.Left + TxtC04L.Width + 10

#End Region

        Catch ex As Exception
            ' Any failure in the three queries is reported here. Fields set before the failure
            ' keep their new values.
            ShowMsg(Me, ex, Err, "", False)
        Finally
            dt1.Dispose()
            sub_FormLoadMose(False)
        End Try

#End Region

    End Sub

    Private Sub TxtC12_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC12.KeyUp
        ' Typing in TxtC12, TxtC25 or TxtC26 uses flags (False, False, True). The C35, C36 and C46
        ' boxes use (True, True, True).
        SamMoney(False, False, True)
    End Sub

    Private Sub TxtC25_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC25.KeyUp
        SamMoney(False, False, True)
    End Sub

    Private Sub TxtC26_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC26.KeyUp
        SamMoney(False, False, True)
    End Sub

    Private Sub TxtC35_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC35.KeyUp
        Try
            ' A lone "-" is left alone so the user can keep typing a number after it.
            If TxtC35.Text = "-" Then Exit Sub
            If TxtC35.Text = "-0" Then
                TxtC35.Text = "-"
                TxtC35.Select(TxtC35.Text.Length, 0)
            ElseIf IsNumeric(TxtC35.Text) Then
                ' Forces a single leading minus and strips leading zeros after it, e.g. "5"
                ' becomes "-5" and "-05" becomes "-5".
                TxtC35.Text = "-" & TxtC35.Text.Replace("-00", "-").Replace("-0", "-").Replace("-", "")
                TxtC35.Select(TxtC35.Text.Length, 0)
                SamMoney(True, True, True)
            Else
                ' Any non-numeric text resets the box to "0".
                TxtC35.Text = "0"
                SamMoney(True, True, True)
            End If
        Catch ex As Exception
            TxtC35.Text = "0" : SamMoney(True, True, True)
        End Try
    End Sub

    Private Sub TxtC36_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC36.KeyUp
        SamMoney(True, True, True)
    End Sub

    Private Sub txtC46_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC46.KeyUp
        SamMoney(True, True, True)
    End Sub

    Private Sub TxtC04Card_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC04Card.KeyPress

        ' Card lookup works only while the customer code is editable, the card box is non-blank
        ' and Enter is pressed.
        If TxtC04.ReadOnly = False Then
            If TxtC04Card.Text.Trim <> "" Then
                If e.KeyChar = Chr(13) Then
                    Try
                        ' The single {0} placeholder fills all three comparisons, so one input is
                        ' matched against C01, C36 and C37.
                        Dim sqlstr As String = " select Top 1 A01 from TBA037 where C01={0} or C36 ={0} or C37 ={0}"
                        sqlstr = String.Format(sqlstr, SqlInsert(TxtC04Card.Text, False))
                        Dim strs As String = Fun_GetData(AdoConn1, sqlstr, False)
                        If strs.Trim = "" Then
                            ' The description is set before raising so the Catch below, which
                            ' passes Err to ShowMsg, has the card text to show. The card box is
                            ' cleared first so the user can scan again.
                            Err.Description = "無此卡片" & "【" & TxtC04Card.Text & "】"
                            TxtC04Card.Text = ""
                            Err.Raise(1)
                        End If
                        TxtC04.Text = strs
                        ' Passes False, so the detail boxes that cShow controls are not refilled.
                        DailyDaleGetCustomerData(TxtC04.Text, False)
                        TxtC04Card.Text = ""
                    Catch ex As Exception
                        ShowMsg(Me, ex, Err, "", False)
                    End Try
                End If
            End If
        End If
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Printing is delegated to PrintDocument1_Sub with the prepared prPrintStr and tbx.
        PrintDocument1_Sub(sender, e, prPrintStr, tbx, Me)
    End Sub

#End Region

#Region "NOTE"
    Private Sub Txttax2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txttax2.DoubleClick
        SubTax2Click()
    End Sub
    Private Sub SubTax2Click()

        If Txttax2.ReadOnly = False Then
            If CDBL_X(Txttax2.Text) <> CDbl("0") Then
                Txttax2.Text = "0"
                Txttax3.Text = FormatRound((Convert.ToDouble(TxtC15.Text) - Convert.ToDouble(TxtC14.Text)).ToString, False, False)
            Else
                custax()
            End If
            SamMoney(False, False, True)
        End If
    End Sub

    Private Sub custax()
        ' The base amount is TxtC15 minus TxtC14, e.g. 1000 - 100 = 900.
        Dim 含稅總額 As String = (Convert.ToDouble(TxtC15.Text) - Convert.ToDouble(TxtC14.Text)).ToString
        ' Tax is split out only when PuC19 is "A" and the customer's PPC61 is not "A". Otherwise
        ' the whole amount is shown as untaxed and taxed total, with zero tax.
        If PuC19 = "A" And PPC61 <> "A" Then

            Dim 未稅額 As String = ""
            Dim 稅額 As String = ""
            Dim 含稅總額教育 As String = ""
            '含稅的教育金額

            Dim TaxFree = (From x In mydt3 Where (x("free").ToString.Trim = "Y") Select x).Count
            Dim 應稅總金額 = (From x In mydt3 Where (x("free").ToString.Trim = "Y") Select Convert.ToDecimal(x("C04"))).Sum.ToString

            Dim TaxPer As Boolean
            fun_get稅額計算(未稅額, 稅額, 含稅總額教育, 含稅總額, 應稅總金額, TaxFree, TaxPer)

            ' The values left in the three variables after fun_get稅額計算 are shown rounded. TaxPer
            ' controls Label37.
            Txttax1.Text = FormatRound(未稅額, False, False)
            Txttax2.Text = FormatRound(稅額, False, False)
            Txttax3.Text = FormatRound(含稅總額教育, False, False)

            Me.Label37.Visible = TaxPer
            LinkTax2.Enabled = True
            LinkTax2.Text = fw("稅額")
        Else
            Txttax1.Text = FormatRound(含稅總額, False, False)
            Txttax2.Text = FormatRound("0", False, False)
            Txttax3.Text = FormatRound(含稅總額, False, False)
            If PPC61 = "A" Then
                LinkTax2.Enabled = False
                LinkTax2.Text = fw("顧客不計稅")
            Else
                LinkTax2.Enabled = True
                LinkTax2.Text = fw("稅額")
            End If
        End If
    End Sub
#End Region

    ''列印-明細
    Private Function printtax(ByVal RTN As Boolean) As String

        Dim PrintNo As String = ""

        ' Returns an empty string unless PuC19 is "A".
        If PuC19 = "A" Then

            Dim tax1, tax2, tax3 As String
            ' When RTN is True, each label/value pair is placed on its own line through PrnStr and
            ' LineS. Otherwise all three pairs go on one line separated by two spaces.
            If RTN = True Then
                tax1 = FormatRound(Txttax1.Text, True, False)
                tax2 = FormatRound(Txttax2.Text, True, False)
                tax3 = FormatRound(Txttax3.Text, True, False)
                PrintNo = PrnStr(10, "未稅額：", False) & PrnStr(10, tax1, True) & LineS(1) &
                          PrnStr(10, "稅額：", False) & PrnStr(10, tax2, True) & LineS(1) &
                          PrnStr(10, "含稅總額：", False) & PrnStr(10, tax3, True)
            Else
                tax1 = FormatRound(Txttax1.Text, True, False)
                tax2 = FormatRound(Txttax2.Text, True, False)
                tax3 = FormatRound(Txttax3.Text, True, False)
                PrintNo = "未稅額：" & tax1 & Space(2) & "稅額：" & tax2 & Space(2) & "含稅總額：" & tax3
            End If
            Return fw(PrintNo)
        Else
            Return ""
        End If

    End Function

    Private Function printsum() As String
        Dim PrintNo As String
        ' Each label is paired with a rounded value taken from the Txttax boxes through PrnStr.
        PrintNo = PrnStr(10, "現金：", False) & PrnStr(10, FormatRound(Txttax1.Text, True, False), True) & LineS(1) &
                  PrnStr(10, "刷卡：", False) & PrnStr(10, FormatRound(Txttax2.Text, True, False), True) & LineS(1) &
                  PrnStr(10, "回數券抵扣：", False) & PrnStr(10, FormatRound(Txttax3.Text, True, False), True) &
                  PrnStr(10, "儲值抵扣：", False) & PrnStr(10, FormatRound(Txttax3.Text, True, False), True)
        Return PrintNo
    End Function

#Region "NOTE"


    Private Sub TxtC12_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC12.DoubleClick
        ' Moves amounts between TxtC12 and TxtC25. If TxtC12 is "0", it takes TxtC13 + TxtC25
        ' (e.g. 100 + 30 = 130) and TxtC25 becomes 0. Any other value is reset to "0".
        If TxtC12.Text <> "0" Then
            TxtC12.Text = "0"
        Else
            TxtC12.Text = (CDbl(TxtC13.Text) + CDbl(TxtC25.Text)).ToString
            TxtC12.Text = FormatRound(TxtC12.Text, False, False)
            TxtC25.Text = "0"
        End If
        SamMoney(False, False, True)
    End Sub

    Private Sub TxtC25_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC25.DoubleClick
        If TxtC25.Text <> "0" Then
            TxtC25.Text = "0"
        Else
            ' Mirror of the TxtC12 double-click: TxtC25 takes TxtC13 + TxtC12, and TxtC12 is
            ' zeroed.
            TxtC25.Text = (CDbl(TxtC13.Text) + CDbl(TxtC12.Text)).ToString
            TxtC25.Text = FormatRound(TxtC25.Text, False, False)
            TxtC12.Text = "0"
        End If
        SamMoney(False, False, True)
    End Sub

    Private Sub Txttax2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txttax2.KeyPress

    End Sub
    Private Sub Txttax2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txttax2.KeyUp
        ' Recalculates only for an editable, non-empty tax box, so clearing the box does not
        ' trigger SamMoney.
        If Txttax2.ReadOnly = False Then
            If Txttax2.Text <> "" Then
                SamMoney(False, False, True)
            End If
        End If
    End Sub
#End Region

    Private Sub CHVIS()
        ' When PuC22 is "A", the C25/C26 pair and the C14 pair follow PuC140_BOOL and PuC141_BOOL.
        ' Otherwise all six controls are hidden.
        If PuC22 = "A" Then
            Label14.Visible = PuC140_BOOL
            Label8.Visible = PuC140_BOOL
            TxtC26.Visible = PuC140_BOOL
            TxtC25.Visible = PuC140_BOOL
            Label13.Visible = PuC141_BOOL
            TxtC14.Visible = PuC141_BOOL
        Else
            Label14.Visible = False
            Label13.Visible = False
            Label8.Visible = False
            TxtC26.Visible = False
            TxtC14.Visible = False
            TxtC25.Visible = False
        End If

        ' CheckBox2 is always set to the opposite of Pub_use_barcode.
        If Pub_use_barcode = False Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If

        ' A non-blank pubPreEmp shows linkP in place of LabelC05.
        If pubPreEmp.Trim <> "" Then
            linkP.Visible = True
            LabelC05.Visible = False
        Else
            linkP.Visible = False
            LabelC05.Visible = True
        End If

    End Sub

    Private Sub cmdsercut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsercut.Click
        Dim fm As New frmSaleOff
        fm.Owner = Me
        fm.Text = pub_服務折扣
        fm.pub_type1 = "S"
        ' The dialog is modal, so totals are recalculated only after it closes.
        fm.ShowDialog()
        SamMoney(True, True, True)
    End Sub

    Private Sub cmdprocut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprocut.Click
        Dim fm As New frmSaleOff
        fm.Owner = Me
        fm.pub_type1 = "I"
        ' Unlike the service discount, the product discount dialog also receives the trimmed
        ' customer code.
        fm.cus_id = TxtC04.Text.Trim
        fm.Text = pub_商品折扣
        fm.ShowDialog()
        SamMoney(True, True, True)
    End Sub
End Class
