' Validates the foreign quotation entry form, saves one header row with the detail tables inside a
' database transaction, then reloads and repositions the bound list. Most validation messages are
' appended to strErr and raised together. Hard failures raise immediately through Err.Raise after
' setting Err.Description, and the outer Catch shows that description. After a successful save
' myDataFlag returns to 0, the query in mycnStr is rebuilt and run again, and the last salesperson
' and due-day values are written to the ini file only when they changed.
Imports System.Management
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Web
Imports JalraVik.SDKCore.Utility
Imports System.Security.Cryptography
Imports System.Web.HttpUtility
Imports AxWMPLib
Imports NPOI.HSSF.UserModel
Imports NPOI.XSSF.UserModel
Imports NPOI.SS
Imports NPOI.HSSF.Util
Imports NPOI.SS.Util

Partial Public Class frmQuotationEn
    Inherits System.Windows.Forms.Form

#Region "===== Form Button ====="

    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Try
            LabelMSG.Visible = False

            ' Paired with the sub_FormLoadMose(False) call in Finally, so it is undone on both
            ' success and failure.
            Call sub_FormLoadMose(True)

            ' strErr is blank when this check passes, so the same variable then serves as the
            ' accumulator for the later field messages.
            Dim strErr As String = Me.ChackDataDelete()  '檢查是否被刪除過了
            If Trim(strErr) <> "" Then
                Err.Description = strErr
                Err.Raise(1)
            End If

            ' Commits any cell still being edited, so its value is in the grid's data before the
            ' save reads the detail tables.
            DataGridView1.EndEdit()

            DataGridView2.EndEdit()

            If CheckEmailTXT(txtC42.Text) = False Then
                Err.Description = fw("email格式錯誤")
                Err.Raise(1)
            End If


            ' A salesperson is required only when PuC757 is "B".
            If Trim(ComboC05.SelectedValue) = "" AndAlso PuC757 = "B" Then
                Err.Description = fw("請在上方選擇報價人員。")
                Err.Raise(1)
            End If

            ' Negative amounts are collected rather than raised at once. IsNumeric skips blank or
            ' non-numeric text, so "-5" adds a message and "" adds nothing.
            If IsNumeric(TxtC13.Text) Then
                If TxtC13.Text < 0 Then
                    strErr = strErr + fw("錯誤!!現金金額必須大於 0 ") + strNewLine
                End If
            End If

            If IsNumeric(Me.Txttax1.Text) Then
                If Me.Txttax1.Text < 0 Then
                    strErr = strErr + fw("錯誤!!未稅額金額必須大於 0 ") + strNewLine
                End If
            End If

            If IsNumeric(Me.Txttax2.Text) Then
                If Me.Txttax2.Text < 0 Then
                    strErr = strErr + fw("錯誤!!稅額金額必須大於 0 ") + strNewLine
                End If
            End If

            If IsNumeric(txtC46.Text) Then
                If txtC46.Text < 0 Then
                    strErr = strErr + fw("錯誤!!訂金必須大於 0 ") + strNewLine
                End If
            End If

            ' A positive total discount raises immediately, and strErr is replaced, so any
            ' messages collected before this point are not shown.
            If TxtC35.Text > 0 Then
                strErr = fw("總額折扣必須為負數")
                Err.Description = strErr
                Err.Raise(1)
            End If

            If IsNumeric(TxtC36.Text) Then
                If TxtC36.Text < 0 Then
                    strErr = strErr + fw("錯誤!!運費必須大於 0 ") + strNewLine
                End If
            End If

            If IsNumeric(txtC46.Text) Then
                ' Example: a deposit of 500 against a total of 400 appends the "deposit may not
                ' exceed total" message.
                If DEC_X(txtC46.Text) > DEC_X(TxtC15.Text) Then '總額
                    strErr += fw("錯誤!!訂金不得超過總額。")
                End If
            End If


            ' Each helper returns text that is appended to strErr, so every field problem reaches
            ' the user in a single message at the raise below.
            strErr += Chackday(TxtC53.Text, "日期", True)
            strErr += ChackData(TxtC03.Text, "備註", 3000, False)
            strErr += ChackData(TxtC37.Text, "收件人", 60, False)
            strErr += ChackData(TxtC38.Text, "收件郵遞區號", 10, False)
            strErr += ChackData(TxtC39.Text, "收件地址", 200, False)
            strErr += ChackData(TxtC40.Text, "收件人手機", 20, False)
            strErr += ChackData(TxtC41.Text, "收件人電話", 20, False)
            strErr += ChackData(txtC42.Text, "收件人email", 100, False)
            strErr += ChackData(TxtC49.Text, "訂購人", 60, True)
            strErr += ChackData(TxtC50.Text, "訂購人手機", 20, False)
            strErr += ChackData(TxtC51.Text, "訂購人電話", 20, False)
            strErr += ChackData(txtC66.Text, "訂購人傳真", 20, False)
            strErr += ChackNumeric(txtC46.Text, "訂金", 12, False)
            strErr += ChackNumeric(TxtC35.Text, "折扣", 12, False)
            strErr += ChackNumeric(TxtC36.Text, "運費", 12, False)
            strErr += ChackData(TxtC55.Text, "統一編號", 20, False)
            strErr += ChackData(TxtC56.Text, "發票抬頭", 100, False)
            strErr += ChackData(TxtC57.Text, "付款方式", 100, False)
            strErr += ChackNumeric(TxtC58.Text, "幾日後到期", 3, False)

            strErr += ChackData(TxtC78.Text, "幣別", 10, True)
            strErr += ChackNumeric(TxtC79.Text, "匯率", 12, True)

            strErr += ChackData(ComboC63.SelectedValue & "", "據點", 5, True)

            If IsNumeric(txtC46.Text) Then
                If CDbl(txtC46.Text) > CDbl(TxtC15.Text) Then '總額
                    strErr += fw("錯誤!!訂金不得超過總額。")
                End If
            End If


            If TxtC78.Text.Trim = "" Then
                strErr += fw("錯誤!!請在右方輸入幣別。")
            End If
            If DEC_X(TxtC79.Text) < 0 Then
                strErr += fw("錯誤!!匯率不得為負值。")
            End If

            Dim strS As String '顧客代碼檢查存不存在
            Dim strA As String
            If Trim(TxtC04.Text) <> "" Then
                ' An empty result from Fun_GetData is taken to mean there is no matching TBA037
                ' row, so the customer code is reported as unknown.
                strS = " select A01 From TBA037 Where A01=" & SqlInsert(TxtC04.Text, False) & ""

                strA = Fun_GetData(AdoConn1, strS, False)
                If strA = "" Then

                    strErr += fw("錯誤!!顧客代碼不存在!!" & strNewLine)

                End If

            End If

            '判斷 訂購人手機,或者訂購人電話,必須輸入任何一個

            If TxtC50.Text = "" And TxtC51.Text = "" Then
                ' At least one of the orderer's mobile or phone is needed. There is no Trim, so
                ' text made only of spaces counts as entered.
                strErr += fw("錯誤!!訂購人手機,或者訂購人電話,必須輸入任何一個!!" & strNewLine)
            End If
            '判斷銷售數量有缺

            Dim strStackID As String
            Dim dtS1, dtS2 As DataTable
            Dim strSure As String

            ' The stock shortage check runs only when inserting (1 means insert, 2 means update).
            ' It runs before the collected strErr messages are raised, so the shortage dialog can
            ' appear even when field errors are pending.
            If myDataFlag = 1 Then
                strStackID = ""
                dtS1 = New DataTable
                dtS2 = New DataTable
                strSure = ""

                ' Rows in dtS1 signal a shortage. gHelp shows dtS2 and returns the user's answer
                ' in strSure, and any answer other than "Y" cancels the save.
                If ck_odr_stack(AdoConn1, dx_house, mydt3, dtS1, dtS2, strStackID, "1") = True Then
                    If dtS1.Rows.Count > 0 Then  '有缺貨資料
                        Dim myFrmItemList5 As New frmItemList5
                        myFrmItemList5.Owner = Me
                        myFrmItemList5.gHelp(dtS2, strSure) '出現畫面,有缺貨的商品及數量,可不可以繼續
                        If strSure <> "Y" Then
                            Err.Description = "取消更新"
                            Err.Raise(1)
                        End If
                    End If
                End If
            End If


            If strErr <> "" Then
                Err.Description = strErr
                Err.Raise(1)
            End If

            ' With a logistics code, TBA104 must hold that code (A01) paired with TxtC62 (A02).
            If TxtC59.Text.Trim <> "" Then
                strS = " Select A01 from TBA104 where A01={0} and A02={1}"
                strS = String.Format(strS, SqlInsert(TxtC59.Text, False), SqlInsert(TxtC62.Text, False))
                strA = Fun_GetData(AdoConn1, strS, False)
                If strA.Trim = "" Then
                    Err.Description = fw("物流商錯誤!!請重新點選。" & vbCrLf & vbCrLf & "無此物流代碼" & TxtC59.Text)
                    Err.Raise(1)
                End If
            Else
                ' Without a logistics code, a non-zero freight expense requires TxtC62. For
                ' example, TxtC77 "120" with TxtC62 blank stops the save.
                If IsNumeric(TxtC77.Text) Then
                    If Convert.ToDouble(TxtC77.Text) <> 0 AndAlso TxtC62.Text.Trim = "" Then
                        Err.Description = fw("運費支出,有金額." & vbCrLf & vbCrLf & "請選擇物流代碼.")
                        Err.Raise(1)
                    End If
                End If
            End If


            Dim dt1 As DataTable
            Dim dr As DataRow
            Dim strA1 As String
            Dim strB1 As String
            strA = ""
            Try
                ' The transaction is committed only after the save reports success and the new
                ' number is shown, and it is rolled back on any exception in this block.
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
                dt1 = New DataTable

                ' The "1=0" condition returns no rows but gives dt1 the TBB009Q column layout, so
                ' the new row can be filled by column name.
                strA = "select * from TBB009Q where C01='" & Cdays() & "' and 1=0"

                dt1 = AdoConn1.GetDataTable(AdoConn1, strA, strErr)
                If strErr.Trim <> "" Then
                    Err.Description = strErr
                    Err.Raise(1)
                Else
                    ' These columns are not part of the queried table. They carry the two note
                    ' texts to the save function together with the header row.
                    dt1.Columns.Add("txtPS", GetType(String))
                    dt1.Columns.Add("txtPS1", GetType(String))

                End If

                ' One header row is built. Fields the form does not edit are given fixed defaults,
                ' and C81–C84 record when and by whom the row was created and changed.
                dr = dt1.NewRow
                dr.Item("A01") = TxtA01.Text
                dr.Item("A02") = "A"
                dr.Item("C01") = ""
                dr.Item("C02") = ""
                dr.Item("C03") = TxtC03.Text
                dr.Item("C04") = TxtC04.Text
                dr.Item("C05") = ComboC05.SelectedValue & ""
                dr.Item("C10") = 0
                dr.Item("C11") = 0
                dr.Item("C12") = 0
                dr.Item("C13") = 0
                dr.Item("C14") = 0
                dr.Item("C15") = 0
                dr.Item("C23") = strUserName
                dr.Item("C24") = TxtC24.Text
                dr.Item("C25") = 0
                dr.Item("C26") = 0
                dr.Item("C27") = ""
                dr.Item("C30") = 0
                dr.Item("C31") = Me.Txttax1.Text
                dr.Item("C32") = Me.Txttax2.Text
                dr.Item("C33") = ""
                dr.Item("C34") = ""
                dr.Item("C35") = TxtC35.Text
                dr.Item("C36") = TxtC36.Text
                dr.Item("C37") = TxtC37.Text
                dr.Item("C38") = TxtC38.Text
                dr.Item("C39") = TxtC39.Text
                dr.Item("C40") = TxtC40.Text
                dr.Item("C41") = TxtC41.Text
                dr.Item("C42") = txtC42.Text
                dr.Item("C43") = ""
                dr.Item("C44") = "0"
                dr.Item("C45") = "0"
                dr.Item("C46") = txtC46.Text
                dr.Item("C47") = "00003"
                dr.Item("C48") = ""
                dr.Item("C49") = TxtC49.Text
                dr.Item("C50") = TxtC50.Text
                dr.Item("C51") = TxtC51.Text
                dr.Item("C52") = ComboC52.SelectedValue
                dr.Item("C53") = TxtC53.Text
                ' Stores only the current time of day, for example "14:05".
                dr.Item("C54") = Strings.Format(TimeOfDay, "HH:mm")
                dr.Item("C55") = TxtC55.Text
                dr.Item("C56") = TxtC56.Text
                dr.Item("C57") = TxtC57.Text
                dr.Item("C58") = TxtC58.Text
                dr.Item("C59") = TxtC59.Text
                dr.Item("C60") = TxtC60.Text
                dr.Item("C61") = 0
                dr.Item("C62") = TxtC62.Text
                dr.Item("C63") = ComboC63.SelectedValue & ""
                dr.Item("C64") = ""
                dr.Item("C65") = ""
                dr.Item("C66") = txtC66.Text
                dr.Item("C67") = ""
                dr.Item("C68") = ""
                dr.Item("C69") = ""
                dr.Item("C70") = ""
                dr.Item("C71") = 0
                dr.Item("C72") = ""
                dr.Item("C73") = ""
                dr.Item("C74") = ""
                dr.Item("C75") = ""
                dr.Item("C76") = "Y"
                dr.Item("C77") = TxtC77.Text
                dr.Item("C78") = TxtC78.Text
                dr.Item("C79") = TxtC79.Text
                dr.Item("C80") = 0
                dr.Item("C81") = dayHms()
                dr.Item("C82") = dayHms()
                dr.Item("C83") = PubLoginID
                dr.Item("C84") = PubLoginID
                dr.Item("C85") = 0
                dr.Item("C86") = ""
                dr.Item("C87") = ""
                dr.Item("C88") = ""
                dr.Item("C89") = ""
                dr.Item("C90") = ""
                dr.Item("C91") = ""
                dr.Item("C92") = 0
                dr.Item("C93") = 0
                dr.Item("txtPS") = txtPS.Text
                dr.Item("txtPS1") = txtPS1.Text

                dt1.Rows.Add(dr)
                strA1 = "" '單號回傳用

                strB1 = "" '單號回傳用

                ' strA1 returns the document number assigned by the save and strB1 returns its
                ' failure message. mydt2 and mydt3 are passed along with the header.
                If Not fun_save_國外報價單(AdoConn1, Me.Name, myDataFlag, dt1, mydt2, mydt3, strA1, strB1) Then
                    Err.Description = strB1
                    Err.Raise(1)
                Else
                    TxtA01.Text = strA1
                End If
                AdoConn1.objCmd.Transaction.Commit()

            Catch ex As Exception
                ' Err already holds the caught failure, so re-raising with its current description
                ' passes that message to the outer handler.
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Description = Err.Description
                Err.Raise(1)
            End Try

            mydt1.Clear()

            ' On update, the previous query is split into its from, where and order parts, and "or
            ' a.A01 = saved number" is added so the saved record is reloaded even if it no longer
            ' matches the earlier filter.
            If myDataFlag = 2 Then '(1 insert, 2 update)

                Dim strFrom, strWhere, strOrder As String

                strFrom = Pub_SetWhereStr_from(mycnStr)
                strWhere = Pub_SetWhereStr_where(mycnStr)
                strOrder = Pub_SetWhereStr_order(mycnStr)

                mycnStr = " select " & fun_FormColHand(Me.Name, False) & " " & strFrom & " " & strWhere & " "

                mycnStr += String.Format(" or (a.A01={0})", SqlInsert(TxtA01.Text, False))

                mycnStr += " " & strOrder
            Else
                ' On insert, the form's default load query is rebuilt instead.
                mycnStr = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "") '抓現況的sql語法
            End If


            ' The form leaves edit mode before the reload so later bindings see the browse state.
            myDataFlag = 0
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)

            myRS.DataSource = mydt1
            myRS.ResetBindings(False)

            ' Rows.Find requires mydt1 to have a primary key of (A01, A02). If no row is found,
            ' IndexOf receives Nothing and yields -1.
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {TxtA01.Text,
               ComboA02.SelectedValue}))

            If Not ComboC05.SelectedValue Is Nothing Then
                ' The chosen salesperson is saved under "fang"/sPreEmp only when it differs from
                ' pubPreEmp, and the variable is updated so repeated saves do not rewrite the
                ' file.
                If pubPreEmp.Trim <> ComboC05.SelectedValue.ToString.Trim Then
                    ini_rw("fang", "sPreEmp", ComboC05.SelectedValue.ToString.Trim, True, True)
                    pubPreEmp = ComboC05.SelectedValue.ToString.Trim
                End If

            End If
            If Not TxtC58.Text.Trim = "" Then

                ' The due-day count is remembered the same way under TBB009QN_day, and only when
                ' it is non-blank.
                If Not Pub_TBB009QN_day.Trim = TxtC58.Text.Trim Then
                    ini_rw("fang", "TBB009QN_day", TxtC58.Text.Trim, True, True)
                    Pub_TBB009QN_day = TxtC58.Text.Trim
                End If
            End If

            ' The salesperson list is reloaded for the branch in ComboC63 before the record is
            ' redisplayed and the buttons are reset.
            ComboLists(ComboC05, funEmpSql("A", ComboC63, True, "", 0), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Call subShowData(True, False)
            Call Locks()
            Call SetButtons2(True, True, False, False)

            ' Skips the Catch on success. Finally still runs.
            Exit Sub
        Catch ex As Exception
            ' Every validation and save failure arrives here through Err.Raise, with the message
            ' held in Err.Description.
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, PuMsgHand)
        Finally
            Call sub_FormLoadMose(False)
        End Try
    End Sub

#End Region

End Class
