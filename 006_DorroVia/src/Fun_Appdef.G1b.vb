' Cash receipts and payments of a single document as batch records (TBB100/TBB101, TBB100AP/TBB101AP), the vouchers of
' purchases and of batch receipts and payments, the save of a whole quotation, the buyer's tax ID check and a sale's member carrier (helper G1b).
Partial Module Fun_Appdef

    ''' <summary>
    ''' Cash received for sale by銷售單號: one batch receipt in TBB100 (cash C02) with one TBB101 row (type 銷貨收入, payment 00001),
    ''' and the sale's received amount C38 raised by it. ref收款單號 is the receipt number, "" when the amount is 0.
    ''' </summary>
    Public Function PRO_MONEY1_營業收入(ByRef DB As EZTSlogic.ClassDB, ByVal by銷售單號 As String, ByRef ref收款單號 As String, ByVal by日期 As String,
                                    ByVal by金額 As String, ByVal by備註 As String, ByRef errMessage As String) As Boolean
        ref收款單號 = ""
        Try
            Dim amt As Double = CDBL_X(by金額)
            If amt = 0 Then Return True
            Dim dt As DataTable = SqlP_Table(DB, "select C04,C43 from TBB009 where A01=?", by銷售單號)
            If dt.Rows.Count = 0 Then Throw New Exception("銷售單號不存在:" & by銷售單號)
            Dim no As String = NumberMY(DB, "TBB100", "A01", by日期, False)
            SqlP_Exec(DB, "insert into TBB100 (A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15) values (?,?,?,0,0,'','','',?,?,0,0,0,0,0,0)",
                      no, by日期, amt, Trim(dt.Rows(0)("C43") & ""), Left(by備註 & amt.ToString, 1000))
            SqlP_Exec(DB, "insert into TBB101 (A01,A02,C01,C02,C03,C04,C05,C06) values (?,1,?,?,?,?,'','00001')",
                      no, by銷售單號, Trim(dt.Rows(0)("C04") & ""), amt, DB.puAllPay_InCode_銷貨收入)
            SqlP_Exec(DB, "update TBB009 set C38=C38+? where A01=?", amt, by銷售單號)
            ref收款單號 = no
            Return True
        Catch ex As Exception
            errMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Pays in cash what purchase by進貨單號 still owes (its total C04+C12+C13+C14+C25-C24 less the paid C17): one batch payment
    ''' in TBB100AP (cash C02) with one TBB101AP row (type A), and C17 raised by it. ref付款單號 is "" when nothing is owed.
    ''' </summary>
    Public Function PRO_MONEY1_PAY(ByRef DB As EZTSlogic.ClassDB, ByVal by進貨單號 As String, ByRef ref付款單號 As String, ByVal by日期 As String,
                                   ByVal by備註 As String, ByRef errMessage As String) As Boolean
        ref付款單號 = ""
        Try
            Dim dt As DataTable = SqlP_Table(DB, "select C02,C18,C04+C12+C13+C14+C25-C24-" & Ft_IIF_Isnull("C17", "0") & " as 未付 from TBB014 where A01=?", by進貨單號)
            If dt.Rows.Count = 0 Then Throw New Exception("進貨單號不存在:" & by進貨單號)
            Dim amt As Double = CDBL_X(dt.Rows(0)("未付"))
            If amt = 0 Then Return True
            Dim no As String = NumberMY(DB, "TBB100AP", "A01", by日期, False)
            SqlP_Exec(DB, "insert into TBB100AP (A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15) values (?,?,?,0,0,'','','',?,?,0,0,0,0,0,0)",
                      no, by日期, amt, Trim(dt.Rows(0)("C18") & ""), Left(by備註, 1000))
            SqlP_Exec(DB, "insert into TBB101AP (A01,A02,C01,C02,C03,C04,C05) values (?,1,?,?,?,'A','')", no, by進貨單號, Trim(dt.Rows(0)("C02") & ""), amt)
            SqlP_Exec(DB, "update TBB014 set C17=" & Ft_IIF_Isnull("C17", "0") & "+? where A01=?", amt, by進貨單號)
            ref付款單號 = no
            Return True
        Catch ex As Exception
            errMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>One voucher: its header, then one line per non-zero amount of lines (account, amount, 借/貸).</summary>
    Private Function fun_傳票_Post(ByRef DB As EZTSlogic.ClassDB, ByVal by日期 As String, ByVal byWhID As String, ByVal by來源 As String, ByVal by來源單號 As String,
                                  ByVal by摘要 As String, ByVal lines As List(Of Object()), ByRef ref傳票編碼 As String, ByRef errMessage As String) As Boolean
        Dim str傳票編碼 As String = "", n As Integer = 0
        If Not fun_傳票主檔_InUp(DB, by日期, byWhID, by來源, by來源單號, by摘要, str傳票編碼, errMessage) Then Return False
        For Each l As Object() In lines
            If CDBL_X(l(1)) = 0 Then Continue For
            n += 1
            If Not fun_傳票明細_InUp(DB, str傳票編碼, n, l(0) & "", by來源, by來源單號, CDBL_X(l(1)).ToString, l(2), by摘要, errMessage) Then Return False
        Next
        ref傳票編碼 = str傳票編碼
        Return True
    End Function

    ''' <summary>
    ''' The voucher of purchase by進貨單號 (TBB014): goods with discount and rounding (C04+C14+C25), other costs C12 and input tax C13
    ''' on the debit side; the deposit used C24 and the total owed on the credit side.
    ''' </summary>
    Public Function fun_傳票_進貨_Add(ByRef DB As EZTSlogic.ClassDB, ByVal by進貨單號 As String, ByRef ref傳票編碼 As String, ByRef errMessage As String) As Boolean
        ref傳票編碼 = ""
        If PuC836 = "B" Then Return True
        Try
            Dim dt As DataTable = SqlP_Table(DB, "select C01,C18,C04,C12,C13,C14,C24,C25 from TBB014 where A01=?", by進貨單號)
            If dt.Rows.Count = 0 Then Return True
            Dim r As DataRow = dt.Rows(0)
            Dim c As Func(Of String, Double) = Function(k) CDBL_X(r(k))
            Dim lines As New List(Of Object()) From {
                New Object() {DB.puAC_Ce_進貨, c("C04") + c("C14") + c("C25"), DB.puACC_借},
                New Object() {DB.puAC_Ce_進貨其他費用, c("C12"), DB.puACC_借},
                New Object() {DB.puAC_Ce_進項稅額, c("C13"), DB.puACC_借},
                New Object() {DB.puAC_Ce_預付貨款, c("C24"), DB.puACC_貸},
                New Object() {DB.puAC_Ce_應付帳款, c("C04") + c("C12") + c("C13") + c("C14") + c("C25") - c("C24"), DB.puACC_貸}}
            If Not fun_傳票_Post(DB, Trim(r("C01") & ""), Trim(r("C18") & ""), DB.puACC_InCode_進貨, by進貨單號, "進貨單號:" & by進貨單號, lines, ref傳票編碼, errMessage) Then Throw New Exception(errMessage)
            Return True
        Catch ex As Exception
            errMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The voucher of batch receipt by收款單號 (TBB100): cash C02, cash discount C03, remittance C04 and cheques C11 to the bank,
    ''' the expense C10, the sale-return offset C12 and the advance C15 on the debit side; each TBB101 row (sales and other income to
    ''' receivables, supplier refunds to payables, order deposits) and the income C14 on the credit side.
    ''' </summary>
    Public Function fun_傳票_收款_Add(ByRef DB As EZTSlogic.ClassDB, ByVal by收款單號 As String, ByVal byWhID As String, ByRef ref傳票編碼 As String, ByRef errMessage As String) As Boolean
        ref傳票編碼 = ""
        If PuC836 = "B" Then Return True
        Try
            Dim dt As DataTable = SqlP_Table(DB, "select * from TBB100 where A01=?", by收款單號)
            If dt.Rows.Count = 0 Then Return True
            Dim r As DataRow = dt.Rows(0)
            Dim c As Func(Of String, Double) = Function(k) If(dt.Columns.Contains(k), CDBL_X(r(k)), 0)
            Dim lines As New List(Of Object()) From {
                New Object() {DB.puAC_Ce_現金, c("C02"), DB.puACC_借},
                New Object() {DB.puAC_Ce_銷貨折扣, c("C03"), DB.puACC_借},
                New Object() {pub_autoCode_銀行存款, c("C04") + c("C11"), DB.puACC_借},
                New Object() {DB.puAC_Ce_整批付款_匯款手續費, c("C10"), DB.puACC_借},
                New Object() {DB.puAC_Ce_應收帳款, c("C12"), DB.puACC_借},
                New Object() {DB.puAC_Ce_預收貨款, c("C15"), DB.puACC_借},
                New Object() {DB.puAC_Ce_服務收入, c("C14"), DB.puACC_貸}}
            For Each d As DataRow In SqlP_Table(DB, "select C03,C04 from TBB101 where A01=? order by A02", by收款單號).Rows
                Dim code As String = Trim(d("C04") & "")
                lines.Add(New Object() {If(code = DB.puAllPay_InCode_進貨退回, DB.puAC_Ce_應付帳款, If(code = DB.puAllPay_InCode_訂單訂金, DB.puAC_Ce_訂金, DB.puAC_Ce_應收帳款)), d("C03"), DB.puACC_貸})
            Next
            If Not fun_傳票_Post(DB, Trim(r("C01") & ""), byWhID, DB.puACC_InCode_整批收款, by收款單號, "整批收款單號:" & by收款單號, lines, ref傳票編碼, errMessage) Then Throw New Exception(errMessage)
            Return True
        Catch ex As Exception
            errMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The voucher of batch payment by付款單號 (TBB100AP): each TBB101AP row (purchases to payables, sale-return refunds to
    ''' receivables, purchase deposits to advances) and the remittance fee C10 on the debit side; cash C02, the discount C03 and
    ''' remittance C04, cheques C11 and the fee from the bank on the credit side.
    ''' </summary>
    Public Function fun_傳票_付款_Add(ByRef DB As EZTSlogic.ClassDB, ByVal by付款單號 As String, ByVal byWhID As String, ByRef ref傳票編碼 As String, ByRef errMessage As String) As Boolean
        ref傳票編碼 = ""
        If PuC836 = "B" Then Return True
        Try
            Dim dt As DataTable = SqlP_Table(DB, "select * from TBB100AP where A01=?", by付款單號)
            If dt.Rows.Count = 0 Then Return True
            Dim r As DataRow = dt.Rows(0)
            Dim c As Func(Of String, Double) = Function(k) If(dt.Columns.Contains(k), CDBL_X(r(k)), 0)
            Dim lines As New List(Of Object())
            For Each d As DataRow In SqlP_Table(DB, "select C03,C04 from TBB101AP where A01=? order by A02", by付款單號).Rows
                Dim code As String = Trim(d("C04") & "")
                lines.Add(New Object() {If(code = "B", DB.puAC_Ce_應收帳款, If(code = DB.puAllPay_OutCode_採購訂金, DB.puAC_Ce_預付貨款, DB.puAC_Ce_應付帳款)), d("C03"), DB.puACC_借})
            Next
            lines.Add(New Object() {DB.puAC_Ce_整批付款_匯款手續費, c("C10"), DB.puACC_借})
            lines.Add(New Object() {DB.puAC_Ce_現金, c("C02"), DB.puACC_貸})
            lines.Add(New Object() {DB.puAC_Ce_進貨其他費用, c("C03"), DB.puACC_貸})
            lines.Add(New Object() {pub_autoCode_銀行存款, c("C04") + c("C11") + c("C10"), DB.puACC_貸})
            If Not fun_傳票_Post(DB, Trim(r("C01") & ""), byWhID, DB.puACC_InCode_整批付款, by付款單號, "整批付款單號:" & by付款單號, lines, ref傳票編碼, errMessage) Then Throw New Exception(errMessage)
            Return True
        Catch ex As Exception
            errMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>Saves a whole order quotation: header TBB009L (or the table byHead names), lines TBB010L, items TBB011L (set items in TBB011LGR), batch keys TBB011LGS.</summary>
    Public Function fun_save_報價單(ByRef DB As EZTSlogic.ClassDB, ByVal byfrmName As String, ByVal byAddorEdit As Short, ByVal bydt_Master As DataTable,
                                 ByVal bydt_服務 As DataTable, ByVal bydt_商品 As DataTable, ByVal bydt_組合 As DataTable, ByRef refMax單號 As String, ByRef referrMessage As String, Optional ByVal byHead As String = "") As Boolean
        Return fun_save_報價(DB, "L", byAddorEdit, bydt_Master, bydt_服務, bydt_商品, bydt_組合, refMax單號, referrMessage, byHead)
    End Function
    ''' <summary>Saves a whole foreign quotation: header TBB009Q, lines TBB010Q, items TBB011Q, batch keys TBB011QGS.</summary>
    Public Function fun_save_國外報價單(ByRef DB As EZTSlogic.ClassDB, ByVal byfrmName As String, ByVal byAddorEdit As Short, ByVal bydt_Master As DataTable,
                                   ByVal bydt_服務 As DataTable, ByVal bydt_商品 As DataTable, ByRef refMax單號 As String, ByRef referrMessage As String) As Boolean
        Return fun_save_報價(DB, "Q", byAddorEdit, bydt_Master, bydt_服務, bydt_商品, Nothing, refMax單號, referrMessage)
    End Function

    ''' <summary>
    ''' The header row as given (a new one gets its number, date and time; an edit keeps those and its creation stamp), the
    ''' customer's remarks txtPS/txtPS1 (TBA037 C20/C40), every line and item with a code, numbered anew, and the totals as the
    ''' forms' DtillUpdate sums them: C10 items, C11 lines, C15 = C35+C36+C10+C11.
    ''' </summary>
    Private Function fun_save_報價(ByRef DB As EZTSlogic.ClassDB, ByVal s As String, ByVal byAddorEdit As Short, ByVal dt1 As DataTable, ByVal dt2 As DataTable,
                                 ByVal dt3 As DataTable, ByVal dt4 As DataTable, ByRef refMax單號 As String, ByRef referrMessage As String, Optional ByVal byHead As String = "") As Boolean
        referrMessage = ""
        If dt1.Rows.Count <> 1 Then
            referrMessage = "送入資料異常!!工程師!!"
            Return False
        End If
        Try
            Dim r As DataRow = dt1.Rows(0), tbH As String = If(byHead <> "", byHead, "TBB009" & s)
            Dim A01 As String = Trim(r("A01") & ""), A02 As String = If(Trim(r("A02") & "") = "", "A", Trim(r("A02") & ""))
            Dim cols As List(Of DataColumn) = dt1.Columns.Cast(Of DataColumn).Where(Function(x) Not x.ColumnName.StartsWith("txtPS")).ToList
            If byAddorEdit = 1 Then
                A01 = NumberMY(DB, tbH, "A01", Cdays())
                r("A01") = A01 : r("A02") = A02 : r("C01") = Cdays() : r("C02") = Format(TimeOfDay, "HH:mm")
                SqlP_Exec(DB, "insert into " & tbH & " (" & String.Join(",", cols.Select(Function(x) x.ColumnName)) & ") values (" &
                          String.Join(",", cols.Select(Function(x) "?")) & ")", cols.Select(Function(x) fun_報價值(r, x.ColumnName, x)).ToArray)
            Else
                Dim up As List(Of DataColumn) = cols.Where(Function(x) Not {"A01", "A02", "C01", "C02", "C81", "C83"}.Contains(x.ColumnName.ToUpper)).ToList
                Dim v As New List(Of Object)(up.Select(Function(x) fun_報價值(r, x.ColumnName, x)))
                v.Add(A01) : v.Add(A02)
                If SqlP_Exec(DB, "update " & tbH & " set " & String.Join(",", up.Select(Function(x) x.ColumnName & "=?")) & " where A01=? and A02=?", v.ToArray) = 0 Then
                    Throw New Exception("資料異常,請重新按下!!更新。")
                End If
            End If
            If dt1.Columns.Contains("txtPS") AndAlso Trim(r("C04") & "") <> "" Then
                SqlP_Exec(DB, "update TBA037 set C20=?,C40=? where A01=?", r("txtPS") & "", r("txtPS1") & "", Trim(r("C04") & ""))
            End If

            SqlP_Exec(DB, "delete from TBB010" & s & " where A01=? and A02=?", A01, A02)
            SqlP_Exec(DB, "delete from TBB011" & s & " where A01=? and A02=?", A01, A02)
            SqlP_Exec(DB, "delete from TBB011" & s & "GS where A01=?", A01)
            If s = "L" Then SqlP_Exec(DB, "delete from TBB011LGR where A01=?", A01)
            Dim n As Integer = 0, n服務 As Integer = 0, sum服務 As Double = 0, sum商品 As Double = 0, errRow As String = ""
            For Each d As DataRow In dt2.Select("", "", DataViewRowState.CurrentRows)
                If Trim(d("C01") & "") = "" Then Continue For
                n += 1
                fun_報價列_Insert(DB, "TBB010" & s, d, A01, A02, n, "C14", "G1Flag")
                sum服務 += CDBL_X(d("C03"))
            Next
            n服務 = n : n = 0
            For Each d As DataRow In dt3.Select("", "", DataViewRowState.CurrentRows)
                If Trim(d("C01") & "") = "" Then Continue For
                If Not ChackFun.ChacNegativeNumberQty(If(dt3.Columns.Contains("C01Name"), d("C01Name") & "", d("C01") & ""), d("C02") & "", d("C04") & "", errRow) Then Throw New Exception(errRow)
                n += 1
                Dim 組合 As Boolean = s = "L" AndAlso dt3.Columns.Contains("C17") AndAlso Trim(d("C17") & "") <> ""
                fun_報價列_Insert(DB, If(組合, "TBB011LGR", "TBB011" & s), d, A01, A02, n, "C18", "G2Flag", "C26", "DedPoint")
                sum商品 += CDBL_X(d("C04"))
                If Not 組合 AndAlso publeB5GS AndAlso dt3.Columns.Contains("GS1") AndAlso (Trim(d("GS1") & "") <> "" OrElse Trim(d("GS2") & "") <> "") Then
                    SqlP_Exec(DB, "insert into TBB011" & s & "GS (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11) values (?,?,?,?,?,?,?,'','',?,0,'','','')",
                              A01, A02, n, Trim(d("C01") & ""), Trim(r("C63") & ""), Trim(d("GS1") & "").ToUpper, Trim(d("GS2") & ""), CDBL_X(d("C02")))
                End If
            Next
            If dt4 IsNot Nothing AndAlso s = "L" Then
                For Each d As DataRow In dt4.Select("", "", DataViewRowState.CurrentRows)
                    If Trim(d("C01") & "") = "" Then Continue For
                    n += 1
                    fun_報價列_Insert(DB, "TBB011LGR", d, A01, A02, n)
                Next
            End If
            If n服務 + n = 0 Then Throw New Exception(fw("錯誤!!無任何明細資料，無法存檔!!"))
            SqlP_Exec(DB, "update " & tbH & " set C10=?,C11=?,C14=0,C30=0,C15=" & Ft_IIF_Isnull("C35", "0") & "+" & Ft_IIF_Isnull("C36", "0") & "+? where A01=? and A02=?",
                      sum商品, sum服務, sum商品 + sum服務, A01, A02)
            refMax單號 = A01
            Return True
        Catch ex As Exception
            referrMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>One row d into table tb under A01/A02/A03: each of tb's columns from d's column of the same name, or of its alias
    ''' (map: column, alias, ...), else blank or 0 by the column's type.</summary>
    Private Sub fun_報價列_Insert(ByRef DB As EZTSlogic.ClassDB, ByVal tb As String, ByVal d As DataRow, ByVal A01 As String, ByVal A02 As String, ByVal A03 As Integer, ByVal ParamArray map() As String)
        Dim sch As DataTable = SqlP_Table(DB, "select * from " & tb & " where 1=0")
        Dim names As New List(Of String), vals As New List(Of Object)
        For Each col As DataColumn In sch.Columns
            Dim nm As String = col.ColumnName.ToUpper
            names.Add(col.ColumnName)
            If nm = "A01" Then
                vals.Add(A01)
            ElseIf nm = "A02" Then
                vals.Add(A02)
            ElseIf nm = "A03" Then
                vals.Add(A03)
            Else
                Dim i As Integer = Array.IndexOf(map, nm)
                vals.Add(fun_報價值(d, If(i >= 0 AndAlso i Mod 2 = 0 AndAlso d.Table.Columns.Contains(map(i + 1)), map(i + 1), col.ColumnName), col))
            End If
        Next
        SqlP_Exec(DB, "insert into " & tb & " (" & String.Join(",", names) & ") values (" & String.Join(",", names.Select(Function(x) "?")) & ")", vals.ToArray)
    End Sub

    ''' <summary>d's value of column name as column col of the table takes it: text trimmed, a number from text, blank or 0 when missing.</summary>
    Private Function fun_報價值(ByVal d As DataRow, ByVal name As String, ByVal col As DataColumn) As Object
        Dim v As Object = If(d.Table.Columns.Contains(name), d(name), DBNull.Value)
        If col.DataType Is GetType(String) Then Return Trim(v & "")
        If col.DataType Is GetType(Date) Then Return If(IsDBNull(v), CObj(DBNull.Value), v)
        Return CDBL_X(v)
    End Function

    ''' <summary>A buyer's unified business number (統一編號): 8 digits whose weighted digit sum (weights 1,2,1,2,1,2,4,1) divides by 5,
    ''' or does so plus 1 when the seventh digit is 7.</summary>
    Public Function fun_chack_isRocInvoice(ByVal by統一編號 As String, ByRef referrMessage As String) As Boolean
        Dim no As String = by統一編號.Trim, sum As Integer = 0, w() As Integer = {1, 2, 1, 2, 1, 2, 4, 1}
        If no.Length = 8 AndAlso no.All(Function(ch) ch >= "0"c AndAlso ch <= "9"c) Then
            For i As Integer = 0 To 7
                Dim p As Integer = (AscW(no(i)) - 48) * w(i)
                sum += p \ 10 + p Mod 10
            Next
            If sum Mod 5 = 0 OrElse (no(6) = "7"c AndAlso (sum + 1) Mod 5 = 0) Then Return True
        End If
        referrMessage = "統一編號錯誤:" & no
        Return False
    End Function
End Module
Partial Module Fun_AppSale
    ''' <summary>The member of sale by銷售單號 (TBB009.C04 in TBA037) and its carrier number (TBA037.C59); False without a member.</summary>
    Public Function pub_ck_銷售會員載具(ByRef DB As EZTSlogic.ClassDB, ByVal by銷售單號 As String, ByRef ref顧客代號 As String, ByRef ref載具 As String, ByRef referrMessage As String) As Boolean
        Dim dt As DataTable = SqlP_Table(DB, "select b.A01,b.C59 from TBB009 a inner join TBA037 b on a.C04=b.A01 where a.A01=?", by銷售單號.Trim)
        If dt.Rows.Count = 0 Then
            referrMessage = "銷售單號:" & by銷售單號 & vbCrLf2 & "無會員資料，無法使用會員載具開立。"
            Return False
        End If
        ref顧客代號 = Trim(dt.Rows(0)("A01") & "") : ref載具 = Trim(dt.Rows(0)("C59") & "")
        Return True
    End Function
End Module
