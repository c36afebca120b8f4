Imports DorroVia
Imports DorroVia.Fun_App
Namespace Global.EZTSlogic
    ''' <summary>
    ''' Postings of the accounting system: vouchers (TBB154 head: A01 number, C01 date, C04 site, C17/C18 source and its
    ''' number, C19/C20 made/changed at, C21/C22 by, C23 summary; TBB155 lines: A02 line, C01 account, C02 debit/credit,
    ''' C03 amount, C04 summary, C05/C08 source and its number), accounts (TBA140), bank entries (TBB159) and bank balances.
    ''' </summary>
    Public Class BACC
        ''' <summary>Voucher of source by來源單號, made or renewed (its lines removed); ref傳票號碼 gets its number.</summary>
        Public Function fun_AccMaster_InUp(ByRef DB As ClassDB, ByVal by傳票日期 As String, ByVal byWhID As String, ByVal by來源單據 As String, ByVal by來源單號 As String,
                                           ByVal by摘要 As String, ByVal byUser As String, ByRef ref傳票號碼 As String, ByRef errMessage As String) As Boolean
            Try
                Dim now19 As String = Fun_Days.getDay_19()
                ref傳票號碼 = SqlP_Get(DB, "select A01 from TBB154 where C17=? and C18=?", by來源單據, by來源單號)
                If ref傳票號碼 = "" Then
                    ref傳票號碼 = Fun_Days.NumberMY(DB, "TBB154", "A01", by傳票日期, False)
                    SqlP_Exec(DB, "insert into TBB154 (A01,C01,C04,C17,C18,C19,C20,C21,C22,C23) values (?,?,?,?,?,?,?,?,?,?)",
                              ref傳票號碼, by傳票日期, byWhID, by來源單據, by來源單號, now19, now19, byUser, byUser, by摘要)
                Else
                    SqlP_Exec(DB, "update TBB154 set C01=?,C04=?,C20=?,C22=?,C23=? where A01=?", by傳票日期, byWhID, now19, byUser, by摘要, ref傳票號碼)
                    SqlP_Exec(DB, "delete from TBB155 where A01=?", ref傳票號碼)
                End If
                Return True
            Catch ex As Exception
                errMessage = ex.Message
                Return False
            End Try
        End Function

        ''' <summary>Line by傳票序號 of voucher by傳票號碼, written anew.</summary>
        Public Function fun_AccDetails_InUp(ByRef DB As ClassDB, ByVal by傳票號碼 As String, ByVal by傳票序號 As Integer, ByVal bystr科目碼 As String, ByVal by來源 As String,
                                            ByVal by來源單號 As String, ByVal by金額 As String, ByVal by借貸 As String, ByVal by摘要 As String, ByRef errMessage As String) As Boolean
            Try
                SqlP_Exec(DB, "delete from TBB155 where A01=? and A02=?", by傳票號碼, by傳票序號)
                SqlP_Exec(DB, "insert into TBB155 (A01,A02,C01,C02,C03,C04,C05,C08) values (?,?,?,?,?,?,?,?)",
                          by傳票號碼, by傳票序號, bystr科目碼, by借貸, CDBL_X(by金額), Left(by摘要 & "", 255), by來源, by來源單號)
                Return True
            Catch ex As Exception
                errMessage = ex.Message
                Return False
            End Try
        End Function

        ''' <summary>Account code with its name (TBA140); an existing one is renamed only when leupName. Its group (C02) is its first digit.</summary>
        Public Function fun_AccCodeadd(ByRef DB As ClassDB, ByVal strAc_Code As String, ByVal strAc_Name As String, ByVal leupName As Boolean, ByVal C153 As String, ByRef errmsg As String) As Boolean
            Try
                If SqlP_Get(DB, "select A01 from TBA140 where A01=?", strAc_Code) = "" Then
                    SqlP_Exec(DB, "insert into TBA140 (A01,C01,C02) values (?,?,?)", strAc_Code, strAc_Name, Left(strAc_Code, 1))
                ElseIf leupName Then
                    SqlP_Exec(DB, "update TBA140 set C01=? where A01=?", strAc_Name, strAc_Code)
                End If
                Return True
            Catch ex As Exception
                errmsg = ex.Message
                Return False
            End Try
        End Function

        ''' <summary>
        ''' A bank entry (TBB159) made by another document: kind by往來分類 (A 提出, B 存入, C 利息收入, D 利息支出, E 手續費)
        ''' sets its sign C09, and the bank's balance follows at once.
        ''' </summary>
        Public Function fun_銀行往來_SysTem(ByRef DB As ClassDB, ByVal by日期 As String, ByVal by往來分類 As String, ByVal by銀行碼 As String, ByVal byWhID As String,
                                          ByVal by金額 As Double, ByVal by來源單別 As String, ByVal by來源單號 As String, ByVal by備註 As String,
                                          ByRef ref往來編號 As String, ByVal byUser As String, ByRef errMessage As String) As Boolean
            Try
                Dim now19 As String = Fun_Days.getDay_19()
                ref往來編號 = Fun_Days.NumberMY(DB, "TBB159", "A01", by日期, False)
                SqlP_Exec(DB, "insert into TBB159 (A01,C01,C04,C05,C06,C09,C10,C12,C13,C15,C16,C17,C18,C19) values (?,?,?,?,?,?,?,?,?,?,?,?,?,?)",
                          ref往來編號, by日期, byWhID, by銀行碼, by往來分類, If("BC".Contains(by往來分類), 1, -1), by金額, by來源單別, by來源單號, now19, now19, byUser, byUser, by備註)
                Return fun_銀行存款(DB, ref往來編號, 1, errMessage)
            Catch ex As Exception
                errMessage = ex.Message
                Return False
            End Try
        End Function

        ''' <summary>Adds (byint增減碼 1) or takes back (-1) bank entry by銀行往來單號 on its bank's balance (TBA166.C13).</summary>
        Public Function fun_銀行存款(ByRef DB As ClassDB, ByVal by銀行往來單號 As String, ByVal byint增減碼 As Short, ByRef errMessage As String) As Boolean
            Try
                SqlP_Exec(DB, "update TBA166 set C13=" & MLogin.Ft_IIF_Isnull("C13", "0") & "+? where A01=(select C05 from TBB159 where A01=?)",
                          byint增減碼 * CDBL_X(SqlP_Get(DB, "select C09*C10 from TBB159 where A01=?", by銀行往來單號)), by銀行往來單號)
                Return True
            Catch ex As Exception
                errMessage = ex.Message
                Return False
            End Try
        End Function

        ''' <summary>The cheque of batch receipt str收款單號 (TBB100: C03 amount, C05 due day, C06 number) filed as a note receivable.</summary>
        Public Function fun_收款_應收票據_SysTem(ByRef DB As ClassDB, ByVal str收款單號 As String, ByVal str日期 As String, ByVal str據點代號 As String, ByVal str託收銀行 As String,
                                              ByVal byUser As String, ByVal stradd備註 As String, ByRef errMessage As String) As Boolean
            Try
                Dim dt As DataTable = SqlP_Table(DB, "select C03,C05,C06 from TBB100 where A01=?", str收款單號)
                If dt.Rows.Count = 0 OrElse CDBL_X(dt.Rows(0)("C03")) = 0 Then Return True
                Return Fun_Appdef.fun_應收票據_SysTem(DB, DB.puACC_InCode_整批收款, str收款單號, str日期, Trim(dt.Rows(0)("C05") & ""), str據點代號, str託收銀行,
                                                    Trim(dt.Rows(0)("C06") & ""), CDBL_X(dt.Rows(0)("C03")), stradd備註, "", errMessage)
            Catch ex As Exception
                errMessage = ex.Message
                Return False
            End Try
        End Function

        ''' <summary>Voucher of the deposit (C46) taken on order by訂單單號 (TBB009L): cash debited, deposits received credited.</summary>
        Public Function fun_Order_Subpoena_Add(ByRef DB As ClassDB, ByVal by訂單單號 As String, ByRef ref傳票編碼 As String, ByVal byUser As String, ByVal by摘要 As String, ByRef errMessage As String) As Boolean
            ref傳票編碼 = ""
            Try
                Dim dt As DataTable = SqlP_Table(DB, "select C01,C63,C46 from TBB009L where A01=?", by訂單單號)
                If dt.Rows.Count = 0 OrElse CDBL_X(dt.Rows(0)("C46")) = 0 Then Return True
                Dim amt As String = CDBL_X(dt.Rows(0)("C46")).ToString, src As String = DB.puACC_InCode_預收貨款單
                Dim memo As String = If(by摘要 = "", Fun_frmAuto.fw("訂單訂金 ") & by訂單單號, by摘要)
                Return fun_AccMaster_InUp(DB, Trim(dt.Rows(0)("C01") & ""), Trim(dt.Rows(0)("C63") & ""), src, by訂單單號, memo, byUser, ref傳票編碼, errMessage) AndAlso
                    fun_AccDetails_InUp(DB, ref傳票編碼, 1, DB.puAC_Ce_現金, src, by訂單單號, amt, DB.puACC_借, memo, errMessage) AndAlso
                    fun_AccDetails_InUp(DB, ref傳票編碼, 2, DB.puAC_Ce_訂金, src, by訂單單號, amt, DB.puACC_貸, memo, errMessage)
            Catch ex As Exception
                errMessage = ex.Message
                Return False
            End Try
        End Function
    End Class
End Namespace
