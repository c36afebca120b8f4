' Builds the accounting voucher for one sales return. It reads the return header with derived
' amount columns, creates a voucher header, and then appends numbered detail lines. Returned
' sales, freight and tax are debited; return freight charged, discounts and stored value are
' credited; any debit surplus is credited to a payable account as the last line. Each failed step
' sets Err.Description and calls Err.Raise, the single Catch turns that into False plus
' errMessage, and the voucher number is handed back only after every line has been written.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports EZTSlogic
Imports System.Runtime.InteropServices
Imports System.io.File
Imports MySharpZip
Imports Aspose.Pdf
Imports System.Drawing.Image
Imports System.Drawing.Imaging
Imports System.Drawing.Bitmap
Imports System.ComponentModel
Imports System.Security.Cryptography
Imports System.Text.Encoding
Imports System.IO.Ports

Partial Module Fun_Appdef
    ''' <summary>
    ''' 營業退回_Add,回傳傳票因屆
    ''' </summary>
    Public Function fun_傳票_營業退回_Add(ByRef DB As ClassDB, _
                                    ByVal by銷退單號 As String, _
                                    ByRef ref傳票編碼 As String, _
                                    ByRef errMessage As String) As Boolean
        Dim S2 As String = ""
        Dim adoReader As DataTable = New DataTable()
        Dim adoReader2 As DataTable = New DataTable()
        ' Voucher number produced by the header insert; every detail line is attached to it.
        Dim tmpA01 As String = ""
        ' Running detail-line sequence, incremented just before each detail insert.
        Dim tmpA02 As Integer = 0
        Dim SS As String = ""
        ' Cleared first so an early exit or any failure leaves the caller with an empty voucher
        ' number.
        ref傳票編碼 = ""
        ' In mode "B" the function reports success without writing anything, so the caller gets
        ' True together with an empty voucher number.
        If PuC836 = "B" Then
            fun_傳票_營業退回_Add = True
            Exit Function
        End If
        Try
            ' The payment-method account-code step runs before any voucher data is read; its error
            ' message becomes this function's error.
            If fun_收款方式_ACCODE_自動處理(DB, errMessage) = False Then
                Err.Description = errMessage
                Err.Raise(1)
            End If
            ' A blank C06 on row '00001' of TBB009AC stops the process with instructions to either
            ' configure the sales payment-to-account mapping or switch the accounting feature off.
            S2 = " Select C06 from TBB009AC "
            S2 = S2 & String.Format(" where A01={0}", SqlInsert("00001", False))
            Dim S3 As String = DB.GetData(DB, S2, False).Trim
            If S3 = "" Then
                Err.Description = "有設置啟用【會計系統】請先至" & vbCrLf2 & _
                            "【會計系統】【基本設定】【銷售收款方式 對應 會計科目】" & vbCrLf2 & _
                            "設定對應的會計科目。" & vbCrLf2 & _
                            "不使用可至" & vbCrLf2 & _
                            "【設定】【基礎設定】【功能使用】" & vbCrLf2 & _
                            "【會計系統】設為,不使用即可"
                Err.Raise(1)
            End If

            '******************
            S2 = " Select a.C01,a.C43"
            ' Derived columns: 儲值金額 adds C26, C47 and C49; 銷貨收入 is C10 plus C11 minus C30; 折扣金額
            ' negates C35 so it can be credited as a positive amount; 營業收入 is C15 minus C30.
            S2 = S2 & ",a.C30 as 卡券販售,a.C26+a.C47+a.C49 as 儲值金額"
            S2 = S2 & ",(a.C10+a.C11)-a.C30 as 銷貨收入,a.C11 as 服務收入"
            S2 = S2 & ",-1*a.C35 as 折扣金額,a.C36 as 運費"
            S2 = S2 & ",a.C15-a.C30 as 營業收入,a.C51 as 支付運費"
            S2 = S2 & ",a.C14 as 卡券抵扣,a.C47 as 儲值回饋,a.C49 as 消費回饋"
            S2 = S2 & ",a.C25 as 抵扣儲值,a.C37 as 應收帳款,a.C31 as 未稅額,a.C32 as 稅額"
            S2 = S2 & ",c.C02 as 顧客名稱,a.C52 as 收取退貨運費"
            ' A null C63 is read as 0, so 折扣積點 can safely be compared and subtracted later.
            S2 = S2 & "," & Ft_IIF_Isnull("a.C63", "0") & " as 折扣積點"
            S2 = S2 & ",a.C33 as 銷售單號"
            S2 = S2 & " from (TBB009R a"
            ' The left join keeps the return row even when no customer matches its C04.
            S2 = S2 & " left join TBA037 c on a.C04=c.A01)"
            S2 = S2 & String.Format(" where a.A01={0}", SqlInsert(by銷退單號, False))
            adoReader = DB.GetDataTable(DB, S2, errMessage)
            If errMessage.Trim <> "" Then
                Err.Description = errMessage
                Err.Raise(1)
            End If

            Dim 項目說明 As String = ""
            Dim 總借 As Decimal = 0
            Dim 總貸 As Decimal = 0
            ' Rows(0) assumes the return number exists; an empty result throws here and ends up as
            ' a False return through the Catch.
            If Trim(adoReader.Rows(0)("顧客名稱")) <> "" Then
                ' The leading space lets SS be appended directly after the return number in the
                ' line descriptions.
                SS = Space(1) & Trim(adoReader.Rows(0)("顧客名稱"))
            End If
            項目說明 = "銷退單號:" & by銷退單號
            ' The header is written through AdoConn1 using the return's C01 and C43 values, and it
            ' fills tmpA01, which every detail call below uses.
            If fun_傳票主檔_InUp(AdoConn1, _
                                    Trim(adoReader.Rows(0)("C01")), _
                                    Trim(adoReader.Rows(0)("C43")), _
                                    AdoConn1.puACC_InCode_銷售退回, _
                                    by銷退單號, _
                                    項目說明, _
                                    tmpA01, _
                                    errMessage) = False Then
                Err.Description = errMessage
                Err.Raise(1)
            End If
            Dim tmp傳票區份 As String = ""
            ' When tax is present and 營業收入 differs from 未稅額, the sales amount is treated as
            ' tax-inclusive, and the tax is removed from the returned-sales debit below.
            If CDBL_X(adoReader.Rows(0)("稅額")) <> 0 AndAlso _
                 CDBL_X(adoReader.Rows(0)("營業收入")) <> CDBL_X(adoReader.Rows(0)("未稅額")) Then
                tmp傳票區份 = DB.puAC_Ce_銷貨退回
            End If
            '銷貨收入 稅額 不一定要算入銷售金額
            If CDBL_X(adoReader.Rows(0)("銷貨收入")) <> 0 Then
                Dim tmp銷售退回 As String = adoReader.Rows(0)("銷貨收入") & ""

                ' Example: 銷貨收入 1050, 稅額 50, 營業收入 1050, 未稅額 1000. The flag is set, so the debit is
                ' 1000 and the 50 of tax is debited separately further down.
                If tmp傳票區份 = DB.puAC_Ce_銷貨退回 Then
                    tmp銷售退回 = CDBL_X(adoReader.Rows(0)("銷貨收入")) - CDBL_X(adoReader.Rows(0)("稅額"))
                End If
                Dim 調整 As String = ""
                ' A non-zero service amount is spelled out in the description, labelled by the
                ' kind of adjustment found on the originating sale.
                If CDBL_X(adoReader.Rows(0)("服務收入")) <> 0 Then
                    If Trim(adoReader.Rows(0)("銷售單號")) <> "" Then
                        Dim iTBB010 As DataTable = New DataTable()
                        S2 = " Select a.A01,a.A03,a.C01,a.C03 from TBB010 a "
                        S2 = S2 & String.Format(" where a.A01={0}", _
                                                      SqlInsert(adoReader.Rows(0)("銷售單號"), False))
                        ' Only lines of the original sale that carry one of the three special item
                        ' codes are fetched. Their presence decides the label text.
                        S2 = S2 & String.Format(" and a.C01 in({0},{1},{2})", SqlInsert(PuPOS配組折扣, False), SqlInsert(PuPOS紅藍配, False), SqlInsert(PuPOS差額項目, False))
                        S2 = S2 & " order by a.C01 "
                        iTBB010 = DB.GetDataTable(DB, S2, errMessage)
                        If errMessage.Trim <> "" Then
                            Err.Description = errMessage
                            Err.Raise(1)
                        End If
                        Dim bT1 As Boolean = False
                        Dim bT2 As Boolean = False

                        For Each xRow As DataRow In iTBB010.Rows
                            Dim tmp明細項目 As String = Trim(xRow("C01") & "")
                            If tmp明細項目 = PuPOS配組折扣 OrElse tmp明細項目 = PuPOS紅藍配 Then
                                bT1 = True
                            ElseIf tmp明細項目 = PuPOS差額項目 Then
                                bT2 = True
                            End If
                        Next
                        ' The bundle-discount codes set bT1 and the difference code sets bT2. With
                        ' both, the combined label is used; with neither, the label stays empty
                        ' and only the amount is appended.
                        If bT1 = True And bT2 = True Then
                            調整 = "小數點調整/配組折扣:"
                        ElseIf bT2 = True Then
                            調整 = "小數點調整:"
                        ElseIf bT1 = True Then
                            調整 = "配組折扣:"
                        End If
                    End If
                    項目說明 = "銷退單號:" & by銷退單號 & SS & " " & 調整 & CDBL_X(adoReader.Rows(0)("服務收入"))
                Else
                    項目說明 = "銷退單號:" & by銷退單號 & SS
                End If
                ' Because numbering depends on which amounts are non-zero, a given account is not
                ' tied to a fixed line number.
                tmpA02 = tmpA02 + 1
                ' The returned sales, net of tax when the flag above is set, go on the debit side.
                If fun_傳票明細_InUp(DB, _
                                        tmpA01, _
                                        CInt(tmpA02.ToString), _
                                        DB.puAC_Ce_銷貨退回, _
                                        DB.puACC_InCode_銷售退回, _
                                        by銷退單號, _
                                        CDBL_X(tmp銷售退回).ToString, _
                                        DB.puACC_借, _
                                        項目說明, _
                                        errMessage) = False Then
                    Err.Description = errMessage
                    Err.Raise(1)
                End If
                總借 = 總借 + CDBL_X(tmp銷售退回)
            End If
            '2018 07 06改

            項目說明 = "銷退單號:" & by銷退單號 & SS
            ' Freight on the return is debited to freight income.
            If CDBL_X(adoReader.Rows(0)("運費")) <> 0 Then
                tmpA02 = tmpA02 + 1
                項目說明 = "銷退單號:" & by銷退單號 & SS
                If fun_傳票明細_InUp(DB, _
                                        tmpA01, _
                                        CInt(tmpA02.ToString), _
                                        DB.puAC_Ce_運費收入, _
                                        DB.puACC_InCode_銷售退回, _
                                        by銷退單號, _
                                        CDBL_X(adoReader.Rows(0)("運費")).ToString, _
                                        DB.puACC_借, _
                                        項目說明, _
                                        errMessage) = False Then
                    Err.Description = errMessage
                    Err.Raise(1)
                End If
                總借 = 總借 + CDBL_X(adoReader.Rows(0)("運費"))
            End If
            ' Return freight collected from the customer is credited to the same freight income
            ' account, offsetting the debit above.
            If CDBL_X(adoReader.Rows(0)("收取退貨運費")) <> 0 Then
                tmpA02 = tmpA02 + 1
                項目說明 = "銷退單號:" & by銷退單號 & "  向顧客收運費" & SS
                If fun_傳票明細_InUp(DB, _
                                        tmpA01, _
                                        CInt(tmpA02.ToString), _
                                        DB.puAC_Ce_運費收入, _
                                        DB.puACC_InCode_銷售退回, _
                                        by銷退單號, _
                                        CDBL_X(adoReader.Rows(0)("收取退貨運費")).ToString, _
                                        DB.puACC_貸, _
                                        項目說明, _
                                        errMessage) = False Then
                    Err.Description = errMessage
                    Err.Raise(1)
                End If
                總貸 = 總貸 + CDBL_X(adoReader.Rows(0)("收取退貨運費"))
            End If
            ' 折扣金額 has already been sign-flipped in the query, so a discount recorded as negative
            ' on the return becomes a positive credit here.
            If CDBL_X(adoReader.Rows(0)("折扣金額")) <> 0 Then
                ' In mode "A", the per-account discount breakdown stored in TBB009RCT is
                ' preferred.
                If PuC945 = "A" Then '2017 08 03 
                    '確認明細
                    Dim tblRct As DataTable = New DataTable()
                    ' Sum of the breakdown amounts; it must equal 折扣金額 exactly for the breakdown
                    ' to be used.
                    Dim tmp358 As Double = 0
                    S2 = " select * from TBB009RCT "
                    S2 = S2 & String.Format(" where A01={0}", SqlInsert(by銷退單號, False))
                    tblRct = DB.GetDataTable(DB, S2, errMessage)
                    For Each xRow As Object In tblRct.Rows
                        tmp358 = tmp358 + CDBL_X(xRow("C02").ToString)
                    Next
                    ' On a mismatch the breakdown is ignored, and the same points/general split
                    ' used outside mode "A" is applied instead.
                    If tmp358 <> CDBL_X(adoReader.Rows(0)("折扣金額")) Then '2-2
                        Dim tmp抵扣積點 As Double = CDBL_X(adoReader.Rows(0)("折扣金額"))
                        ' Example: discount 300 with points 100 gives a 100 credit to the points
                        ' account and 200 to the general discount account. With points 400, which
                        ' exceeds 300, no points line is written and the whole 300 goes to the
                        ' general discount account.
                        If CDBL_X(adoReader.Rows(0)("折扣積點")) <> 0 And _
                             CDBL_X(adoReader.Rows(0)("折扣金額")) >= CDBL_X(adoReader.Rows(0)("折扣積點")) Then
                            tmp抵扣積點 = tmp抵扣積點 - CDBL_X(adoReader.Rows(0)("折扣積點"))
                            tmpA02 = tmpA02 + 1
                            項目說明 = "銷售單號:" & by銷退單號 & SS & " 抵扣積點歸還"
                            If fun_傳票明細_InUp(DB, tmpA01, CInt(tmpA02.ToString), DB.puAC_Ce_銷貨折扣_抵扣積點, _
                                                    DB.puACC_InCode_銷售退回, by銷退單號, _
                                                    CDBL_X(adoReader.Rows(0)("折扣積點")).ToString, DB.puACC_貸, 項目說明, errMessage) = False Then
                                Err.Description = errMessage
                                Err.Raise(1)
                            End If
                        End If
                        If tmp抵扣積點 <> 0 Then
                            項目說明 = "銷退單號:" & by銷退單號 & SS
                            tmpA02 = tmpA02 + 1
                            If fun_傳票明細_InUp(DB, tmpA01, CInt(tmpA02.ToString), DB.puAC_Ce_銷貨折扣, _
                                                    DB.puACC_InCode_銷售退回, by銷退單號, _
                                                    tmp抵扣積點.ToString, DB.puACC_貸, 項目說明, errMessage) = False Then
                                Err.Description = errMessage
                                Err.Raise(1)
                            End If
                        End If
                        總貸 = 總貸 + CDBL_X(adoReader.Rows(0)("折扣金額")) '2-2 TTT7
                    Else
                        ' Each non-zero breakdown row is credited to the account code in its C01,
                        ' and its C08 text is appended to the description.
                        For Each Yi As Object In tblRct.Rows
                            If CDBL_X(CDBL_X(Yi("C02")).ToString) <> 0 Then
                                項目說明 = "銷退單號:" & by銷退單號 & SS & " " & Trim(Yi("C08").ToString)
                                tmpA02 = tmpA02 + 1
                                If fun_傳票明細_InUp(DB, _
                                                        tmpA01, CInt(tmpA02.ToString), _
                                                        Yi("C01").ToString, _
                                                        DB.puACC_InCode_銷售退回, _
                                                        by銷退單號, _
                                                        CDBL_X(Yi("C02")).ToString, _
                                                        DB.puACC_貸, _
                                                        項目說明, _
                                                        errMessage) = False Then
                                    Err.Description = errMessage
                                    Err.Raise(1)
                                End If
                            End If
                        Next
                        總貸 = 總貸 + CDBL_X(adoReader.Rows(0)("折扣金額")) '2-1 TTT8
                    End If
                Else
                    ' Outside mode "A", the points part is separated out, and only the remainder
                    ' is credited as a general discount.
                    Dim tmp抵扣積點 As Double = CDBL_X(adoReader.Rows(0)("折扣金額"))
                    If CDBL_X(adoReader.Rows(0)("折扣積點")) <> 0 And _
                         CDBL_X(adoReader.Rows(0)("折扣金額")) >= CDBL_X(adoReader.Rows(0)("折扣積點")) Then
                        tmp抵扣積點 = tmp抵扣積點 - CDBL_X(adoReader.Rows(0)("折扣積點"))
                        tmpA02 = tmpA02 + 1
                        項目說明 = "銷售單號:" & by銷退單號 & SS & " 抵扣積點歸還"
                        If fun_傳票明細_InUp(DB, _
                                                tmpA01, _
                                                CInt(tmpA02.ToString), _
                                                DB.puAC_Ce_銷貨折扣_抵扣積點, _
                                                DB.puACC_InCode_銷售退回, _
                                                by銷退單號, _
                                                CDBL_X(adoReader.Rows(0)("折扣積點")).ToString, _
                                                DB.puACC_貸, _
                                                項目說明, _
                                                errMessage) = False Then
                            Err.Description = errMessage
                            Err.Raise(1)
                        End If
                    End If
                    If tmp抵扣積點 <> 0 Then
                        項目說明 = "銷退單號:" & by銷退單號 & SS
                        tmpA02 = tmpA02 + 1
                        If fun_傳票明細_InUp(DB, _
                                                tmpA01, _
                                                CInt(tmpA02.ToString), _
                                                DB.puAC_Ce_銷貨折扣, _
                                                DB.puACC_InCode_銷售退回, _
                                                by銷退單號, _
                                                tmp抵扣積點.ToString, _
                                                DB.puACC_貸, _
                                                項目說明, _
                                                errMessage) = False Then
                            Err.Description = errMessage
                            Err.Raise(1)
                        End If
                    End If
                    總貸 = 總貸 + CDBL_X(adoReader.Rows(0)("折扣金額"))
                End If
            End If
            ' Stored-value amounts (C26+C47+C49) are credited to the stored-value account.
            If CDBL_X(adoReader.Rows(0)("儲值金額")) <> 0 Then
                tmpA02 = tmpA02 + 1
                項目說明 = "銷售單號:" & by銷退單號 & "顧客:" & Trim(adoReader.Rows(0)("顧客名稱"))
                If fun_傳票明細_InUp(DB, _
                                        tmpA01, _
                                        CInt(tmpA02.ToString), _
                                        DB.puAC_Ce_儲值, _
                                        DB.puACC_InCode_銷售退回, _
                                        by銷退單號, _
                                        CDBL_X(adoReader.Rows(0)("儲值金額")).ToString, _
                                        DB.puACC_貸, _
                                        項目說明, _
                                        errMessage) = False Then
                    Err.Description = errMessage
                    Err.Raise(1)
                End If
                總貸 = 總貸 + CDBL_X(adoReader.Rows(0)("儲值金額"))
            End If
            ' The full tax amount is debited to sales tax in either branch. The 營業收入/未稅額
            ' comparison only affects the returned-sales debit above.
            If CDBL_X(adoReader.Rows(0)("稅額")) <> 0 Then
                If CDBL_X(adoReader.Rows(0)("營業收入")) = CDBL_X(adoReader.Rows(0)("未稅額")) Then

                    tmpA02 = tmpA02 + 1
                    項目說明 = "銷退單號:" & by銷退單號
                    If fun_傳票明細_InUp(DB, _
                                            tmpA01, _
                                            CInt(tmpA02.ToString), _
                                            DB.puAC_Ce_營業稅額, _
                                            DB.puACC_InCode_銷售退回, _
                                            by銷退單號, _
                                            CDBL_X(adoReader.Rows(0)("稅額")).ToString, _
                                            DB.puACC_借, _
                                            項目說明, _
                                            errMessage) = False Then
                        Err.Description = errMessage
                        Err.Raise(1)
                    End If
                    總借 = 總借 + CDBL_X(adoReader.Rows(0)("稅額"))
                Else
                    tmpA02 = tmpA02 + 1
                    項目說明 = "銷退單號:" & by銷退單號
                    If fun_傳票明細_InUp(DB, _
                                            tmpA01, _
                                            CInt(tmpA02.ToString), _
                                            DB.puAC_Ce_營業稅額, _
                                            DB.puACC_InCode_銷售退回, _
                                            by銷退單號, _
                                            CDBL_X(adoReader.Rows(0)("稅額")).ToString, _
                                            DB.puACC_借, _
                                            項目說明, _
                                            errMessage) = False Then
                        Err.Description = errMessage
                        Err.Raise(1)
                    End If
                    總借 = 總借 + CDBL_X(adoReader.Rows(0)("稅額"))
                End If
            End If
            ' Stored value the customer used on the sale is credited back to the same stored-value
            ' account.
            If CDBL_X(adoReader.Rows(0)("抵扣儲值")) <> 0 Then
                tmpA02 = tmpA02 + 1
                項目說明 = "銷退單號:" & by銷退單號 & SS
                If fun_傳票明細_InUp(DB, _
                                        tmpA01, _
                                        CInt(tmpA02.ToString), _
                                        DB.puAC_Ce_儲值, _
                                        DB.puACC_InCode_銷售退回, _
                                        by銷退單號, _
                                        CDBL_X(adoReader.Rows(0)("抵扣儲值")).ToString, _
                                        DB.puACC_貸, _
                                        項目說明, _
                                        errMessage) = False Then
                    Err.Description = errMessage
                    Err.Raise(1)
                End If
                總貸 = 總貸 + CDBL_X(adoReader.Rows(0)("抵扣儲值"))
            End If
            ' Only a debit surplus produces a balancing credit to the payable account. Example:
            ' debits 1000 + 50 tax and credits 0 give a 1050 payable line. When credits are equal
            ' or larger, no balancing line is added.
            If 總借 - 總貸 > 0 Then
                tmpA02 = tmpA02 + 1
                項目說明 = "銷退單號:" & by銷退單號 & SS
                If fun_傳票明細_InUp(DB, _
                                        tmpA01, _
                                        CInt(tmpA02.ToString), _
                                        AdoConn1.puAC_Ce_應付帳款, _
                                        DB.puACC_InCode_銷售退回, _
                                        by銷退單號, _
                                        (總借 - 總貸).ToString, _
                                        DB.puACC_貸, _
                                        項目說明, _
                                        errMessage) = False Then
                    Err.Description = errMessage
                    Err.Raise(1)
                End If
            End If
            ' The voucher number is published only after every line succeeds; failures leave it as
            ' the empty string set at entry.
            ref傳票編碼 = tmpA01
        Catch ex As Exception
            ' The message comes from Err.Description, which the failing step set just before
            ' raising.
            errMessage = Err.Description
            Return False
        End Try
        Return True
    End Function

End Module
