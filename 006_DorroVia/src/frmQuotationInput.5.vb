' Imports the quotations held in preview tables into the database, all inside one transaction.
' Each row of dtO becomes a quotation header, and its product and service lines come from the rows
' of dtP and dtS that share its 編號. For each row the handler copies values into the form's
' controls and builds a one-row header table from the TBB009L schema. It then refills the shared
' tables mydt3 and mydt2, calls SamMoney, and passes everything to fun_save_報價單, followed by
' fun_售價_員工價_chack. The TBA011 and TBA104 lookups are read once before the loop and filtered per
' row; a failure anywhere rolls back every quotation of the run.
Imports System.Text
Imports EZTDLL.Fun_Cls
Imports EZTSlogic
Imports System.Web

Partial Public Class frmQuotationInput
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs the whole import when the add button is pressed. Errors raised anywhere inside carry
    ''' their text in Err.Description, are rolled back by the inner handler, re-raised, and finally
    ''' shown to the user by the outer handler.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim sqlErr As String = ""
        ' With an empty preview there is nothing to save, so the handler stops before touching the
        ' connection or the UI state.
        If dtO.Rows.Count = 0 Then
            MsgBox_fw("預覽區無報價單資料可匯入")
            Exit Sub
        Else
            Dim Ftitle As String = ""
            ' Only the first preview row's order date, orderer and phones are passed to findorder.
            ' When it returns True with a non-empty Ftitle, that text is shown and the import
            ' continues only if the user answers Yes.
            If findorder(dtO.Rows(0)("訂購日期").ToString, dtO.Rows(0)("訂購人").ToString, dtO.Rows(0)("訂購人行動電話").ToString, dtO.Rows(0)("訂購人電話").ToString, Ftitle) Then
                If Ftitle <> "" Then
                    If MsgBox_fw(Ftitle & strNewLine & strNewLine & "請問是否確定要匯入?", MsgBoxStyle.YesNo, "") <> vbYes Then
                        Exit Sub
                    End If
                End If
            End If
            ' The flag value is passed later to fun_save_報價單 as the save mode, so every quotation
            ' here is saved through the same add path.
            myDataFlag = 1 '新增
            If myDataFlag = 1 Then
                ' The button and ComboC122 are disabled for the duration of the import and
                ' re-enabled in Finally, whether the import succeeds or fails.
                btnAdd.Enabled = False
                ComboC122.Enabled = False
                TL1.Visible = True
                TL1.Refresh()
                ' Ending grid edits first pushes any cell still being edited into the bound data
                ' before it is read.
                Me.gvP.EndEdit()
                Me.gvS.EndEdit()
                Me.PanLoad.Visible = True
                '--開啟中間遮罩
                Me.ProgressBar1.Maximum = dtO.Rows.Count + 1
                Me.ProgressBar1.Value = 0

                Me.LabLoad.Text = "" & Me.ProgressBar1.Value & "/" & dtO.Rows.Count

                ' DoEvents lets the overlay panel and label repaint before the long-running
                ' database work starts.
                System.Windows.Forms.Application.DoEvents()
                Try
                    Call sub_FormLoadMose(True)
                    Dim add1 As Boolean = CLSTXT(Me.Panel1, "TextBox")
                    Dim Str As String = ""
                    Try
                        ' The transaction is attached to the shared command object, so every
                        ' statement run through AdoConn1 below belongs to it. That includes the
                        ' per-quotation saves, so one failing quotation undoes all earlier ones in
                        ' the run.
                        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()

                        Dim dtSEL As New DataTable '從TBA011取得資料
                        Dim dtSE2 As New DataTable '從TBA104取得資料
                        Dim iProd As String = "" '找出商品代碼
                        Dim strErr As String = "" '查詢錯誤訊息
                        ' The filter is cleared so the product-code list covers the product rows
                        ' of every quotation, not just those of a previously filtered one.
                        dtP.DefaultView.RowFilter = ""
                        For Y As Integer = 0 To dtP.DefaultView.ToTable.Rows.Count - 1
                            ' Each code goes through SqlInsert before joining; the result is a
                            ' comma-separated list with a trailing comma.
                            iProd = iProd & SqlInsert(dtP.DefaultView.ToTable.Rows(Y)("商品代碼") & "", False) & ","
                        Next
                        If iProd.Trim <> "" Then
                            ' Removes the trailing comma; the length check avoids cutting an empty
                            ' string.
                            iProd = Strings.Left(iProd, iProd.Length - 1)
                        End If
                        ' Reads the C59 value of every imported product once, under the alias
                        ' free. The product loop later copies it per line by filtering this table.
                        Str = " select A01,C59 as free from TBA011 where A01 in(" & iProd & ")"
                        dtSEL = AdoConn1.GetDataTable(AdoConn1, Str, strErr)
                        ' GetDataTable reports failure through strErr rather than throwing. A
                        ' non-empty message is turned into an error so the inner Catch rolls the
                        ' transaction back.
                        If strErr.Trim <> "" Then
                            Err.Description = strErr
                            Err.Raise(1)
                        End If

                        ' Loads all of TBA104 once; each quotation then picks its row by logistics
                        ' provider (A01) and logistics method (A02).
                        Str = "select a.A01,a.A02,a.C02 from TBA104 a "
                        dtSE2 = AdoConn1.GetDataTable(AdoConn1, Str, strErr)
                        If strErr.Trim <> "" Then
                            Err.Description = strErr
                            Err.Raise(1)
                        End If

                        ' One pass per preview row; each pass saves one complete quotation.
                        For X1 = 0 To dtO.Rows.Count - 1 '產生報價單筆數
                            TL1.Text = fw("處理中...") & (X1 + 1).ToString
                            TL1.Refresh()
                            '先取報價單變項---------------(參考Add)-------------
                            TxtA01.Text = ""
                            TxtC01.Text = dtO.Rows(X1)("訂購日期").ToString.Trim
                            TxtC03.Text = dtO.Rows(X1)("訂單備註").ToString.Trim
                            ComboC05.SelectedValue = dtO.Rows(X1)("服務員").ToString.Trim
                            TxtC35.Text = dtO.Rows(X1)("折扣").ToString.Trim
                            TxtC36.Text = dtO.Rows(X1)("運費").ToString.Trim
                            TxtC37.Text = dtO.Rows(X1)("收件人").ToString.Trim
                            TxtC38.Text = dtO.Rows(X1)("郵遞區號").ToString.Trim
                            TxtC39.Text = dtO.Rows(X1)("收件地址").ToString.Trim
                            TxtC40.Text = dtO.Rows(X1)("收件人行動電話").ToString.Trim
                            TxtC41.Text = dtO.Rows(X1)("收件人電話").ToString.Trim
                            txtC46.Text = dtO.Rows(X1)("訂金").ToString.Trim
                            TxtC49.Text = dtO.Rows(X1)("訂購人").ToString.Trim
                            TxtC50.Text = dtO.Rows(X1)("訂購人行動電話").ToString.Trim
                            TxtC51.Text = dtO.Rows(X1)("訂購人電話").ToString.Trim
                            TxtC59.Text = dtO.Rows(X1)("物流商").ToString.Trim
                            TxtC62.Text = dtO.Rows(X1)("物流方式").ToString.Trim
                            TxtC55.Text = dtO.Rows(X1)("統一編號").ToString.Trim
                            TxtC56.Text = dtO.Rows(X1)("發票抬頭").ToString.Trim
                            LabelC46.Text = dtO.Rows(X1)("顧客付款方式").ToString.Trim
                            txtC42.Text = dtO.Rows(X1)("收件人EMail").ToString.Trim
                            txtC70.Text = ""
                            ' Matches the row's 物流商 and 物流方式 against TBA104. If, say, provider X
                            ' with method Y has C02 of 80, TxtC77 gets CDBL_X of 80; with no match
                            ' it gets 0.
                            dtSE2.DefaultView.RowFilter = "A01='" & TxtC59.Text & "' AND A02='" & TxtC62.Text & "'"
                            If dtSE2.DefaultView.ToTable.Rows.Count > 0 Then
                                TxtC77.Text = CDBL_X(dtSE2.DefaultView.ToTable.Rows(0)("C02") & "")
                            Else
                                TxtC77.Text = "0"
                            End If

                            Dim mydt1 As DataTable
                            mydt1 = New DataTable '主檔變數
                            Dim mymr1 As DataRow
                            ' The 1=0 condition returns no rows, so the query only supplies the
                            ' TBB009L column layout for a new header row. The Cdays() value does
                            ' not change the result.
                            Str = "select * from TBB009L where C01='" & Cdays() & "' and 1=0"
                            mydt1 = AdoConn1.GetDataTable(AdoConn1, Str, sqlErr)
                            ' sqlErr is the same variable used for the schema query; a non-empty
                            ' value aborts the whole import.
                            If sqlErr.Trim <> "" Then
                                Err.Description = sqlErr
                                Err.Raise(1)
                            Else
                                ' These two columns exist only in this in-memory table, so the
                                ' extra texts from txtPS and txtPS1 can travel with the header to
                                ' the save function.
                                mydt1.Columns.Add("txtPS", GetType(String)) '20170915 郵遞區號,統一編號,發票抬頭
                                mydt1.Columns.Add("txtPS1", GetType(String)) '20170915 郵遞區號,統一編號,發票抬頭
                            End If
                            mymr1 = mydt1.NewRow
                            mymr1("A01") = TxtA01.Text
                            mymr1("A02") = "A"
                            mymr1("C01") = ""
                            mymr1("C02") = ""
                            mymr1("C03") = TxtC03.Text '說明
                            ' TxtC04, TxtC24 and TxtC60 are not filled from the preview row, so
                            ' they carry whatever the form currently holds.
                            mymr1("C04") = TxtC04.Text
                            mymr1("C05") = dtO.Rows(X1)("服務員").ToString.Trim  '服務員
                            mymr1("C10") = 0
                            mymr1("C11") = 0
                            mymr1("C12") = 0
                            mymr1("C13") = 0
                            mymr1("C14") = 0
                            mymr1("C15") = 0
                            mymr1("C23") = strUserName
                            mymr1("C24") = TxtC24.Text
                            mymr1("C25") = 0
                            mymr1("C26") = 0
                            mymr1("C27") = ""
                            mymr1("C30") = 0
                            mymr1("C31") = 0
                            mymr1("C32") = 0
                            mymr1("C33") = ""
                            mymr1("C34") = ""
                            mymr1("C35") = TxtC35.Text
                            mymr1("C36") = TxtC36.Text
                            mymr1("C37") = TxtC37.Text
                            mymr1("C38") = TxtC38.Text
                            mymr1("C39") = TxtC39.Text
                            mymr1("C40") = TxtC40.Text
                            mymr1("C41") = TxtC41.Text
                            mymr1("C42") = txtC42.Text
                            mymr1("C43") = ""
                            mymr1("C44") = 0
                            mymr1("C45") = 0
                            mymr1("C46") = txtC46.Text
                            mymr1("C47") = LabelC46.Text
                            mymr1("C48") = "Y"
                            mymr1("C49") = TxtC49.Text
                            mymr1("C50") = TxtC50.Text
                            mymr1("C51") = TxtC51.Text
                            mymr1("C52") = 9
                            mymr1("C53") = TxtC01.Text
                            ' Records the current time of day as hours and minutes, e.g. 14:05.
                            mymr1("C54") = Format(TimeOfDay, "HH:mm")
                            mymr1("C55") = TxtC55.Text
                            mymr1("C56") = TxtC56.Text
                            mymr1("C57") = ""
                            ' CINT_X converts the 報價有效天數 text from the preview row into an integer
                            ' for the header.
                            mymr1("C58") = CINT_X(dtO.Rows(X1)("報價有效天數").ToString.Trim)
                            mymr1("C59") = TxtC59.Text
                            mymr1("C60") = TxtC60.Text
                            mymr1("C61") = 0
                            mymr1("C62") = TxtC62.Text
                            ' Appending an empty string turns a Nothing SelectedValue into a
                            ' string instead of storing Nothing.
                            mymr1("C63") = ComboC63.SelectedValue & ""
                            mymr1("C64") = ""
                            mymr1("C65") = ""
                            mymr1("C66") = ""
                            mymr1("C67") = ""
                            mymr1("C68") = ""
                            mymr1("C69") = ""
                            mymr1("C70") = ""
                            mymr1("C71") = 0
                            mymr1("C72") = ""
                            mymr1("C73") = ""
                            mymr1("C74") = ""
                            mymr1("C75") = ""
                            mymr1("C76") = "Y"
                            mymr1("C77") = TxtC77.Text
                            mymr1("C78") = ""
                            mymr1("C79") = 0
                            mymr1("C80") = 0
                            ' C81 and C82 both take dayHms(), and C83 and C84 both take
                            ' PubLoginID, so created and last-changed stamps start out equal.
                            mymr1("C81") = dayHms()
                            mymr1("C82") = dayHms()
                            mymr1("C83") = PubLoginID
                            mymr1("C84") = PubLoginID
                            mymr1("C85") = 0
                            mymr1("C86") = ""
                            mymr1("C87") = ""
                            mymr1("C88") = ""
                            mymr1("C89") = ""
                            mymr1("C90") = ""
                            mymr1("C91") = ""
                            mymr1("C92") = 0
                            mymr1("C93") = 0

                            mymr1("txtPS") = txtPS.Text '20170915 郵遞區號,統一編號,發票抬頭
                            mymr1("txtPS1") = txtPS1.Text '20170915 郵遞區號,統一編號,發票抬頭

                            mydt1.Rows.Add(mymr1)

                            '先取報價單商品-------------(參考AddD1)-------------
                            mydt3.Clear() 'Clear商品
                            ' Selects only the product rows of this quotation's 編號 and skips rows
                            ' with no product code.
                            dtP.DefaultView.RowFilter = "編號='" & dtO.Rows(X1)("編號").ToString.Trim & "' and 商品代碼<>''"
                            Dim iptHead As Double
                            For X2 = 0 To dtP.DefaultView.ToTable.Rows.Count - 1
                                ' The line amount is quantity times unit price, with a blank
                                ' counted as 0. For example, quantity "2" and price "150" give
                                ' 300; a blank quantity gives 0.
                                iptHead = IIf(dtP.DefaultView.ToTable.Rows(X2)("商品數量").ToString.Trim = "", 0, dtP.DefaultView.ToTable.Rows(X2)("商品數量").ToString.Trim) * _
                                IIf(dtP.DefaultView.ToTable.Rows(X2)("商品單價").ToString.Trim = "", 0, dtP.DefaultView.ToTable.Rows(X2)("商品單價").ToString.Trim)
                                Dim mymr As DataRow
                                mymr = mydt3.NewRow
                                mymr("G2D") = "DL"
                                mymr("G2Image") = Nothing
                                mymr("C01") = dtP.DefaultView.ToTable.Rows(X2)("商品代碼").ToString.Trim
                                mymr("C01Name") = dtP.DefaultView.ToTable.Rows(X2)("商品名稱").ToString.Trim
                                mymr("C02") = dtP.DefaultView.ToTable.Rows(X2)("商品數量").ToString.Trim
                                mymr("C03") = dtP.DefaultView.ToTable.Rows(X2)("商品單價").ToString.Trim
                                mymr("C04") = iptHead
                                mymr("C06") = 100
                                mymr("C07") = "" '單位售價俱樂部點數/ end用N來隱藏資料
                                mymr("C08") = ""
                                mymr("C10") = ""
                                mymr("C05") = dtO.Rows(X1)("服務員").ToString.Trim  '服務員
                                mymr("C05Name") = ""
                                mymr("kindid") = ""
                                mymr("staffp") = 0
                                mymr("C11") = ""
                                mymr("C12") = ""
                                ' ctime4 is given the one-based position of the line within this
                                ' quotation (1, 2, 3, …).
                                mymr("C13") = ctime4(X2 + 1, "")
                                mymr("C14") = 0
                                mymr("C15") = 0
                                mymr("C16") = 0
                                mymr("A03") = 0  '01.條碼 Add 20160616
                                mymr("G2Flag") = ""
                                mymr("C17") = "" '組合品
                                mymr("C17List") = ""  '組合品列表
                                mymr("inv") = 0  '庫存
                                mymr("ord") = 0  '缺貨
                                mymr("pur") = 0  '已採購
                                mymr("DefAmt") = 0  '加購金額
                                mymr("C19") = "" '25
                                mymr("C20") = "" '26
                                mymr("C21") = "" '27
                                mymr("C22") = "" '28,TW_Num
                                mymr("C23") = "" '29,CN_Num
                                mymr("C24") = 0 '30,CN_Price
                                mymr("C25") = 0 '31,TW_Price
                                ' Finds this product's free value in the TBA011 lookup; a product
                                ' missing from it gets an empty string.
                                dtSEL.DefaultView.RowFilter = "A01='" & dtP.DefaultView.ToTable.Rows(X2)("商品代碼").ToString.Trim & "'"
                                If dtSEL.DefaultView.Count > 0 Then
                                    mymr("free") = dtSEL.DefaultView.ToTable.Rows(0)("free") & ""
                                Else
                                    mymr("free") = ""
                                End If
                                ' The filter is reset after each lookup so the shared view is left
                                ' unfiltered after each line.
                                dtSEL.DefaultView.RowFilter = ""
                                mydt3.Rows.Add(mymr)
                            Next
                            '-----------抓商品的C17成套
                            Dim itmp111 As String = ""
                            Dim dt1 As DataTable
                            dt1 = New DataTable '主檔變數
                            itmp111 = ""
                            ' Builds a second code list, this time from the lines actually placed
                            ' in mydt3 for this quotation, skipping blank codes.
                            For X2 = 0 To mydt3.Rows.Count - 1
                                If Trim(mydt3.Rows(X2)("C01") & "") <> "" Then
                                    itmp111 += String.Format("{0},", SqlInsert(mydt3.Rows(X2)("C01").ToString.Trim, False))
                                End If
                            Next
                            If itmp111.Trim() <> "" Then
                                itmp111 = itmp111.Substring(0, itmp111.Length - 1)
                                Str = " select A01,C09 from TBA011 "
                                Str += String.Format(" where A01 in({0})", itmp111)
                                Str += " and C51<>''" '20190307 只有組合品要才扣商品，非組合品只扣主商品，但還是要+加購數
                                ' Uses the shared command object, which still carries the open
                                ' transaction, so this read runs inside the same transaction as
                                ' the saves.
                                AdoConn1.objCmd.CommandText = Str
                                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                                AdoConn1.objAdapt.Fill(dt1)
                                ' Making A01 the primary key lets Rows.Find look a product up by
                                ' its code.
                                dt1.PrimaryKey = New DataColumn() {dt1.Columns("A01")}
                                If dt1.Rows.Count > 0 Then
                                    For X2 = 0 To mydt3.Rows.Count - 1
                                        ' Rows.Find returns Nothing when the code is absent, and
                                        ' IndexOf then gives -1. Any other index means the product
                                        ' has a non-empty C51 and is marked 組合品.
                                        If Not dt1.Rows.IndexOf(dt1.Rows.Find(New Object() {mydt3.Rows(X2)("C01")})) = -1 Then
                                            '是成套品則儲值扣現
                                            mydt3.Rows(X2)("C17") = "組合品"
                                            mydt3.Rows(X2)("C17List") = ""  '20190418
                                        End If
                                    Next
                                End If
                            End If
                            ' The temporary lookup table is cleared and disposed on every pass,
                            ' whether or not a query ran.
                            dt1.Clear()
                            dt1.Dispose()

                            ' mydt2 is shared like mydt3 and is cleared for the same reason before
                            ' the service lines are added.
                            mydt2.Clear() 'Clear服務
                            dtS.DefaultView.RowFilter = "編號='" & dtO.Rows(X1)("編號").ToString.Trim & "' and 服務代碼<>''"
                            Dim iptHead2 As Double
                            For X2 = 0 To dtS.DefaultView.ToTable.Rows.Count - 1
                                ' Same amount rule as products: service quantity times service
                                ' price with blanks as 0. For example, 3 × 200 gives 600.
                                iptHead2 = IIf(dtS.DefaultView.ToTable.Rows(X2)("服務數量").ToString.Trim = "", 0, dtS.DefaultView.ToTable.Rows(X2)("服務數量").ToString.Trim) * _
                                IIf(dtS.DefaultView.ToTable.Rows(X2)("服務單價").ToString.Trim = "", 0, dtS.DefaultView.ToTable.Rows(X2)("服務單價").ToString.Trim)
                                Dim mymr As DataRow
                                mymr = mydt2.NewRow
                                mymr("G1D") = "DL"
                                mymr("C01") = dtS.DefaultView.ToTable.Rows(X2)("服務代碼").ToString.Trim
                                mymr("C01Name") = dtS.DefaultView.ToTable.Rows(X2)("服務名稱").ToString.Trim
                                ' For services, C02 holds the unit price, C03 the line amount, and
                                ' C22 the quantity.
                                mymr("C02") = dtS.DefaultView.ToTable.Rows(X2)("服務單價").ToString.Trim
                                mymr("C03") = iptHead2 '彼單買了多少錢
                                mymr("C07") = 100
                                mymr("C09") = ""
                                mymr("C10") = ""
                                mymr("G1Flag") = ""
                                mymr("C15") = ""
                                mymr("C15Name") = ""
                                mymr("C17") = ""
                                mymr("C04") = dtO.Rows(X1)("服務員").ToString.Trim
                                mymr("C04Name") = ""
                                mymr("C18") = ""
                                mymr("C19") = ""
                                mymr("C20") = ctime4(X2 + 1, "")
                                mymr("C21") = 0
                                mymr("C22") = dtS.DefaultView.ToTable.Rows(X2)("服務數量").ToString.Trim
                                mymr("C23") = 0
                                mymr("A03") = 0  '01.條碼 Add 20160616
                                mymr("G1Flag") = ""
                                mymr("DefAmt") = 0  '加購金額
                                mydt2.Rows.Add(mymr)
                            Next

                            ' Called after both line tables are filled; its work is not visible in
                            ' this file.
                            Call SamMoney(True, True, True)

                            ' C31 and C32 of the header are overwritten from Txttax1 and Txttax2
                            ' after SamMoney has run, not taken from the preview.
                            mydt1.Rows(0)("C31") = Txttax1.Text
                            mydt1.Rows(0)("C32") = Txttax2.Text

                            Dim ff As String = ""
                            Dim ff2 As String = ""
                            ' mydt4 is emptied so no serial-number rows are saved with an imported
                            ' quotation.
                            mydt4.Clear() 'Clear序號    -----(參考AddD2)-------------
                            ' Saves the header and its line tables in one call. On failure, ff2
                            ' carries the message raised to the rollback handler; on success, ff
                            ' is passed to the price check that follows.
                            If fun_save_報價單(AdoConn1, Me.Name, myDataFlag, _
                                                 mydt1, mydt2, mydt3, mydt4, ff, ff2) = False Then
                                Err.Description = ff2
                                Err.Raise(1)
                            End If
                            Dim Mystring As String = ""
                            Mystring = ""
                            ' If the price check fails, PuC879 decides the outcome. For D or E,
                            ' Mystring is shown and the user may continue; any other setting
                            ' aborts the import with Mystring as the message.
                            If fun_售價_員工價_chack(AdoConn1, ff, "TBB009L", Mystring) = False Then
                                Select Case PuC879
                                    Case "D", "E"
                                        Dim strMessage As New System.Text.StringBuilder
                                        strMessage.Append(sqlErr)
                                        fun_sbTxtopen(fw("以下資料請查看!!"), strMessage)
                                        If PuC879 = "A" Or PuC879 = "D" Then
                                            sqlErr = "有單位售價低於,員工價請查看後!!"
                                        Else
                                            sqlErr = "有單位售價低於,平均成本請查看後!!"
                                        End If
                                        sqlErr += vbCrLf & _
                                                   "確定繼續交易!!"
                                        Dim fm14 As New frmMessage6()
                                        Dim msgReturnDefine As Boolean = False 'Return TRUE OR FALSE
                                        fm14.gHelp("", Mystring, msgReturnDefine)
                                        ' When the dialog returns False the user declined, so an
                                        ' error is raised and every quotation of the run is rolled
                                        ' back.
                                        If msgReturnDefine = False Then
                                            Err.Description = "取消交易"
                                            Err.Raise(1)
                                        End If
                                    Case Else
                                        Err.Description = Mystring
                                        Err.Raise(1)
                                End Select

                            End If

                            ' Repeats the CLSTXT call made before the loop so each preview row is
                            ' loaded into the panel starting from the same state.
                            add1 = CLSTXT(Me.Panel1, "TextBox")
                            ProgressBar1.Value += 1
                            Me.LabLoad.Text = "" & Me.ProgressBar1.Value & "/" & dtO.Rows.Count
                            ' Yields to the message loop on every second quotation, keeping the
                            ' progress display responsive without pumping messages on every pass.
                            If ProgressBar1.Value Mod 2 = 0 Then
                                System.Windows.Forms.Application.DoEvents()
                            End If

                        Next
                        ' Commit happens only after every quotation has been saved and checked, so
                        ' the import either stores all rows or none.
                        AdoConn1.objCmd.Transaction.Commit()

                        TL1.Visible = False
                        TL1.Refresh()
                        MsgBox_fw("匯入成功，共產生" & dtO.Rows.Count.ToString & "張報價單，您可使用【查詢】找到您所匯入的資料。")
                        lblFile.Text = ""
                        ' After success the file label is emptied and the clear handler is invoked
                        ' so the preview cannot be imported a second time.
                        btnClear_Click(btnAgain, EventArgs.Empty)
                    Catch ex As Exception
                        ' Undoes every quotation saved in this run. The message already in
                        ' Err.Description is then re-raised so the outer Catch can show it.
                        AdoConn1.objCmd.Transaction.Rollback()
                        Err.Description = Err.Description
                        Err.Raise(1)
                    End Try
                Catch ex As Exception
                    ' Shows the message raised from any step, including the rollback path, with
                    ' PuMsgHand as the box title.
                    MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, PuMsgHand)
                Finally
                    ' Runs on success and failure alike, restoring the overlay, cursor handling,
                    ' button and combo that were changed at the start.
                    Me.PanLoad.Visible = False
                    Call sub_FormLoadMose(False)
                    btnAdd.Enabled = True
                    ComboC122.Enabled = True
                    TL1.Visible = False
                    TL1.Refresh()
                    Me.PanLoad.Visible = False
                    System.Windows.Forms.Application.DoEvents()
                End Try
            End If


        End If

    End Sub

End Class
