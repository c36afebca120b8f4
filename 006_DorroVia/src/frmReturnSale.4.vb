' Saves a sales-return record from this form, inserting a new one when myDataFlag is 1 and
' rewriting an existing one when it is 2. The click handler first validates dates, amounts, point
' fields, the referenced original sale and the freight code, and raises the first failure (or all
' collected field messages) as a VB error. It then opens one transaction on AdoConn1, calls stock,
' consumption, point, voucher and payment helpers around the header write, and creates
' cash-payment or receivable-offset documents depending on the original sale's outstanding
' balance. For new returns it can also drive a card terminal refund and door_pay before
' committing. On success it reloads mydt1, repositions the binding source and refreshes the
' screen; any error rolls back, is shown in a message box, and the Finally block updates the
' refund label LabC37.
Imports System.Data.SqlClient
Imports EZInvoice
Imports EZTSlogic.clsApp
Imports EZTSlogic.clsApp2
Imports EZTSlogic.clsAppDef
Imports EZTSlogic.clsAppDef2
Imports EZTSlogic.clsInvoice
Imports EZTSlogic.clsInvoice.clsApp_Invoice
Imports EZTSlogic.clsInvoice.clsEInvSDK
Imports EZTSlogic.clsInvoice.clsWebAPI
Imports ShopeeSdkV2.Api
Imports ShopeeSdkV2.Model
Imports SYRALIA
Imports System.Web.Script.Serialization
Imports System.Text
Imports MySharpZip.Zip
Imports EZTSlogic.clsAppAPI
Imports MessagingToolkit.QRCode.Codec
Imports EZTSlogic.clsApp4

Partial Public Class frmReturnSale
    Inherits System.Windows.Forms.Form

#Region "按鈕"

    '-----------------
    '執行|修改
    '-----------------
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Dim ReturnS As String '執行後回傳字串
        Dim SQLs As String '執行的SQL字串
        Dim ReturnStr As String = "" '執行後回傳字串
        Dim buf As String
        Dim bufAE As String = ""
        ' sb is reused to build the two receivable queries and is cleared between them so each
        ' query starts from an empty buffer.
        Dim sb As New System.Text.StringBuilder
        Dim bool As Boolean = False
        ' ACC_InCode is filled by pri_RtoPOPI and later handed to fun_SalesUnToAllocation when
        ' that call also set bool to True.
        Dim ACC_InCode As String = ""
        Dim dt_TBB009R As New DataTable
        Dim ErrStr As String = ""
        ' ChackTBB075 holds the customer stored on the saved return before it is overwritten, so a
        ' changed customer can still have its classification refreshed afterwards.
        Dim ChackTBB075 As String = ""
        ' The ledger value is read once here and reused for the close-date check, the field
        ' checks, the shift check and both header writes, so all of them see the same value.
        Dim C43 As String = Trim(ComboC43.SelectedValue) ' 一進來存放勾選的帳本，返回銷售出貨讀取資料時使用


        ' Each validation failure sets Err.Description and calls Err.Raise, which jumps to the
        ' outer Catch; the text shown to the user is the description set just before the raise.
        Try

            ' A new record shows placeholder text in the number box until NumberMY assigns the
            ' real number inside the transaction.
            If myDataFlag = 1 Then
                TxtA01.Text = "自動編號"
            End If
            '打開進度條視窗
            Call sub_FormLoadMose(True)

            ' ChackDataDelete returns an empty string when saving may continue; any other text
            ' becomes the error message.
            ReturnS = ChackDataDelete(True)
            If Trim(ReturnS) <> "" Then
                Err.Description = ReturnS
                Err.Raise(1)
            End If

            '檢查是否為關閉日期
            If CheckCloseDate(C43, TxtC01.Text, ReturnS, "") = False Then
                Err.Description = ReturnS
                Err.Raise(1)
            End If

            '所有小記檢查
            DataGridView2.EndEdit()
            ' When CKB is false, SamMoney recalculates the totals and CKB is tested again, so only
            ' a mismatch that survives recalculation raises the total-versus-accounts message.
            If CKB() = False Then
                SamMoney(True, True, True)
            End If

            '檢查流程 開始
            '金額加總檢查
            If CKB() = False Then
                Err.Description = "畫面右下方金額總計與各金流帳戶金額不符" & strNewLine & strNewLine & "請檢查是否有輸入金額錯誤。"
                Err.Raise(1)
                '檢查流程 結束

            End If

            ' C15 is converted with CDBL_X before the sign test, so the check is numeric rather
            ' than textual.
            If CDBL_X(TxtC15.Text) < 0 Then
                Err.Description = "總計金額不可為負數。" & vbCrLf2 & "請修正後再更新一次!!"
                Err.Raise(1)
            End If
            '檢查金額
            If IsNumeric(TxtC13.Text) Then
                ' This check runs only when C13 parses as a number, and its message is appended to
                ' ReturnS instead of being raised at once.
                If CDbl(TxtC13.Text) < 0 Then
                    ReturnS = ReturnS & "錯誤!!現金金額必須大於 0 " & strNewLine
                End If
            End If

            ' For LabelC46 00004, any of C12, C13 or C37 whose text is not exactly "0" adds an
            ' error; the comparison is on text, not on the numeric value.
            If LabelC46.Text.Trim = "00004" Then
                '準備寄銷
                If ((TxtC12.Text <> "0") Or (TxtC13.Text <> "0") Or (TxtC37.Text <> "0")) Then
                    ReturnS = ReturnS & "錯誤!!退至儲值,請在重新點選一次。"
                End If
            End If

            ' Each Chack call returns text for a failed field and an empty string otherwise, so
            ' ReturnS stays empty only if every field and the earlier cash and 00004 checks
            ' passed; all collected messages are then raised together.
            ReturnS = ReturnS & ChackDay(TxtC01.Text, "日期", True)
            ReturnS = ReturnS & ChackData(TxtC03.Text, "備註", 3000, False)
            ReturnS = ReturnS & ChackData(ComboC05.SelectedValue, "打單人員", ItemColC08, True)
            ReturnS = ReturnS & ChackNumeric(TxtC26.Text, "儲值", ItemColC08, False)
            ReturnS = ReturnS & ChackData(C43, "據點", 5, True)
            If ReturnS <> "" Then
                Err.Description = ReturnS
                Err.Raise(1)
            End If

            ' pub_C24_1 receives a value from Pro_chackCash and is copied into TxtC24, which both
            ' header writes store as C24.
            Dim pub_C24_1 As String

            ' Without a customer in C04, any nonzero C63, C55 or C70 is rejected because points
            ' cannot be moved; with a customer, each of the three must be zero or positive.
            If Trim(TxtC04.Text) = "" Then
                If CDBL_X(txtC63.Text) <> 0 Then
                    ReturnS = "歸還積點，請先選擇顧客，才可歸還積點"
                    Err.Description = ReturnS
                    Err.Raise(1)
                End If
                If CDBL_X(txtC55.Text) <> 0 Then
                    ReturnS = "扣除積點，請先選擇顧客，才可扣除積點"
                    Err.Description = ReturnS
                    Err.Raise(1)
                End If
                If CDBL_X(txtC70.Text) <> 0 Then
                    ReturnS = "歸還積點，請先選擇顧客，才可歸還積點"
                    Err.Description = ReturnS
                    Err.Raise(1)
                End If
            Else
                If CDBL_X(txtC63.Text) < 0 Then
                    ReturnS = "歸還積點，不可輸入負數!!"
                    Err.Description = ReturnS
                    Err.Raise(1)
                End If

                If CDBL_X(txtC55.Text) < 0 Then
                    ReturnS = "扣除積點，不可輸入負數!!"
                    Err.Description = ReturnS
                    Err.Raise(1)
                End If

                If CDBL_X(txtC70.Text) < 0 Then
                    ReturnS = "歸還積點，不可輸入負數!!"
                    Err.Description = ReturnS
                    Err.Raise(1)
                End If

                ' The cap on returned points applies only while txtC70 is visible and an original
                ' sale is given.
                If txtC70.Visible Then
                    If CDBL_X(txtC70.Text) <> 0 And Trim(TxtC33.Text) <> "" Then
                        ' The original sale's C70 is read so the points returned here cannot
                        ' exceed it; for example a sale holding 50 accepts 50 but rejects 60.
                        Dim tmp2 As String = AdoConn1.GetData(AdoConn1, "select C70 from TBB009 where A01=" & SqlInsert(TxtC33.Text, False), False)

                        If CDBL_X(txtC70.Text) > CDBL_X(tmp2) Then
                            Err.Description = "銷售單號:" & TxtC33.Text & ",獲得積點:" & tmp2 & vbCrLf2 & "歸還積點:不可超過原始銷售單。"
                            Err.Raise(1)
                        End If
                    End If

                End If

            End If

            ' C63 is compared with the absolute value of C35; for example C63 = 30 against C35 =
            ' -20 fails because 30 is more than 20.
            If CDBL_X(txtC63.Text) > Math.Abs(CDBL_X(TxtC35.Text)) Then
                ReturnS = "資料計算發生異常!!請關閉畫面再重新開啟一次。"
                Err.Description = ReturnS
                Err.Raise(1)
            End If

            ' The loop exits after its first pass, so only the first discount row with SC09 = 'A'
            ' is compared with C63; when no such row exists the check is skipped.
            For Each dr As DataRow In mydt_折扣費用.Select("SC09='A'")
                If CDBL_X(txtC63.Text) <> CDBL_X(dr("SC02")) Then
                    Err.Description = "歸還積點異常!!請重新點選一次【歸還積點】" & vbCrLf2 & "在執行一次。"
                    Err.Raise(1)
                End If
                Exit For
            Next

            ' pub_C24_1 is cleared so Pro_chackCash fills it from scratch; on failure ReturnS
            ' carries its message, and open_cus is the flag later tested in the outer Catch to
            ' open the customer window.
            pub_C24_1 = ""
            If Pro_chackCash(AdoConn1, TxtC04.Text, TxtC14.Text, pub_C24_1, TxtC25.Text, TxtC26.Text, "0", "0", ReturnS, True, open_cus) = False Then
                Err.Description = ReturnS
                Err.Raise(1)
            End If


            ' The value from Pro_chackCash is shown in TxtC24 before the writes read it from
            ' there.
            TxtC24.Text = pub_C24_1


            ' With an original sale number, it must exist in TBB009; then any other return that
            ' already points to the same sale triggers a yes/no warning, and answering No cancels
            ' the save.
            If TxtC33.Text.Trim <> "" Then
                SQLs = string.Format(" select A01 from TBB009 where A01={0}", SqlInsert(TxtC33.Text, False))
                If Fun_GetData(AdoConn1, SQLs, False).Trim = "" Then
                    Err.Description = "錯誤!!無此銷售單號。"
                    Err.Raise(1)
                End If
                Dim dtfw As New DataTable

                ' A new return searches all TBB009R rows with this C33, while an edit also
                ' excludes its own A01 so the record being changed does not warn about itself.
                If myDataFlag = 1 Then
                    '應該是新增功能用的
                    SQLs = string.Format(" select A01 from TBB009R where C33={0} ", SqlInsert(TxtC33.Text, False))
                    dtfw = AdoConn1.GetDataTable(AdoConn1, SQLs, ErrStr)
                    If ErrStr.Trim <> "" Then
                        Err.Description = ErrStr
                        Err.Raise(1)
                    End If
                    If dtfw.Rows.Count >= 1 Then
                        If MsgBox_fw(fw("警告!!此銷售單號,已有退貨單") & vbCrLf2 & fw("單號:") & dtfw.Rows(0)("A01") & vbCrLf2 & fw("，是否再次退貨!!"), MsgBoxStyle.YesNo, "") = MsgBoxResult.No Then
                            Err.Description = "取消退貨!! "
                            Err.Raise(1)
                        End If
                    End If
                Else
                    '應該是修改功能用的
                    SQLs = string.Format(" select A01 from TBB009R where C33={0} ", SqlInsert(TxtC33.Text, False))
                    SQLs = SQLs & string.Format(" and A01<>{0}", SqlInsert(TxtA01.Text, False))
                    dtfw = AdoConn1.GetDataTable(AdoConn1, SQLs, ErrStr)
                    If ErrStr.Trim <> "" Then
                        Err.Description = ErrStr
                        Err.Raise(1)
                    End If
                    If dtfw.Rows.Count >= 1 Then
                        If MsgBox_fw(fw("警告!!此銷售單號,已有退貨單") & vbCrLf2 & fw("單號:") & dtfw.Rows(0)("A01") & vbCrLf2 & fw("，是否再次退貨!!"), MsgBoxStyle.YesNo, "") = MsgBoxResult.No Then
                            Err.Description = "取消退貨!! "
                            Err.Raise(1)
                        End If
                    End If
                End If
                dtfw.Clear()
                dtfw.Reset()
            End If

            ' With a freight code, the pair C39 and C42 must exist as A01 and A02 in TBA104;
            ' without one, a nonzero shipping cost in C51 still needs a logistics code in C42.
            If TxtC39.Text.Trim <> "" Then
                SQLs = " Select A01 from TBA104 where A01={0} and A02={1}"
                SQLs = string.Format(SQLs, SqlInsert(TxtC39.Text, False), SqlInsert(TxtC42.Text, False))
                If Fun_GetData(AdoConn1, SQLs, False).Trim = "" Then
                    Err.Description = "貨運行錯誤!!請重新點選。" + vbCrLf + vbCrLf + "無此貨運碼" + TxtC39.Text
                    Err.Raise(1)
                End If
            Else
                ' The shipping-cost check is skipped when C51 is not numeric.
                If IsNumeric(TxtC51.Text) Then
                    If Convert.ToDouble(TxtC51.Text) <> 0 Then
                        If TxtC42.Text.Trim = "" Then
                            Err.Description = "運費支出,有金額." + vbCrLf + vbCrLf + "請選擇物流代碼."
                            Err.Raise(1)
                        End If
                    End If
                End If
            End If

            ' bufAE is A for a new record and becomes E in the update branch; CostAvg1 receives it
            ' later.
            If myDataFlag = 1 Then
                bufAE = "A"
            End If

            '檢查退至庫存鈕,計算保留庫存
            Dim buf2 As String = ""
            ' pri_RtoPOPI runs only for returns tied to a sale; it sets bool, ACC_InCode and buf2,
            ' and buf2 is saved as C53 in both header writes.
            If TxtC33.Text.Trim <> "" Then
                If pri_RtoPOPI(bool, ACC_InCode, buf2, ErrStr) = False Then
                    Err.Description = ErrStr
                    Err.Raise(1)
                End If
            End If

            '庫存計算
            SQLs = ""

            ' UserSerial_DtlStr is the shared error-text holder for most helpers below; each
            ' failed helper's text in it is raised as the message.
            Dim UserSerial_DtlStr As String = ""

            ' Everything up to the commit runs inside one transaction on AdoConn1.objCmd, so a
            ' raise anywhere in this block rolls back all writes, including the header insert or
            ' update.
            Try
                'BEGIN TRANSACTION
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()


                ' With PuC751 set to B, the customer currently saved on this return is read before
                ' the update can overwrite it.
                If PuC751.Trim = "B" Then

                    SQLs = "select C04 from TBB009R where A01=" & SqlInsert(TxtA01.Text, False)
                    ChackTBB075 = AdoConn1.GetData(AdoConn1, SQLs, False)

                End If
                ' Several helpers here have counterparts after the header write with the opposite
                ' sign or flag: consumption 1 then -1, points 1 then -1, and the TBB153 and TBB152
                ' calls with True then False. The order of each pair around the header write must
                ' be kept.
                If fun_customerConsumption(AdoConn1, "TBB009R", TxtA01.Text, ComboA02.SelectedValue, 1, ErrStr) = False Then
                    Err.Description = ErrStr
                    Err.Raise(1)
                End If

                ' Stock detail for this return is processed with sign -1 before DtillUpdate saves
                ' the detail again after the header write.
                If fun_whstock(AdoConn1, "TBB011R", "TBB011R", True, -1, TxtA01.Text, ComboA02.SelectedValue, ErrStr) = False Then
                    Err.Description = ErrStr
                    Err.Raise(1)
                End If
                ' The serial-number detail is handled with the same -1 sign, using the return date
                ' C01; its failure text comes back in UserSerial_DtlStr.
                If fun_whstock_GS(AdoConn1, "TBB011RGS", "TBB011RGS", TxtC01.Text, -1, TxtA01.Text, UserSerial_DtlStr) = False Then
                    Err.Description = UserSerial_DtlStr
                    Err.Raise(1)
                End If
                '20240307 修改為使用單借單貸，在TBB153動作
                Dim packageMark As Decimal = 0
                ' fun_customerCardChange is called with -1 and False before the header write;
                ' packageMark is passed in as 0.
                If fun_customerCardChange(AdoConn1, "TBB009R", TxtA01.Text, ComboA02.SelectedValue, -1, False, packageMark, ErrStr) = False Then
                    Err.Description = ErrStr
                    Err.Raise(1)
                End If

                ' This TBB153 call passes amount 0 with flag True; the matching call after the
                ' write passes the deducted points in txtC55 with False.
                If fun_ADEDDD_TBB153(AdoConn1, TxtA01.Text, TxtC01.Text, TxtC04.Text, "0", pub_TBB152_來源_銷退, True, UserSerial_DtlStr) = False Then
                    Err.Description = UserSerial_DtlStr
                    Err.Raise(1)
                End If

                ' 顧客票券的回復要再餘額歸零後，因為先有在TBB152扣1
                fun_AD_TBB152(AdoConn1, TxtA01.Text, TxtC01.Text, TxtC04.Text, "0", pub_TBB152_來源_銷退, True)

                ' Points are adjusted with sign 1 here, before the call with -1 that follows the
                ' new header write.
                If fun_cust_Points_addEdit(AdoConn1, "TBB009R", TxtA01.Text, 1, UserSerial_DtlStr) = False Then
                    Err.Description = UserSerial_DtlStr
                    Err.Raise(1)
                End If

                ' For each detail line of this return whose header has an original sale, the
                ' matching TBB115Item row (A01 equal to the sale number, C02 equal to the detail
                ' C01) gets an empty C14. On a new return TxtA01 still holds the placeholder text,
                ' so the join matches no rows.
                SQLs = " select a.C01,b.C33 from TBB011R a inner join TBB009R b on a.A01=b.A01 "
                SQLs &= String.Format("where a.A01={0} and b.C33<>''", SqlInsert(TxtA01.Text, False))
                AdoConn1.objCmd.CommandText = SQLs
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(dt_TBB009R)
                For i As Integer = 0 To dt_TBB009R.Rows.Count - 1
                    SQLs = "Update TBB115Item set C14='' "
                    SQLs = SQLs & String.Format(" where A01={0}", SqlInsert(dt_TBB009R.Rows(i)("C33"), False))
                    SQLs = SQLs & String.Format(" and C02={0}", SqlInsert(dt_TBB009R.Rows(i)("C01"), False))
                    AdoConn1.objCmd.CommandText = SQLs
                    AdoConn1.objCmd.ExecuteNonQuery()
                Next
                dt_TBB009R.Clear()
                dt_TBB009R.Reset()

                ' Vouchers already booked for this return under puACC_InCode_銷售退回 are deleted
                ' here, and fun_傳票_營業退回_Add books them again after the header and detail are
                ' written.
                If fun_傳票_Del(AdoConn1, AdoConn1.puACC_InCode_銷售退回, TxtA01.Text, UserSerial_DtlStr) = False Then
                    Err.Description = UserSerial_DtlStr
                    Err.Raise(1)
                End If

                '取消請款單
                If fun_auto_請款單_刪除(AdoConn1, "", TxtA01.Text, UserSerial_DtlStr) = False Then
                    Err.Description = UserSerial_DtlStr
                    Err.Raise(1)
                End If

                '刪除零用金單據
                If fun_auto_零用金_刪除(AdoConn1, "", TxtA01.Text, UserSerial_DtlStr) = False Then
                    Err.Description = UserSerial_DtlStr
                    Err.Raise(1)
                End If
                '------------------------------------
                If myDataFlag = 1 Then

                    ' The real number is generated from the date C01 inside the transaction and
                    ' written back to TxtA01, so every later helper and the reload use it.
                    buf = NumberMY(AdoConn1, "TBB009R", "A01", TxtC01.Text, False)
                    TxtA01.Text = buf

                    ' 【客戶】視窗：數種視窗於交班後，應改動
                    Dim C01 As String = TxtC01.Text
                    ' TIME is taken as hours and minutes and stored in the insert next to C01.
                    Dim TIME As String = Format(TimeOfDay, "HH:mm")

                    ' C01 is passed as a variable and copied back to TxtC01 afterwards, so
                    ' whatever date the shift check leaves in it is the date saved.
                    fun_Cast_交接班檢查(AdoConn1, C43, C01, TIME)
                    TxtC01.Text = C01


                    ' The insert names no columns, so every value must stay in TBB009R column
                    ' order; SqlInsert gets True for amount fields and numeric placeholders and
                    ' False for text fields.
                    SQLs = " insert into TBB009R values ("
                    SQLs = SQLs & SqlInsert(buf, False) & ","
                    ' A02 is written as A for new records, while the update sets A02 from
                    ' ComboA02.
                    SQLs = SQLs & SqlInsert("A", False) & ","

                    SQLs = SQLs & SqlInsert(TxtC01.Text, False) & ","
                    SQLs = SQLs & SqlInsert(TIME, False) & ","
                    SQLs = SQLs & SqlInsert(TxtC03.Text, False) & ","
                    SQLs = SQLs & SqlInsert(TxtC04.Text, False) & ","
                    SQLs = SQLs & SqlInsert(ComboC05.SelectedValue, False) & ","
                    SQLs = SQLs & SqlInsert(TxtC10.Text, True) & ","
                    SQLs = SQLs & SqlInsert(TxtC11.Text, True) & ","
                    SQLs = SQLs & SqlInsert(TxtC12.Text, True) & ","
                    SQLs = SQLs & SqlInsert(TxtC13.Text, True) & ","
                    SQLs = SQLs & SqlInsert(TxtC14.Text, True) & ","
                    SQLs = SQLs & SqlInsert(TxtC15.Text, True) & ","

                    ' strUserName fills the slot that the update branch names C23, so both paths
                    ' record the current user.
                    SQLs = SQLs & SqlInsert(strUserName, False) & ","
                    SQLs = SQLs & SqlInsert(TxtC24.Text, False) & ","
                    SQLs = SQLs & SqlInsert(TxtC25.Text, True) & ","
                    SQLs = SQLs & SqlInsert(TxtC26.Text, True) & ","
                    SQLs = SQLs & SqlInsert("", False) & ","
                    SQLs = SQLs & SqlInsert(0, True) & ","
                    SQLs = SQLs & SqlInsert(Txttax1.Text, True) & ","
                    SQLs = SQLs & SqlInsert(Txttax2.Text, True) & ","
                    ' C33 is the original sale number that links this return to TBB009 for the
                    ' checks above and the receivable logic below.
                    SQLs = SQLs & SqlInsert(TxtC33.Text, False) & ","
                    SQLs = SQLs & SqlInsert("", False) & ","
                    SQLs = SQLs & SqlInsert(TxtC35.Text, True) & ","
                    SQLs = SQLs & SqlInsert(TxtC36.Text, True) & ","
                    SQLs = SQLs & SqlInsert(TxtC37.Text, True) & ","
                    SQLs = SQLs & SqlInsert("0", True) & ","
                    SQLs = SQLs & String.Format("{0},", SqlInsert(TxtC39.Text, False))
                    SQLs = SQLs & String.Format("{0},", SqlInsert(TxtC40.Text, False))
                    SQLs = SQLs & String.Format("{0},", SqlInsert("0", True))
                    SQLs = SQLs & String.Format("{0},", SqlInsert(TxtC42.Text, False))
                    SQLs = SQLs & String.Format("{0},", SqlInsert(C43, False))
                    SQLs = SQLs & String.Format("{0},", SqlInsert(TxtC44.Text, False))
                    SQLs = SQLs & String.Format("{0},", SqlInsert("", False))

                    ' An empty LabelC46 is saved as 00003 on insert; the update branch writes
                    ' LabelC46 without this default.
                    If LabelC46.Text = "" Then LabelC46.Text = "00003"
                    SQLs = SQLs & String.Format("{0},", SqlInsert(LabelC46.Text & "", False))

                    SQLs = SQLs & String.Format("{0},", SqlInsert("0", True))
                    SQLs = SQLs & String.Format("{0},", SqlInsert("0", True))
                    SQLs = SQLs & String.Format("{0},", SqlInsert("0", True))
                    SQLs = SQLs & String.Format("{0},", SqlInsert("", False))
                    SQLs = SQLs & String.Format("{0},", SqlInsert(TxtC51.Text, True))
                    SQLs = SQLs & String.Format("{0},", SqlInsert(TxtC52.Text, True))
                    ' buf2 from pri_RtoPOPI fills the slot that the update names C53.
                    SQLs = SQLs & String.Format("{0},", SqlInsert(buf2, False))
                    SQLs = SQLs & String.Format("{0},", SqlInsert("", False))
                    SQLs = SQLs & String.Format("{0},", SqlInsert(txtC55.Text, True))

                    SQLs = SQLs & String.Format("{0},", SqlInsert("", False))
                    SQLs = SQLs & String.Format("{0},", SqlInsert("", False))
                    SQLs = SQLs & String.Format("{0},", SqlInsert("", False))
                    SQLs = SQLs & String.Format("{0},", SqlInsert("", False))

                    SQLs = SQLs & String.Format("{0},", SqlInsert("0", True))
                    SQLs = SQLs & String.Format("{0},", SqlInsert("0", True))
                    SQLs = SQLs & String.Format("{0},", SqlInsert("0", True))
                    SQLs = SQLs & String.Format("{0},", SqlInsert(txtC63.Text, True))

                    SQLs = SQLs & String.Format("{0},", SqlInsert("", False))
                    SQLs = SQLs & String.Format("{0},", SqlInsert("", False))
                    SQLs = SQLs & String.Format("{0},", SqlInsert("", False))
                    SQLs = SQLs & String.Format("{0},", SqlInsert("", False))
                    SQLs = SQLs & String.Format("{0},", SqlInsert("", False))
                    SQLs = SQLs & String.Format("{0},", SqlInsert("", False))
                    SQLs = SQLs & String.Format("{0},", SqlInsert(txtC70.Text, True))
                    SQLs = SQLs & String.Format("{0}", SqlInsert("0", True))
                    SQLs = SQLs & String.Format(",{0}", SqlInsert("0", True))
                    SQLs = SQLs & String.Format(",{0}", SqlInsert("0", True))
                    SQLs = SQLs & String.Format(",{0}", SqlInsert("0", True))
                    SQLs = SQLs & String.Format(",{0}", SqlInsert("0", True))
                    SQLs = SQLs & String.Format(",{0}", SqlInsert("0", True))
                    SQLs = SQLs & String.Format(",{0}", SqlInsert("", False))
                    SQLs = SQLs & String.Format(",{0}", SqlInsert("", False))
                    SQLs = SQLs & String.Format(",{0}", SqlInsert("", False))
                    SQLs = SQLs & String.Format(",{0}", SqlInsert("", False))
                    SQLs = SQLs & ")"

                    AdoConn1.objCmd.CommandText = SQLs
                    AdoConn1.objCmd.ExecuteNonQuery()
                End If

                '修改
                If myDataFlag = 2 Then

                    ' Only the editable header fields are rewritten here; slots that the insert
                    ' fills with fixed values are left as they are.
                    bufAE = "E"

                    SQLs = " Update TBB009R set C03=" & SqlInsert(TxtC03.Text, False) & ","
                    SQLs = SQLs & "A02=" & SqlInsert(ComboA02.SelectedValue, False) & ","
                    SQLs = SQLs & "C01=" & SqlInsert(TxtC01.Text, False) & ","
                    SQLs = SQLs & "C04=" & SqlInsert(TxtC04.Text, False) & ","
                    SQLs = SQLs & "C05=" & SqlInsert(ComboC05.SelectedValue, False) & ","
                    SQLs = SQLs & "C10=" & SqlInsert(TxtC10.Text, True) & ","
                    SQLs = SQLs & "C11=" & SqlInsert(TxtC11.Text, True) & ","
                    SQLs = SQLs & "C12=" & SqlInsert(TxtC12.Text, True) & ","
                    SQLs = SQLs & "C13=" & SqlInsert(TxtC13.Text, True) & ","
                    SQLs = SQLs & "C14=" & SqlInsert(TxtC14.Text, True) & ","
                    SQLs = SQLs & "C15=" & SqlInsert(TxtC15.Text, True) & ","

                    SQLs = SQLs & "C23=" & SqlInsert(strUserName, False) & ","
                    SQLs = SQLs & "C24=" & SqlInsert(TxtC24.Text, False) & ","
                    SQLs = SQLs & "C25=" & SqlInsert(TxtC25.Text, True) & ","
                    SQLs = SQLs & "C26=" & SqlInsert(TxtC26.Text, True) & ","
                    SQLs = SQLs & "C31=" & SqlInsert(Txttax1.Text, True) & ","
                    SQLs = SQLs & "C32=" & SqlInsert(Txttax2.Text, True) & ","
                    SQLs = SQLs & "C35=" & SqlInsert(TxtC35.Text, True) & ","
                    SQLs = SQLs & "C36=" & SqlInsert(TxtC36.Text, True) & ","
                    SQLs = SQLs & "C33=" & SqlInsert(TxtC33.Text, False) & ","
                    SQLs = SQLs & "C37=" & SqlInsert(TxtC37.Text, True) & ","
                    SQLs = SQLs & String.Format("C39={0},", SqlInsert(TxtC39.Text, False))
                    SQLs = SQLs & String.Format("C40={0},", SqlInsert(TxtC40.Text, False))
                    SQLs = SQLs & String.Format("C42={0},", SqlInsert(TxtC42.Text, False))
                    SQLs = SQLs & String.Format("C43={0},", SqlInsert(C43, False))
                    SQLs = SQLs & String.Format("C46={0},", SqlInsert(LabelC46.Text & "", False))
                    SQLs = SQLs & String.Format("C51={0},", SqlInsert(TxtC51.Text & "", True))
                    SQLs = SQLs & String.Format("C52={0},", SqlInsert(TxtC52.Text & "", True))
                    SQLs = SQLs & String.Format("C53={0},", SqlInsert(buf2, False))
                    SQLs = SQLs & String.Format("C55={0},", SqlInsert(txtC55.Text & "", True))
                    SQLs = SQLs & String.Format("C63={0},", SqlInsert(txtC63.Text & "", True))
                    SQLs = SQLs & String.Format("C70={0}", SqlInsert(txtC70.Text & "", True))

                    ' The row is matched on A01 together with the A02 currently selected in
                    ' ComboA02.
                    SQLs = SQLs & " Where A01=" & SqlInsert(TxtA01.Text, False) & " and A02=" & SqlInsert(ComboA02.SelectedValue, False)

                    AdoConn1.objCmd.CommandText = SQLs
                    AdoConn1.objCmd.ExecuteNonQuery()
                End If

                '庫存計算
                DtillUpdate(AdoConn1, ReturnStr, C43)

                '- ADD 總額折扣 AND 費用檔異動  SQL 修改資料  START
                If pri_總額折扣_費用檔異動(AdoConn1, UserSerial_DtlStr) = False Then
                    Err.Description = UserSerial_DtlStr
                    Err.Raise(1)
                End If

                ' Consumption is applied with -1 only when a customer is set, while the earlier
                ' call with 1 runs whether or not C04 is empty.
                If Trim(TxtC04.Text) <> "" Then
                    If fun_customerConsumption(AdoConn1, "TBB009R", TxtA01.Text, ComboA02.SelectedValue, -1, ErrStr) = False Then
                        Err.Description = ErrStr
                        Err.Raise(1)
                    End If
                End If

                ' The TBB152 call receives yesterday's date formatted with the invariant culture,
                ' so the string is yyyy/MM/dd regardless of the computer's regional settings.
                Dim dd As Date = Date.Now
                dd = dd.AddDays(-1)
                Dim _YMD As String = dd.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)

                fun_AD_TBB152(AdoConn1, TxtA01.Text, _YMD, TxtC04.Text, txtC70.Text, pub_TBB152_來源_銷退, False)

                ' TBB153 is now given the deducted points from txtC55 with flag False, after the
                ' earlier call with 0 and True.
                If fun_ADEDDD_TBB153(AdoConn1, TxtA01.Text, TxtC01.Text, TxtC04.Text, txtC55.Text, pub_TBB152_來源_銷退, False, UserSerial_DtlStr) = False Then
                    Err.Description = UserSerial_DtlStr
                    Err.Raise(1)
                End If

                If fun_cust_Points_addEdit(AdoConn1, "TBB009R", TxtA01.Text, -1, UserSerial_DtlStr) = False Then
                    Err.Description = UserSerial_DtlStr
                    Err.Raise(1)
                End If


                ' The current customer's classification is copied to TBB009R; if the customer
                ' saved before this edit differs, compared trimmed and case-insensitively, that
                ' customer is refreshed too.
                Pub_CustomerTypeEdit(AdoConn1, TxtC04.Text, "TBB009R", "")
                '客戶從TBB009移轉最新客戶分類到TBB009R，並且異動單身金額
                If ChackTBB075.Trim.ToLower <> TxtC04.Text.Trim.ToLower Then
                    If ChackTBB075.Trim <> "" Then
                        Pub_CustomerTypeEdit(AdoConn1, ChackTBB075, "TBB009R", "")
                    End If
                End If

                Dim TBA037C12 As String = ""

                '傳票從Update Function移至Add Function
                'AA001.銷售 -> AA004.銷售成本
                'AA001.銷售 -> AA002.銷項稅額
                'AA001.銷售 -> AA003.應收帳款
                If fun_傳票_營業退回_Add(AdoConn1, TxtA01.Text, TBA037C12, UserSerial_DtlStr) = False Then
                    Err.Description = UserSerial_DtlStr
                    Err.Raise(1)
                End If

                '- ADD 總額折扣 AND 費用檔異動  SQL 修改資料  END

                '支付貨運行異動
                If fun_支付貨運行_退貨(AdoConn1, TxtA01.Text, UserSerial_DtlStr) = False Then
                    Err.Description = UserSerial_DtlStr
                    Err.Raise(1)
                End If

                '產生現金付款單
                Dim sql_pay_hand As String = ""
                ' The PRO helpers return the new payment or offset document number in these
                ' variables and their error text in sql_pay_hand; the number is then passed to the
                ' matching voucher helper.
                Dim sql_pay_ACC_InCode_MONEY As String = ""
                Dim sql_pay_ACC_InCode_PAY As String = ""
                ' Without an original sale, a cash-payment document and its voucher are made only
                ' when CheckBoxPAY1 is visible and checked.
                If TxtC33.Text.Trim = "" Then
                    '產生現金付款單，沒有銷售單號才需要付款
                    If CheckBoxPAY1.Visible Then
                        If CheckBoxPAY1.Checked Then
                            If PRO_MONEY1_SALE_R(AdoConn1, TxtA01.Text.Trim, sql_pay_ACC_InCode_MONEY, TxtC01.Text, TxtC37.Text, fw("銷售退回﹕") + TxtA01.Text.Trim + fw(" 現金付款﹕") + TxtC37.Text, sql_pay_hand) = False Then
                                Err.Description = sql_pay_hand
                                Err.Raise(1)
                            End If
                            Dim ErrStr3 As String = ""
                            If fun_傳票_付款_Add(AdoConn1, sql_pay_ACC_InCode_MONEY, ComboC43.SelectedValue & "", ErrStr3, UserSerial_DtlStr) = False Then
                                Err.Description = UserSerial_DtlStr
                                Err.Raise(1)
                            End If

                        End If
                    End If
                Else
                    '是否該扣應收帳款
                    Dim myDebt As Double = 0
                    ' With an original sale, its outstanding balance (C37-C38) and full receivable
                    ' (C37) are compared with this return's own C37-C38 to pick between rejecting,
                    ' offsetting and paying cash.
                    Dim myDebt_A As Double = 0
                    Dim MyLastReturn As Double = 0
                    Dim dt55 As New DataTable
                    sb.Clear()

                    ' Ft_IIF_ISnull_Sum builds the sum expression for each column of the original
                    ' sale row.
                    sb.AppendLine("select " & Ft_IIF_ISnull_Sum("C37-C38") & " as 應收餘額,")
                    sb.AppendLine(Ft_IIF_ISnull_Sum("C37") & " as 應收帳款 From TBB009")
                    sb.AppendLine(String.Format("Where A01 = {0}", SqlInsert(TxtC33.Text, False)))
                    dt55 = AdoConn1.GetDataTable(AdoConn1, sb.ToString, ErrStr)
                    If Trim(ErrStr) <> "" Then
                        Err.Description = ErrStr
                        Err.Raise(1)
                    End If
                    ' A result without rows is reported as a missing sale.
                    If dt55.Rows.Count <= 0 Then
                        Err.Description = "銷售單號不存在，請重新點選一次。"
                        Err.Raise(1)
                    Else
                        myDebt = CDBL_X(dt55.Rows(0)("應收餘額"))
                        myDebt_A = CDBL_X(dt55.Rows(0)("應收帳款"))
                    End If

                    sb.Clear()
                    sb.AppendLine("select " & Ft_IIF_ISnull_Sum("C37-C38") & "from TBB009R ")
                    sb.AppendLine(String.Format("where A01={0}", SqlInsert(TxtA01.Text, False)))
                    ' This reads the return's own amount from TBB009R, which is why it runs after
                    ' the header write: it sees the values just saved.
                    MyLastReturn = Fun_GetData(AdoConn1, sb.ToString, False)
                    sb.Clear()

                    ' A sale with something still outstanding but less than this return is refused
                    ' unless LabelC46 is 00004; for example outstanding 300 against a return of
                    ' 500 fails, and outstanding 0 skips this check.
                    If myDebt < MyLastReturn And myDebt > 0 Then
                        If LabelC46.Text.Trim <> "00004" Then
                            Err.Description = "銷售單號:" & TxtC33.Text & " 未收到款項:" & myDebt.ToString & vbCrLf2 & "目前銷售退回款項:" & MyLastReturn.ToString & vbCrLf2 & "退回款項不能大於銷售未收到的款項。"
                            Err.Raise(1)
                        End If
                    End If

                    '產生現金付款單，銷售單號才需要付款
                    If myDebt >= MyLastReturn And myDebt_A > 0 Then

                        ' Reaching this block means the outstanding balance covers the return and
                        ' the sale had a receivable, so the return offsets the receivable and
                        ' books a receipt voucher instead of paying cash; for example outstanding
                        ' 500 and return 300 lands here, while 00004 skips it.
                        If LabelC46.Text.Trim <> "00004" Then

                            If PRO_Discount1_SALE_R(AdoConn1, TxtA01.Text.Trim, sql_pay_ACC_InCode_PAY, TxtC01.Text, TxtC37.Text, fw("銷售退回﹕") + TxtA01.Text.Trim + fw(" 應收抵扣﹕") + TxtC37.Text, sql_pay_hand) = False Then
                                Err.Description = sql_pay_hand
                                Err.Raise(1)
                            End If

                            Dim ErrStr2B As String = ""
                            If fun_傳票_收款_Add(AdoConn1, sql_pay_ACC_InCode_PAY, ComboC43.SelectedValue & "", ErrStr2B, UserSerial_DtlStr) = False Then
                                Err.Description = UserSerial_DtlStr
                                Err.Raise(1)
                            End If
                        End If

                    Else
                        ' The other case, such as outstanding 0 on a sale with receivable 1000 and
                        ' a return of 300, falls back to the cash-payment path used for returns
                        ' without a sale.
                        If CheckBoxPAY1.Visible Then
                            If CheckBoxPAY1.Checked Then
                                If PRO_MONEY1_SALE_R(AdoConn1, TxtA01.Text.Trim, sql_pay_ACC_InCode_MONEY, TxtC01.Text, TxtC37.Text, fw("銷售退回﹕") + TxtA01.Text.Trim + fw(" 現金付款﹕") + TxtC37.Text, sql_pay_hand) = False Then
                                    Err.Description = sql_pay_hand
                                    Err.Raise(1)
                                End If
                                Dim ErrStr3 As String = ""
                                If fun_傳票_付款_Add(AdoConn1, sql_pay_ACC_InCode_MONEY, ComboC43.SelectedValue & "", ErrStr3, UserSerial_DtlStr) = False Then
                                    Err.Description = UserSerial_DtlStr
                                    Err.Raise(1)
                                End If
                            End If
                        End If

                    End If

                End If

                ' Return cost is recalculated after the payment documents, using the saved number.
                Call sub_ReturnCost(AdoConn1, TxtA01.Text, fw("銷售退回"))

                '應該是銷售沖銷功能用的
                If bool = True Then
                    ' When pri_RtoPOPI set bool, fun_SalesUnToAllocation uses the ACC_InCode it
                    ' returned and gets its own allocation code variable.
                    Dim ACC_InCode_ALLOCATION As String = ""
                    If fun_SalesUnToAllocation(AdoConn1, TxtA01.Text, ACC_InCode, ACC_InCode_ALLOCATION, ErrStr) = False Then
                        Err.Description = ErrStr
                        Err.Raise(1)
                    End If
                End If

                '計算庫存
                Call CostAvg1(AdoConn1, "TBB009R", TxtA01.Text.Trim, "6", bufAE, False)

                ' Cost of the return is updated for its number and date after CostAvg1 has run.
                If fun_up_UnSales_cost(TxtA01.Text, TxtC01.Text, ErrStr) = False Then
                    Err.Description = ErrStr
                    Err.Raise(1)
                End If

                '是否連線LOG
                If PuC41 = "Y" And myDataFlag <> 1 Then
                    ' The log entry is written only for edits when PuC41 is Y, with the formatted
                    ' total C15 and both customer name labels.
                    Call funLog("6", Trim(TxtA01.Text), 0, 0, fw("E|總金額:") + FormatRound(Trim(TxtC15.Text), False, False) + " " + Trim(TxtC04L.Text) + " " + Trim(TxtC04L2.Text), ComboC43.SelectedValue, Pub_od, "", "", Nothing, "")
                End If

                ' Card refund and door_pay run only for new returns, so an edit never refunds the
                ' card again; the refund is attempted when PuC263 is A, Ecpay_bool is false, there
                ' is an original sale and LabelC46 is not 00004.
                If myDataFlag = 1 Then
                    '自動刷退信用卡機
                    If PuC263 = "A" And Ecpay_bool = False Then
                        ' The original sale's C44 is read; its text, when present, holds the card
                        ' transaction data split below.
                        If TxtC33.Text <> "" And LabelC46.Text <> "00004" Then
                            Dim C39 As String = ""
                            Dim C42 As String = ""
                            Dim Cardid As String = ""
                            SQLs = " select C44,C46 from TBB009 where A01=" & SqlInsert(TxtC33.Text, False)
                            Dim Dv As New DataTable

                            If Fun_GetData(AdoConn1, SQLs, Dv, False) Then
                                If Dv.Rows.Count > 0 Then
                                    C39 = Dv.Rows(0)("C44").ToString
                                End If
                            End If

                            ' Non-empty card data starts the refund, and an empty port setting in
                            ' PuC305 stops the save before any terminal is contacted.
                            If C39 <> "" Then
                                '刷退信用卡機
                                If PuC305.Trim = "" Then
                                    Err.Description = "未設定信用卡機接孔，無法刷退" & strNewLine2 & _
                                            "請至【設定】【列印、硬體設備】【硬體設備】設定信用卡機接孔，" & strNewLine2 & _
                                            "或將信用卡機設為不使用。"
                                    Err.Raise(1)
                                End If

                                ' The card data is split on "|" and needs at least 9 parts: part 3
                                ' is passed as C39 and part 2 as C42 to the terminal calls, and
                                ' the amount is Txttax3 rounded to 0 decimals by RoundS. With
                                ' fewer parts the refund and its result checks are skipped.
                                Dim CCard As String() = Split(C39, "|")
                                If CCard.Length >= 9 Then
                                    C39 = CCard(3).Trim
                                    C42 = CCard(2).Trim
                                    Cardid = CDBL_X(Txttax3.Text).ToString.Trim

                                    '使用新的文件格式
                                    If PuC314 = "B" Then  '文件2.0新增及修改
                                        ' PuC314 B selects one terminal class, otherwise PuC315 A
                                        ' selects a second and anything else a third; each shows
                                        ' LabelCCmsg, enables TimerCCARD, calls its refund method
                                        ' with Callback and then reads the outcome from
                                        ' ECRResponseCode.
                                        Dim EDC As New AlvoRa.EDC(PuC305)
                                        Try
                                            LabelCCmsg.Text = fw("請操作刷卡機")
                                            LabelCCmsg.Width = 200
                                            LabelCCmsg.Height = 120
                                            LabelCCmsg.BackColor = UnLockColor
                                            ' The label is centred on the form; for example a form
                                            ' width of 1000 gives Left = 500 - 100 = 400.
                                            LabelCCmsg.Left = CInt((Me.Width / 2) - (LabelCCmsg.Width / 2))
                                            LabelCCmsg.Top = CInt((Me.Height / 2) - (LabelCCmsg.Height / 2))
                                            LabelCCmsg.Visible = True
                                            ' DoEvents lets the message label paint before the
                                            ' terminal call starts.
                                            System.Windows.Forms.Application.DoEvents()
                                            TimerCCARD.Enabled = True
                                            ' When PuC315 is B and PuC322 is A, the user picks a
                                            ' one-payment refund (Yes) or an instalment refund
                                            ' (No); otherwise a one-payment refund is sent.
                                            If PuC315 = "B" And PuC322 = "A" Then
                                                If Fun_Days.MsgBox_fw("請問原始交易是否為一次付清信用卡交易?" & Fun_Days.strNewLine2 & "是:一次付清" & Fun_Days.strNewLine2 & "否:分期交易", MsgBoxStyle.YesNo, "信用卡交易類型") = MsgBoxResult.Yes Then
                                                    EDC.退貨一段式連線(RoundS(CDBL_X(Cardid), 0), C39, AddressOf Callback, False, Nothing, Nothing)
                                                Else
                                                    EDC.分期退貨二段式連線(RoundS(CDBL_X(Cardid), 0), AddressOf Callback, False, Nothing, Nothing, Nothing)
                                                End If
                                            Else
                                                EDC.退貨一段式連線(RoundS(CDBL_X(Cardid), 0), C39, AddressOf Callback, False, Nothing, Nothing)
                                            End If
                                            ' Any code other than 0 is turned into a message in
                                            ' CCARD_ERR; the raise happens later, where the three
                                            ' branches join.
                                            If ECRResponseCode <> "0" Then
                                                Select Case ECRResponseCode
                                                    Case "1"
                                                        CCARD_ERR = "退回錯誤，可能該交易未在刷卡機【結帳列印】，請至【銷售出貨】找出該銷售單並點擊右下角【信用卡】使用【信用卡取消交易】，如【銷貨退回】與【信用卡取消】都無法操作，請重試"
                                                    Case "2" '無法連線
                                                        CCARD_ERR = "無法刷退，請查詢銀行"
                                                    Case "3"
                                                        CCARD_ERR = "無法刷退，連線逾時"
                                                    Case Else
                                                        CCARD_ERR = "無法刷退，ERRCODE:" & ECRResponseCode
                                                End Select
                                            End If
                                            LabelCCmsg.Visible = False
                                            System.Windows.Forms.Application.DoEvents()

                                        Catch ex As Exception
                                            ' An exception whose Err.Description contains the
                                            ' given text is recorded as code 4 with a user-cancel
                                            ' message, and any other as code 5 with the system
                                            ' message.
                                            If InStr(Err.Description, "必須指定有效的資訊") Then
                                                ECRResponseCode = "4"
                                                CCARD_ERR = "使用者未刷退，取消交易。"
                                            Else
                                                ECRResponseCode = "5"
                                                CCARD_ERR = "系統錯誤，取消刷退交易。" & "訊息: " & Err.Description
                                            End If
                                            LabelCCmsg.Visible = False
                                            System.Windows.Forms.Application.DoEvents()
                                        End Try
                                    ElseIf PuC315 = "A" Then

                                        ' This class is built on the same port PuC305 as the other
                                        ' two.
                                        Dim epayEDC As New EPayEDC.EDC(PuC305)
                                        Try
                                            LabelCCmsg.Text = fw("請操作刷卡機")
                                            LabelCCmsg.Width = 200
                                            LabelCCmsg.Height = 120
                                            LabelCCmsg.BackColor = UnLockColor
                                            LabelCCmsg.Left = CInt((Me.Width / 2) - (LabelCCmsg.Width / 2))
                                            LabelCCmsg.Top = CInt((Me.Height / 2) - (LabelCCmsg.Height / 2))
                                            LabelCCmsg.Visible = True
                                            System.Windows.Forms.Application.DoEvents()
                                            TimerCCARD.Enabled = True
                                            ' This call also passes card-data part 1, and its
                                            ' result codes come in both four-digit and short
                                            ' forms.
                                            epayEDC.退貨一段式連線(RoundS(CDBL_X(Cardid), 0), C39, CCard(1).Trim, AddressOf Callback)
                                            ' Both 0000 and 0 are treated as no error when
                                            ' CCARD_ERR is filled; every listed code is matched in
                                            ' both forms.
                                            If ECRResponseCode <> "0000" And ECRResponseCode <> "0" Then
                                                Select Case ECRResponseCode
                                                    Case "0001", "1"
                                                        CCARD_ERR = "退回錯誤，可能該交易未在刷卡機【結帳列印】，請至【銷售出貨】找出該銷售單並點擊右下角【信用卡】使用【信用卡取消】，如【銷貨退回】與【信用卡取消】都無法操作，請重試"
                                                    Case "0002", "2" '無法連線
                                                        CCARD_ERR = "無法刷卡，請查詢銀行"
                                                    Case "0003", "3"
                                                        CCARD_ERR = "無法刷卡，連線逾時"
                                                    Case "0006", "6"
                                                        CCARD_ERR = "無法刷卡，使用者取消"
                                                    Case "0007", "7"
                                                        CCARD_ERR = "無法刷卡，資料長度錯誤"
                                                    Case "0011", "11"
                                                        CCARD_ERR = "無法刷卡，Fallback，請改刷卡"
                                                    Case "0012", "12"
                                                        CCARD_ERR = "無法刷卡，插卡失敗"
                                                    Case "0013", "13"
                                                        CCARD_ERR = "無法刷卡，刷卡失敗"
                                                    Case "0014", "14"
                                                        CCARD_ERR = "無法刷卡，感應失敗"
                                                    Case "0015", "15"
                                                        CCARD_ERR = "無法刷卡，手機信用卡 two tap 的交易。 自助機建議請顯示【請看手機指示操作】，當持卡人確定繼續交易時，只自助機只需要重新在發動交易，如持卡人不繼續，則終止 交易。"
                                                    Case "0016", "16"
                                                        CCARD_ERR = "無法刷卡，請改插晶片卡"
                                                    Case "0017", "17"
                                                        CCARD_ERR = "無法刷卡，晶片卡還在刷卡機晶片卡槽"
                                                    Case "0018", "18"
                                                        CCARD_ERR = "無法刷卡，線路不良，請重試"
                                                    Case "0019", "19"
                                                        CCARD_ERR = "無法刷卡，讀卡失敗，請重試"
                                                    Case Else
                                                        CCARD_ERR = "無法刷卡，ERRCODE:" & ECRResponseCode
                                                End Select
                                            End If
                                            LabelCCmsg.Visible = False
                                            System.Windows.Forms.Application.DoEvents()

                                        Catch ex As Exception
                                            CCARD_ERR = "系統錯誤，取消刷退。" & strNewLine2 & "錯誤碼:" & ECRResponseCode & "訊息: " & Err.Description
                                            LabelCCmsg.Visible = False
                                            System.Windows.Forms.Application.DoEvents()
                                        End Try
                                    Else
                                        ' The third class is used when neither PuC314 B nor PuC315
                                        ' A applies.
                                        Dim EDC As New ZalveTo.EDC(PuC305)
                                        Try
                                            LabelCCmsg.Text = fw("請操作刷卡機")
                                            LabelCCmsg.Width = 200
                                            LabelCCmsg.Height = 120
                                            LabelCCmsg.BackColor = UnLockColor
                                            LabelCCmsg.Left = CInt((Me.Width / 2) - (LabelCCmsg.Width / 2))
                                            LabelCCmsg.Top = CInt((Me.Height / 2) - (LabelCCmsg.Height / 2))
                                            LabelCCmsg.Visible = True
                                            System.Windows.Forms.Application.DoEvents()
                                            TimerCCARD.Enabled = True

                                            '使用新的文件格式
                                            If PuC315 = "B" And PuC322 = "A" Then
                                                If Fun_Days.MsgBox_fw("請問原始交易是否為一次付清信用卡交易?" & Fun_Days.strNewLine2 & "是:一次付清" & Fun_Days.strNewLine2 & "否:分期交易", MsgBoxStyle.YesNo, "信用卡交易類型") = MsgBoxResult.Yes Then
                                                    ' This class takes part 2 of the card data and
                                                    ' today's date from Cdays converted to DateTime.
                                                    EDC.退貨一段式連線(RoundS(CDBL_X(Cardid), 0), C42, Convert.ToDateTime(Cdays()), AddressOf Callback)
                                                Else
                                                    EDC.分期退貨一段式連線(RoundS(CDBL_X(Cardid), 0), C42, Convert.ToDateTime(Cdays()), AddressOf Callback)
                                                End If
                                            Else
                                                EDC.退貨一段式連線(RoundS(CDBL_X(Cardid), 0), C42, Convert.ToDateTime(Cdays()), AddressOf Callback)
                                            End If

                                            If ECRResponseCode <> "0" Then
                                                Select Case ECRResponseCode
                                                    Case "1"
                                                        CCARD_ERR = "退回錯誤，可能該交易未在刷卡機【結帳列印】，請至【銷售出貨】找出該銷售單並點擊右下角【信用卡】使用【信用卡取消】，如【銷貨退回】與【信用卡取消】都無法操作，請重試"
                                                    Case "2" '無法連線
                                                        CCARD_ERR = "無法刷退，請查詢銀行"
                                                    Case "3"
                                                        CCARD_ERR = "無法刷退，連線逾時"
                                                    Case "6"
                                                        CCARD_ERR = "無法刷退，使用者取消"
                                                    Case "7"
                                                        CCARD_ERR = "無法刷退，資料長度錯誤"
                                                    Case "11"
                                                        CCARD_ERR = "無法刷退，Fallback，請改刷卡"
                                                    Case Else
                                                        CCARD_ERR = "無法刷退，ERRCODE:" & ECRResponseCode
                                                End Select
                                            End If

                                            LabelCCmsg.Visible = False
                                            System.Windows.Forms.Application.DoEvents()
                                        Catch ex As Exception
                                            CCARD_ERR = "系統錯誤，取消刷退。" & strNewLine2 & "錯誤碼:" & ECRResponseCode & "訊息: " & Err.Description
                                            LabelCCmsg.Visible = False
                                            System.Windows.Forms.Application.DoEvents()
                                        End Try
                                    End If


                                    ' An empty ECRResponseCode means no answer arrived and is
                                    ' reported as a possible timeout; 0 copies CCARD_STR into C44
                                    ' and ticks CheckBoxPAY1; any other code raises CCARD_ERR or a
                                    ' generic message with the code. CLS_CCARD is called on each
                                    ' path, and each raise rolls back the whole return.
                                    If ECRResponseCode <> "" Then
                                        If ECRResponseCode = "0" Then '退貨成功，將原來的單號複製到新單號
                                            CheckBoxPAY1.Checked = True
                                            TxtC44.Text = CCARD_STR
                                            CLS_CCARD()
                                        Else
                                            TxtC44.Text = ""
                                            If CCARD_ERR <> "" Then
                                                Err.Description = CCARD_ERR
                                                CLS_CCARD()
                                                Err.Raise(1)
                                            Else
                                                Err.Description = fw("刷卡失敗，請再刷一次") & strNewLine & _
                                                                "ERRCODE:" & ECRResponseCode
                                                CLS_CCARD()
                                                Err.Raise(1)
                                            End If
                                        End If
                                    Else
                                        TxtC44.Text = ""
                                        Err.Description = fw("刷卡失敗") & strNewLine & _
                                                      fw("可能為超過等待時間。")
                                        CLS_CCARD()
                                        Err.Raise(1)
                                    End If
                                End If
                            End If
                        End If
                    End If

                    '--------------------------------------
                    Dim all_bool As Boolean = True
                    ' door_pay runs for every new return; when all_bool comes back false its text
                    ' in put is raised after CLS_CCARD, rolling back the save.
                    Dim put As String = ""
                    Call door_pay(all_bool, put)
                    If all_bool = False Then
                        Err.Description = put
                        Call CLS_CCARD()
                        Err.Raise(1)
                    End If


                End If

                'COMMIT
                AdoConn1.objCmd.Transaction.Commit()
            Catch
                ' Rollback undoes every command run through objCmd since BeginTransaction, then
                ' the same description is raised again so the outer Catch shows it.
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Description = Err.Description
                Err.Raise(1)
            End Try

            '基本資料清空
            mydt1.Clear()

            '重新查詢
            If myDataFlag <> 2 Then
                ' A new record rebuilds the form query so the reload includes the new number; an
                ' edit reuses the existing mycnStr.
                mycnStr = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            End If

            '標記更新
            myDataFlag = 0

            ' mydt1 was cleared above, so this fill replaces the grid data instead of appending to
            ' it.
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)

            myRS.DataSource = mydt1
            myRS.ResetBindings(False)
            ' Rows.Find looks up the saved record by A01 and the selected A02 and needs mydt1 to
            ' carry that two-column primary key.
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {TxtA01.Text, ComboA02.SelectedValue}))

            ' The clerk list is reloaded for the ledger now selected in ComboC43.
            ComboLists(ComboC05, funEmpSql("A", ComboC43, True, "", 0), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            '顯示資料
            Call subShowData(True)

            '開啟鎖
            Call Locks()

            '顯示按鈕
            Call SetButtons2(True, True, False, False)


        Catch ex As Exception
            ' The outer handler shows Err.Description, which holds the text of the last raise,
            ' whether it came from a check or was passed on by the inner rollback.
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, PuMsgHand)

            ' When open_cus is True, the customer window is opened for the customer in C04 and
            ' focus returns to TxtC04.
            If open_cus = True Then
                '關閉不過關的顧客視窗記錄。
                '開啟客戶編輯

                Dim frmCusomer_form As New frmCusomer
                frmCusomer_form.Owner = Me
                Dim Hstr As String = ""
                frmCusomer_form.gHelp("select A01 from TBA037 where A01=" & SqlInsert(TxtC04.Text, False) & "", Hstr)
                TxtC04.Focus()
            End If

        Finally
            '關閉進度條視窗
            Call sub_FormLoadMose(False)

            ' Sitting in Finally, the owner flag frmReturnSale_bol is set after both successful
            ' and failed saves when the form was opened from frmAPToReverseAll.
            If Me.Owner IsNot Nothing AndAlso Me.Owner.Name = "frmAPToReverseAll" Then
                CType(Me.Owner, frmAPToReverseAll).frmReturnSale_bol = True
            End If

            ' Only a finished save leaves myDataFlag at 0; after a failure it is still 1 or 2 and
            ' LabC37 is disabled.
            If myDataFlag = 0 Then
                If TxtC44.Text <> "" Then
                    Dim txttax120 As String = ""
                    Dim txttax120_Str As String = ""
                    Dim fwT() As String = Split(TxtC44.Text, "|")
                    ' With at least 9 parts, part 8 is the amount taken from the card data and
                    ' part 6 picks the label: numeric means card refund, and T1, T4, T3 and Q each
                    ' have their own text.
                    If fwT.Length >= 9 Then
                        txttax120 = fwT(8).Trim
                        If IsNumeric_X(fwT(6).Trim) Then
                            txttax120_Str = fw("信用卡刷退")
                        Else
                            Select Case fwT(6).Trim
                                Case "T1"
                                    txttax120_Str = fw("悠遊卡刷退")
                                Case "T4"
                                    txttax120_Str = fw("iCASH刷退")
                                Case "T3"
                                    txttax120_Str = fw("iPASS刷退")
                                Case "Q"
                                    txttax120_Str = fw("QRCODE刷退")
                            End Select
                        End If
                    End If
                    ' The specific label is used only when that amount equals C37; for example 500
                    ' against a C37 of 500 shows the payment kind, while 500 against 800 shows the
                    ' general refund label.
                    If CDBL_X(txttax120) = CDBL_X(TxtC37.Text) Then
                        LabC37.Text = txttax120_Str
                    Else
                        LabC37.Text = fw("應退(含刷退)")
                    End If
                    LabC37.Enabled = True
                Else
                    LabC37.Enabled = False
                End If
            Else
                LabC37.Enabled = False
            End If
        End Try

    End Sub

#End Region

End Class
