' Saves one purchase record into table TBB014 through the shared connection AdoConn1. It either
' inserts the record under a newly generated A01 number or updates the row keyed by A01 and A02.
' It then runs a fixed chain of helpers: deposits, detail rows, a check that the total is not
' negative, item updates, a second CostAvg1 pass, voucher deletion and re-creation, an optional
' cash payment, and a log entry. Each helper reports failure as False plus a message, which is
' turned into a raised error, so a later step runs only when every earlier one succeeded.
Imports EZTSlogic.ClassDB
Imports AxWMPLib
Imports Microsoft.Win32
Imports System.Management
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports MessagingToolkit.QRCode.Codec
Imports EINV.SDK.ApiTables.Einv3000
Imports PrintTools
Imports System.Drawing.Imaging
Imports EZInvoice

Partial Module Fun_Appdef

    ''' <summary>
    ''' Returns False only when bydt_Master does not hold exactly one row. Any later failure is
    ''' raised as an error carrying the helper's message instead of being returned. byAddorEdit 1
    ''' inserts and 2 updates.
    ''' </summary>
    Public Function fun_save_進貨單(ByRef DB As EZTSlogic.ClassDB, _
                                ByVal byfrmName As String, _
                                ByVal byAddorEdit As Short, _
                                ByVal by進貨廠商名稱 As String, _
                                ByVal bydt_Master As DataTable, _
                                ByRef bydt_dtill_進貨細目 As DataTable, _
                                ByRef bydt_mydtTBB014Dep As DataTable, _
                                ByRef refMax單號 As String, _
                                ByRef referrMessage As String, _
                                Optional ByVal opt_edit_原始廠商名稱 As String = "", _
                                Optional ByVal CheckBoxPAY1Visible As Boolean = False, _
                                Optional ByVal CheckBoxPAY1Checked As Boolean = False) As Boolean


        referrMessage = ""

        Dim strSql As String = ""
        Dim strFie As String = ""
        Dim myErrMessage As String = ""

        ' Header key. In add mode NumberMY replaces it, and that value keys every later helper
        ' call and every WHERE clause.
        Dim CA01 As String = ""


        ' Second key part, fixed at A. It is written as A02 on insert and matched with A01 on
        ' update and in the later checks.
        Dim CA02 As String = "A"
        Dim C01 As String = ""
        Dim C02 As String = ""
        Dim C04 As String = ""
        Dim C09 As String = ""
        Dim C11 As String = ""
        Dim C12 As String = ""
        Dim C13 As String = ""
        Dim C14 As String = ""
        Dim C15 As String = ""
        Dim C18 As String = ""
        Dim C23 As String = ""
        Dim C30 As String = ""

        ' Set to A for insert or E for update and passed to the second CostAvg1 call; the first
        ' call uses R.
        Dim EditFile As String = ""


        If bydt_Master.Rows.Count <> 1 Then
            referrMessage = "送入資料異常!!工程師!!"
            Return False
        End If

        Try


            ' Rounded sum of C12 through C15, used only in the cash-payment memo. For example,
            ' 100, 20, 0 and 5 give 125.
            Dim 整批付款金額 As String = FormatRound(CDBL_X(C12) + CDBL_X(C13) + CDBL_X(C14) + CDBL_X(C15), False)

            ' A False result stops the save before anything is written to TBB014.
            If Not fun_whstock(AdoConn1, "TBB015D", "TBB015", True, -1, CA01, CA02, myErrMessage) Then
                ' Setting Err.Description before Err.Raise(1) makes the helper's message travel
                ' with the raised error to the Catch block.
                Err.Description = myErrMessage
                Err.Raise(1)
            End If

            If PuC24 = "B" Then
            End If

            fun_up_進貨明細_purQty(bydt_dtill_進貨細目, C02, C01)
            For Each VARdr As DataRow In bydt_dtill_進貨細目.Rows
                '2019/05/19 全部進貨，沒有數量。

                If VARdr("C08").ToString & "" = "" Then
                    ' A blank C08 forces the row's C03 to zero before DtillUpdate_進貨單 stores the
                    ' details.
                    VARdr("C03") = 0
                End If
            Next

            '--------------------
            CostAvg1(AdoConn1, "TBB014", CA01.Trim, "1", "R", False)

            If byAddorEdit = 1 Then

                EditFile = "A"
                ' Generates a new A01 from TBB014's A01 column together with C01.
                CA01 = NumberMY(AdoConn1, "TBB014", "A01", C01)

                ' Lists 42 columns. The values appended below are positional, so a column added
                ' here needs a value at the same place in the list.
                strFie = " A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,"
                strFie = strFie & "C11,C12,C13,C14,C15,C16,C17,C18,C19,C20,C21,C22,"
                strFie = strFie & "C23,C24,C25,C26,C27,C28,C29,C30,"
                strFie = strFie & "C31,C32,C33,C34,C35"
                strFie = strFie & ",C36,C37,C38,C39,C40"

                strSql = " insert into TBB014(" & strFie & ") values ("
                strSql = strSql & SqlInsert(CA01, 0) & ","
                strSql = strSql & SqlInsert("A", 0) & ","
                strSql = strSql & SqlInsert(C01, 0) & ","

                strSql = strSql & SqlInsert(C02, 0) & ","
                strSql = strSql & SqlInsert("", 0) & ","
                strSql = strSql & SqlInsert(C04, 1) & ","
                strSql = strSql & SqlInsert("0", 1) & ","

                strSql = strSql & SqlInsert("", 0) & ","
                strSql = strSql & SqlInsert("", 0) & ","
                strSql = strSql & SqlInsert("", 0) & ","
                strSql = strSql & SqlInsert(C09, 0) & ","

                strSql = strSql & SqlInsert("", 0) & ","
                strSql = strSql & SqlInsert(C11, 0) & ","
                strSql = strSql & SqlInsert(C12, 1) & ","
                strSql = strSql & SqlInsert(C13, 1) & ","

                strSql = strSql & SqlInsert(C14, 1) & ","
                strSql = strSql & SqlInsert(C15, 0) & ","
                strSql = strSql & SqlInsert("0", 1) & ","
                strSql = strSql & SqlInsert("0", 1) & ","

                strSql &= String.Format("{0},", SqlInsert(C18, 0))
                ' C19 takes the current time as HH:mm, and C22 is always Y, the same as in the
                ' update branch.
                strSql &= String.Format("{0},", SqlInsert(Format(TimeOfDay, "HH:mm"), 0))
                strSql &= "0,"
                strSql &= "'',"

                strSql &= "'Y',"
                strSql = strSql & SqlInsert(C23, 0) & ","
                strSql &= "0,"
                strSql &= "0,"

                strSql &= String.Format("{0},", SqlInsert("", 0))
                strSql &= String.Format("{0},", SqlInsert("", 0))
                strSql &= String.Format("{0},", SqlInsert("", 0))
                strSql &= String.Format("{0},", SqlInsert("", 0))
                ' C30 is stored as Y only when the input, trimmed and upper-cased, equals Y;
                ' anything else is written blank. The update branch follows the same rule.
                If C30.Trim.ToUpper = "Y" Then
                    strSql &= String.Format("{0},", SqlInsert("Y", 0))
                Else
                    strSql &= String.Format("{0},", SqlInsert("", 0))
                End If
                strSql &= String.Format("{0},", SqlInsert("", 0))
                strSql &= String.Format("{0},", SqlInsert("", 0))
                strSql &= String.Format("{0},", SqlInsert("", 0))

                strSql &= String.Format("{0},", SqlInsert("0", 1))
                strSql &= String.Format("{0},", SqlInsert("0", 1))
                strSql &= String.Format("{0},", SqlInsert("", 0))
                strSql &= String.Format("{0},", SqlInsert("", 0))
                strSql &= String.Format("{0},", SqlInsert("", 0))
                strSql &= String.Format("{0},", SqlInsert("", 0))
                strSql &= String.Format("{0})", SqlInsert("0", 1))

            End If

            ' The update sets only the listed columns. C03, C05, C07, C08, C10, C16, C17, C19 to
            ' C21, C24 to C29 and C31 onward keep their stored values.
            If byAddorEdit = 2 Then

                EditFile = "E"
                strSql = " Update TBB014 set "
                strSql = strSql & "C01=" & SqlInsert(C01, 0) & ","
                strSql = strSql & "C02=" & SqlInsert(C02, 0) & ","
                strSql = strSql & "C04=" & SqlInsert(C04, 1) & ","
                strSql = strSql & "C06=" & SqlInsert("", 0) & ","

                strSql = strSql & "C09=" & SqlInsert(C09, 0) & ","
                strSql = strSql & "C11=" & SqlInsert(C11, 0) & ","
                strSql = strSql & "C12=" & SqlInsert(C12, 1) & ","
                strSql = strSql & "C13=" & SqlInsert(C13, 1) & ","

                strSql = strSql & "C14=" & SqlInsert(C14, 1) & ","

                strSql = strSql & "C15=" & SqlInsert(C15, 0) & ","
                strSql &= String.Format("C18={0},", SqlInsert(C18, 0))
                strSql = strSql & "C22=" & "'Y',"
                strSql = strSql & "C23=" & SqlInsert(C23, 0) & ","
                If C30.Trim.ToUpper = "Y" Then
                    strSql &= String.Format("C30={0}", SqlInsert("Y", 0))
                Else
                    strSql &= String.Format("C30={0}", SqlInsert("", 0))
                End If
                strSql = strSql & " where A01='" & CA01 & "'"
                strSql = strSql & " and A02='" & CA02 & "'"

            End If

            ' Runs whichever statement the branch built. The deposit and detail helpers below use
            ' the same connection and the A01 just written.
            AdoConn1.objCmd.CommandText = strSql
            AdoConn1.objCmd.ExecuteNonQuery()

            If Not pri_進貨單_訂金處理(AdoConn1, bydt_mydtTBB014Dep, CA01, myErrMessage) Then
                Err.Description = myErrMessage
                Err.Raise(1)
            End If

            If Not DtillUpdate_進貨單(AdoConn1, CA01, bydt_Master, bydt_dtill_進貨細目, myErrMessage) Then
                Err.Description = myErrMessage
                Err.Raise(1)
            End If


            ' Runs after the header and details are stored. Any returned row means
            ' C04+C12+C13+C14+C25-C24 fell below zero. For example, C04 100 and C24 150 with the
            ' rest 0 gives -50, which aborts the save.
            strSql = " select A01 from TBB014 where C04+C12+C13+C14+C25-C24 < 0"
            strSql = strSql & " and A01='" & CA01 & "'"
            strSql = strSql & " and A02='" & CA02 & "'"
            If Fun_GetData(AdoConn1, strSql).Trim <> "" Then
                Err.Description = "錯誤!!本單總計，不得負數。"
                Err.Raise(1)
            End If


            If PuC24 = "B" Then
                ' Only a True result with a non-empty message aborts the save; True with an empty
                ' message, or False, lets it continue.
                If fun_CkStackedit(AdoConn1, "TBB014", CA01.Trim, pub_Update, myErrMessage) Then
                    If myErrMessage <> "" Then
                        Err.Description = myErrMessage
                        Err.Raise(1)
                    End If
                End If
            End If


            Dim errMsg As String = ""
            ' ItemInCanCelUp runs before ItemInUpdate, both on the same A01 and A02. 是否含稅 starts
            ' as N and is passed by reference, but nothing below reads it.
            If Not ItemInCanCelUp(byfrmName, CA01, CA02, errMsg) Then
                Err.Description = errMsg
                Err.Raise(1)
            End If

            Dim 是否含稅 As String = "N"
            If Not ItemInUpdate(byfrmName, C18, CA01, CA02, C01, C02, errMsg, 是否含稅) Then
                Err.Description = errMsg
                Err.Raise(1)
            End If

            ' Second CostAvg1 pass, made after the item updates, with A or E in place of the
            ' earlier R.
            CostAvg1(AdoConn1, "TBB014", CA01.Trim, "1", EditFile, False)


            '#Region "傳票處理(刪除+新增)"

            If Not fun_傳票_Del(AdoConn1, AdoConn1.puACC_InCode_進貨, CA01, myErrMessage) Then
                Err.Description = myErrMessage
                Err.Raise(1)
            End If

            ' Comes after the puACC_InCode_進貨 voucher for this A01 is deleted, so each save
            ' rebuilds the voucher. myTDBF55 receives the add helper's output.
            Dim myTDBF55 As String = ""
            If Not fun_傳票_進貨_Add(AdoConn1, CA01, myTDBF55, myErrMessage) Then
                Err.Description = myErrMessage
                Err.Raise(1)
            End If

            Dim myTDBF57 As String = ""
            ' The cash payment runs only when the checkbox is both visible and checked.
            ' PRO_MONEY1_PAY fills myTDBF57, which then keys the deletion of any puACC_InCode_整批付款
            ' voucher and the creation of the payment voucher built with C18.
            If CheckBoxPAY1Visible Then
                If CheckBoxPAY1Checked Then
                    '----傳票開始----

                    If Not PRO_MONEY1_PAY(AdoConn1, CA01.Trim, myTDBF57, C01, fw("進貨單號﹕") & CA01.Trim & fw(" 現金付款﹕") & 整批付款金額, myErrMessage) Then
                        Err.Description = myErrMessage
                        Err.Raise(1)
                    End If

                    If Not fun_傳票_Del(AdoConn1, AdoConn1.puACC_InCode_整批付款, myTDBF57, myErrMessage) Then
                        Err.Description = myErrMessage
                        Err.Raise(1)
                    End If

                    Dim TDBFX1 As String = ""
                    If Not fun_傳票_付款_Add(AdoConn1, myTDBF57, C18 & "", TDBFX1, myErrMessage) Then
                        Err.Description = myErrMessage
                        Err.Raise(1)
                    End If
                    '----傳票結束----
                End If
            End If
            '#End Region 


            If PuC41 = "Y" Then

                Dim myLog01 As String = ""

                ' An add logs A with the supplier name; an edit logs E with both the new and the
                ' original supplier names.
                If byAddorEdit = 1 Then
                    myLog01 = "A" + "|廠商:" & by進貨廠商名稱.Trim
                    If funLog("1", CA01.Trim, 0, 0, myLog01, C18, "", "", "") Then
                    End If

                Else
                    myLog01 = "E" + "|廠商:" & by進貨廠商名稱.Trim & "(原始廠商:" & opt_edit_原始廠商名稱 & ")"
                    funLog("1", CA01.Trim, 0, 0, myLog01, C18, "", "", "")
                End If
            End If 'If PuC41 = "Y" Then

            ' Reached only when every earlier step succeeded; an error skips it.
            Pub_Free_Sellp(AdoConn1)

        Catch ex As Exception
            ' Re-raising with the current description passes the failing step's message, or the
            ' caught exception's message, on to the caller.
            Err.Description = Err.Description
            Err.Raise(1)
            Return False
        End Try

        Return True

    End Function


End Module
