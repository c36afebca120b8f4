' Imports every previewed foreign quotation in dtO into the database inside one transaction when
' btnAdd is clicked. For each order row it fills the form's text boxes and builds a one-row header
' table shaped like TBB009Q. It gathers that order's product lines from dtP into mydt3 and its
' service lines from dtS into mydt2 by matching 編號, then passes all three tables to
' fun_save_國外報價單. Lookups from TBA011 and TBA104 are read once before the loop and filtered per
' order or per line. A failed query or save rolls back every order written so far and shows the
' error; only a full run commits, reports the count and clears the preview.
Partial Public Class frmQuotationEnInput
    Inherits System.Windows.Forms.Form

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Dim xErr As String = "", strSQL As String = ""
        ' An empty preview ends the import before any UI state changes or a transaction is opened.
        If dtO.Rows.Count = 0 Then
            MsgBox_fw("預覽區無報價單資料可匯入")
            Exit Sub
        End If
        Dim strA01 As String
        Dim strMsg As String = ""
        ' Only the first preview row's order date, orderer name, mobile and phone are checked. If
        ' findorder returns False the import continues without asking. If it returns True with a
        ' non-empty message, the user must answer Yes to go on.
        If findorder(dtO.Rows(0)("訂購日期").ToString(), dtO.Rows(0)("訂購人").ToString(), dtO.Rows(0)("訂購人行動電話").ToString(), dtO.Rows(0)("訂購人電話").ToString(), strMsg) = False Then

        ElseIf strMsg <> "" Then
            If MsgBox_fw(strMsg & strNewLine & strNewLine & "請問是否確定要匯入?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            Else
                Exit Sub
            End If
        End If
        ' The flag value 1 is later passed to fun_save_國外報價單 as the save mode.
        myDataFlag = 1 '新增
        ' The button and ComboC122 are disabled before work starts, and this handler does not
        ' re-enable them.
        btnAdd.Enabled = False
        ComboC122.Enabled = False
        TL1.Visible = True
        TL1.Refresh()

        ' Pending cell edits in the grids are committed so that dtP and dtS hold the edited values
        ' before they are read.
        gvP.EndEdit()
        gvS.EndEdit()

        PanLoad.Visible = True

        ' The maximum is one more than the row count, and the value rises once per saved order.
        ' After a full run the value is therefore one short of the maximum.
        ProgressBar1.Maximum = dtO.Rows.Count + 1
        ProgressBar1.Value = 0
        LabLoad.Text = ProgressBar1.Value & "/" & dtO.Rows.Count
        ' Lets the progress panel paint before the long loop begins.
        Application.DoEvents()

        Try
            ' Called with True here and with False in the Finally block, so the pair always runs
            ' even when the import fails.
            sub_FormLoadMose(True)

            CLSTXT(Me.Panel1, "TextBox")

            strA01 = ""

            Try
                ' One transaction covers every order in dtO. Nothing is committed until the loop
                ' ends, so one bad order undoes all of them.
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
                '服務
                Dim dtGS1 As New DataTable
                Dim GS1Item As String = ""
                Dim cXErr As String = ""
                ' The filter is cleared so the code list spans the products of every order, not
                ' only the last filtered one.
                dtP.DefaultView.RowFilter = ""
                For x As Integer = 0 To dtP.DefaultView.ToTable.Rows.Count - 1
                    GS1Item &= SqlInsert(dtP.DefaultView.ToTable.Rows(x)("商品代碼") & "", False) & ","
                Next
                If GS1Item.Trim <> "" Then
                    ' Drops the trailing comma. For example, codes P1 and P2 give "…P1…,…P2…," and
                    ' the result ends after the second item.
                    GS1Item = Microsoft.VisualBasic.Left(GS1Item, GS1Item.Length - 1)
                End If
                ' C59 is aliased as free. Each product line later looks up its own value here at
                ' the line that sets nDr("free").
                strSQL = " select A01,C59 as free from TBA011 where A01 in(" & GS1Item & ")"
                dtGS1 = AdoConn1.GetDataTable(AdoConn1, strSQL, cXErr)
                If cXErr.Trim <> "" Then
                    ' A query error is turned into a raised error so the inner Catch rolls back.
                    Err.Description = cXErr
                    Err.Raise(1)
                End If

                Dim DtA104 As DataTable = New DataTable
                ' The whole TBA104 table is loaded once and filtered in memory for each order by
                ' logistics provider and method.
                strSQL = "select a.A01,a.A02,a.C02 from TBA104 a "
                DtA104 = AdoConn1.GetDataTable(AdoConn1, strSQL, cXErr)
                If cXErr.Trim <> "" Then
                    Err.Description = cXErr
                    Err.Raise(1)
                End If
                For l As Integer = 0 To dtO.Rows.Count - 1
                    TL1.Text = fw("處理中...") & (l + 1).ToString()
                    '資料

                    TL1.Refresh()
                    ' TxtA01 is blanked, so each header row is built with an empty A01.
                    TxtA01.Text = ""
                    TxtC01.Text = dtO.Rows(l)("訂購日期").ToString().Trim()
                    TxtC03.Text = dtO.Rows(l)("訂單備註").ToString().Trim()
                    ComboC05.SelectedValue = dtO.Rows(l)("服務員").ToString().Trim()
                    TxtC35.Text = dtO.Rows(l)("折扣").ToString().Trim()
                    TxtC36.Text = dtO.Rows(l)("運費").ToString().Trim()
                    TxtC37.Text = dtO.Rows(l)("收件人").ToString().Trim()
                    TxtC38.Text = dtO.Rows(l)("郵遞區號").ToString().Trim()
                    TxtC39.Text = dtO.Rows(l)("收件地址").ToString().Trim()
                    TxtC40.Text = dtO.Rows(l)("收件人行動電話").ToString().Trim()
                    TxtC41.Text = dtO.Rows(l)("收件人電話").ToString().Trim()
                    txtC46.Text = dtO.Rows(l)("訂金").ToString().Trim()
                    TxtC49.Text = dtO.Rows(l)("訂購人").ToString().Trim()
                    TxtC50.Text = dtO.Rows(l)("訂購人行動電話").ToString().Trim()
                    TxtC51.Text = dtO.Rows(l)("訂購人電話").ToString().Trim()
                    TxtC59.Text = dtO.Rows(l)("物流商").ToString().Trim()
                    TxtC62.Text = dtO.Rows(l)("物流方式").ToString().Trim()
                    TxtC55.Text = dtO.Rows(l)("統一編號").ToString().Trim()
                    TxtC56.Text = dtO.Rows(l)("發票抬頭").ToString().Trim()
                    LabelC46.Text = dtO.Rows(l)("顧客付款方式").ToString().Trim()
                    txtC42.Text = dtO.Rows(l)("收件人EMail").ToString().Trim()
                    txtC70.Text = ""
                    ' Picks the TBA104 row whose A01 and A02 equal the order's 物流商 and 物流方式.
                    DtA104.DefaultView.RowFilter = "A01='" & TxtC59.Text & "' AND A02='" & TxtC62.Text & "'"
                    If DtA104.DefaultView.ToTable.Rows.Count > 0 Then
                        ' The C02 amount is divided by the order's 匯率 when that rate is non-zero,
                        ' then rounded with RoundS to PuC748. For example, C02 = 120 and 匯率 = 30
                        ' give 4. A rate of zero leaves the raw C02 value in place.
                        TxtC77.Text = CDBL_X(DtA104.DefaultView.ToTable.Rows(0)("C02") & "")
                        If CDBL_X(dtO.Rows(l)("匯率").ToString().Trim()) <> 0 Then
                            TxtC77.Text = RoundS(CDBL_X(TxtC77.Text) / CDBL_X(dtO.Rows(l)("匯率").ToString().Trim()), PuC748)
                        End If
                    Else
                        ' When no provider and method pair matches, the value is 0.
                        TxtC77.Text = "0"
                    End If

                    Dim myDT As New DataTable

                    ' The "1=0" condition returns no rows, only the TBB009Q column layout. The
                    ' order's header row is built on that layout.
                    strSQL = "select * from TBB009Q where C01='" & Fun_Days.Cdays & "' and 1=0"
                    myDT = AdoConn1.GetDataTable(AdoConn1, strSQL, xErr)
                    If xErr.Trim() <> "" Then
                        Err.Description = xErr
                        Err.Raise(1)
                    Else
                        ' Two extra columns that TBB009Q does not supply carry the txtPS and
                        ' txtPS1 texts to the save routine.
                        myDT.Columns.Add("txtPS", GetType(String))
                        myDT.Columns.Add("txtPS1", GetType(String))
                    End If
                    Dim myDR As DataRow
                    myDR = myDT.NewRow
                    myDR("A01") = TxtA01.Text
                    myDR("A02") = "A" '--門市已離開(還在但不能修改);還未出貨(還在可以修改);S舊資料(已付款,未出貨)
                    myDR("C01") = ""
                    myDR("C02") = ""
                    myDR("C03") = TxtC03.Text
                    myDR("C04") = TxtC04.Text
                    myDR("C05") = dtO.Rows(l)("服務員").ToString().Trim()
                    myDR("C10") = 0
                    myDR("C11") = 0
                    myDR("C12") = 0
                    myDR("C13") = 0
                    myDR("C14") = 0
                    myDR("C15") = 0
                    myDR("C23") = Fun_Days.strUserName       '存入使用者名稱
                    myDR("C24") = TxtC24.Text
                    myDR("C25") = 0
                    myDR("C26") = 0
                    myDR("C27") = ""
                    myDR("C30") = 0
                    myDR("C31") = 0
                    myDR("C32") = 0
                    myDR("C33") = ""
                    myDR("C34") = ""
                    myDR("C35") = TxtC35.Text
                    myDR("C36") = TxtC36.Text
                    myDR("C37") = TxtC37.Text
                    myDR("C38") = TxtC38.Text
                    myDR("C39") = TxtC39.Text
                    myDR("C40") = TxtC40.Text
                    myDR("C41") = TxtC41.Text
                    myDR("C42") = txtC42.Text
                    myDR("C43") = ""
                    myDR("C44") = "0"
                    myDR("C45") = "0"
                    myDR("C46") = txtC46.Text
                    myDR("C47") = LabelC46.Text
                    myDR("C48") = "Y"
                    myDR("C49") = TxtC49.Text
                    myDR("C50") = TxtC50.Text
                    myDR("C51") = TxtC51.Text
                    myDR("C52") = 9
                    myDR("C53") = TxtC01.Text
                    ' Stores the current time of day as hours and minutes, for example 14:05.
                    myDR("C54") = Format(TimeOfDay, "HH:mm")
                    myDR("C55") = TxtC55.Text
                    myDR("C56") = TxtC56.Text
                    myDR("C57") = ""
                    ' CINT_X converts the 報價有效天數 text to an integer before it is stored.
                    myDR("C58") = CINT_X(dtO.Rows(l)("報價有效天數").ToString().Trim())
                    myDR("C59") = TxtC59.Text
                    myDR("C60") = TxtC60.Text
                    myDR("C61") = 0
                    myDR("C62") = TxtC62.Text
                    myDR("C63") = ComboC63.SelectedValue & ""
                    myDR("C64") = ""
                    myDR("C65") = ""
                    myDR("C66") = ""
                    myDR("C67") = ""
                    myDR("C68") = ""
                    myDR("C69") = ""
                    myDR("C70") = ""
                    myDR("C71") = 0
                    myDR("C72") = ""
                    myDR("C73") = ""
                    myDR("C74") = ""
                    myDR("C75") = ""
                    myDR("C76") = "Y" '明細 計入金額
                    myDR("C77") = TxtC77.Text
                    myDR("C78") = dtO.Rows(l)("幣別").ToString().Trim()
                    myDR("C79") = dtO.Rows(l)("匯率").ToString().Trim()
                    myDR("C80") = 0
                    myDR("C81") = dayHms
                    myDR("C82") = dayHms
                    myDR("C83") = PubLoginID
                    myDR("C84") = PubLoginID
                    myDR("C85") = 0
                    myDR("C86") = ""
                    myDR("C87") = ""
                    myDR("C88") = ""
                    myDR("C89") = ""
                    myDR("C90") = ""
                    myDR("C91") = ""
                    myDR("C92") = 0
                    myDR("C93") = 0
                    myDR("txtPS") = txtPS.Text
                    myDR("txtPS1") = txtPS1.Text
                    myDT.Rows.Add(myDR)

                    '服務
                    mydt3.Clear()
                    ' Selects this order's product lines in dtP by 編號. The same key is used for
                    ' dtS further down.
                    dtP.DefaultView.RowFilter = "編號='" & dtO.Rows(l)("編號").ToString().Trim() & "'"
                    For r As Integer = 0 To dtP.DefaultView.ToTable.Rows.Count - 1
                        ' An empty quantity or price counts as 0 and otherwise the texts are
                        ' multiplied. For example, quantity "3" and price "50" give 150.
                        Dim CC4 As Double = IIf(dtP.DefaultView.ToTable.Rows(r)("商品數量").ToString().Trim() = "", 0, dtP.DefaultView.ToTable.Rows(r)("商品數量").ToString().Trim()) * IIf(dtP.DefaultView.ToTable.Rows(r)("商品單價").ToString().Trim() = "", 0, dtP.DefaultView.ToTable.Rows(r)("商品單價").ToString().Trim())
                        Dim nDr As DataRow = mydt3.NewRow
                        nDr("G2D") = "DL"
                        nDr("G2Image") = Nothing
                        nDr("C01") = dtP.DefaultView.ToTable.Rows(r)("商品代碼").ToString().Trim()
                        nDr("C01Name") = dtP.DefaultView.ToTable.Rows(r)("商品名稱").ToString().Trim()
                        nDr("C02") = dtP.DefaultView.ToTable.Rows(r)("商品數量").ToString().Trim()
                        nDr("C03") = dtP.DefaultView.ToTable.Rows(r)("商品單價").ToString().Trim()
                        nDr("C04") = CC4
                        nDr("C06") = 100
                        nDr("C07") = ""
                        nDr("C08") = ""
                        nDr("C10") = ""
                        nDr("C05") = dtO.Rows(l)("服務員").ToString().Trim()
                        nDr("C05Name") = ""
                        nDr("kindid") = ""
                        nDr("staffp") = 0
                        nDr("C11") = ""
                        nDr("C12") = ""
                        ' ctime4 receives the 1-based position of the line within this order.
                        nDr("C13") = ctime4(r + 1, "")
                        nDr("C14") = 0
                        nDr("C15") = 0
                        nDr("C16") = 0
                        nDr("A03") = 0
                        nDr("G2Flag") = ""
                        nDr("C17") = ""
                        nDr("C17List") = ""
                        nDr("inv") = 0
                        nDr("ord") = 0
                        nDr("pur") = 0
                        nDr("DefAmt") = 0
                        nDr("C19") = ""
                        nDr("C20") = ""
                        nDr("C21") = ""
                        nDr("C22") = ""
                        nDr("C23") = ""
                        nDr("C24") = 0
                        nDr("C25") = 0

                        ' Looks up the product's free value from the TBA011 data read before the
                        ' loop. A product with no match gets an empty string.
                        dtGS1.DefaultView.RowFilter = "A01='" & dtP.DefaultView.ToTable.Rows(r)("商品代碼").ToString().Trim() & "'"
                        If dtGS1.DefaultView.Count > 0 Then
                            nDr("free") = dtGS1.DefaultView.ToTable.Rows(0)("free") & ""
                        Else
                            nDr("free") = ""
                        End If
                        ' The filter is reset so later lookups start from the full table.
                        dtGS1.DefaultView.RowFilter = ""
                        mydt3.Rows.Add(nDr)
                    Next


                    '若服務是組合商品
                    Dim aCodes As String = ""
                    Dim dtB01 As New DataTable
                    aCodes = ""
                    ' Lines with a blank product code are left out of the code list.
                    For i As Integer = 0 To mydt3.Rows.Count - 1
                        If Fun_App10.Trim(mydt3.Rows(i)("C01") & "") <> "" Then
                            aCodes &= String.Format("{0},", SqlInsert(mydt3.Rows(i)("C01").ToString().Trim(), False))
                        End If
                    Next
                    If aCodes.Trim <> "" Then
                        aCodes = aCodes.Substring(0, aCodes.Length - 1)
                        strSQL = " select A01,C09 from TBA011 "
                        strSQL &= String.Format(" where A01 in({0})", aCodes)
                        ' Only TBA011 rows with a non-empty C51 are returned, and only those lines
                        ' are marked 組合品.
                        strSQL &= " and C51<>''"
                        AdoConn1.objCmd.CommandText = strSQL
                        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                        AdoConn1.objAdapt.Fill(dtB01)
                        ' Making A01 the primary key allows Rows.Find to locate a line's product
                        ' code directly. When the code is not found, the index is below 0 and the
                        ' line is left unchanged.
                        dtB01.PrimaryKey = New DataColumn() {dtB01.Columns("A01")}
                        If dtB01.Rows.Count > 0 Then
                            For i As Integer = 0 To mydt3.Rows.Count - 1
                                If dtB01.Rows.IndexOf(dtB01.Rows.Find(New Object() {mydt3.Rows(i)("C01")})) >= 0 Then
                                    mydt3.Rows(i)("C17") = "組合品"
                                    mydt3.Rows(i)("C17List") = ""
                                End If
                            Next
                        End If
                    End If
                    ' dtB01 is a new table for each order and is released once the flags are set.
                    dtB01.Clear()
                    dtB01.Dispose()

                    '庫存
                    mydt2.Clear()
                    ' Service lines from dtS for this order are put into mydt2, which is cleared
                    ' first so earlier orders' lines do not carry over.
                    dtS.DefaultView.RowFilter = "編號='" & dtO.Rows(l)("編號").ToString().Trim() & "'"
                    For r As Integer = 0 To dtS.DefaultView.ToTable.Rows.Count - 1
                        ' Same empty-as-zero rule as for products. The total goes to C03, the unit
                        ' price to C02 and the quantity to C22.
                        Dim C4 As Double = IIf(dtS.DefaultView.ToTable.Rows(r)("服務數量").ToString().Trim() = "", 0, dtS.DefaultView.ToTable.Rows(r)("服務數量").ToString().Trim()) * IIf(dtS.DefaultView.ToTable.Rows(r)("服務單價").ToString().Trim() = "", 0, dtS.DefaultView.ToTable.Rows(r)("服務單價").ToString().Trim())
                        Dim nDR1 As DataRow = mydt2.NewRow
                        nDR1("G1D") = "DL"
                        nDR1("C01") = dtS.DefaultView.ToTable.Rows(r)("服務代碼").ToString().Trim()
                        nDR1("C01Name") = dtS.DefaultView.ToTable.Rows(r)("服務名稱").ToString().Trim()
                        nDR1("C02") = dtS.DefaultView.ToTable.Rows(r)("服務單價").ToString().Trim()
                        nDR1("C03") = C4
                        nDR1("C07") = 100
                        nDR1("C09") = ""
                        nDR1("C10") = ""
                        nDR1("G1Flag") = ""
                        nDR1("C15") = ""
                        nDR1("C15Name") = ""
                        nDR1("C17") = ""
                        nDR1("C04") = dtO.Rows(l)("服務員").ToString().Trim()
                        nDR1("C04Name") = ""
                        nDR1("C18") = ""
                        nDR1("C19") = ""
                        nDR1("C20") = ctime4(r + 1, "")
                        nDR1("C21") = 0
                        nDR1("C22") = dtS.DefaultView.ToTable.Rows(r)("服務數量").ToString().Trim()
                        nDR1("C23") = 0
                        nDR1("A03") = 0
                        nDR1("G1Flag") = ""
                        nDR1("DefAmt") = 0
                        mydt2.Rows.Add(nDR1)
                    Next
                    '稅額付款計算
                    SamMoney(True, True, True)
                    ' C31 and C32 take the values that SamMoney leaves in Txttax1 and Txttax2.
                    myDR("C31") = Txttax1.Text
                    myDR("C32") = Txttax2.Text
                    Dim xDocNo As String = ""
                    Dim xMsg As String = ""

                    ' A False result raises an error carrying xMsg. The inner Catch then rolls
                    ' back all orders of this run.
                    If fun_save_國外報價單(AdoConn1, Me.Name, myDataFlag, myDT, mydt2, mydt3, xDocNo, xMsg) = False Then

                        Err.Description = xMsg
                        Err.Raise(1)
                    End If

                    ' The text boxes are cleared so the next order starts from blank fields.
                    CLSTXT(Me.Panel1, "TextBox")

                    Me.ProgressBar1.Value += 1
                    LabLoad.Text = ProgressBar1.Value & "/" & dtO.Rows.Count
                    ' The UI is refreshed on every second order to keep the window responsive with
                    ' fewer repaints.
                    If ProgressBar1.Value Mod 2 = 0 Then
                        Application.DoEvents()
                    End If

                Next


                ' Reached only when every order saved without error.
                AdoConn1.objCmd.Transaction.Commit()
                TL1.Visible = False
                TL1.Refresh()
                MsgBox_fw("匯入成功，共產生" & dtO.Rows.Count.ToString() & "張報價單，您可使用【查詢】找到您所匯入的資料。")
                lblFile.Text = ""
                ' The clear button's handler is reused, with btnAgain as sender, to reset the
                ' preview after a successful import.
                btnClear_Click(Me.btnAgain, EventArgs.Empty)

            Catch ex As Exception
                ' Rolls back all orders written in this run. The error is then raised again with
                ' its description kept, so the outer Catch can show the message.
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Description = Err.Description
                Err.Raise(1)
            End Try

        Catch ex As Exception
            ' Every failure, including a query error, a save error or a rollback, ends here as a
            ' message box.
            MsgBox_fw(Err.Description, , PuMsgHand)
        Finally

            ' Runs on success and on failure alike, so the progress panel is always hidden
            ' afterwards.
            sub_FormLoadMose(False)
            PanLoad.Visible = False
        End Try
    End Sub
End Class
