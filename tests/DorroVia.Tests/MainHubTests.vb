Imports Xunit
Imports DorroVia

' The main window's hubs (purchasing, stock, accounts, receivables, work, sales reports) open each of their screens through their own
' buttons. There is no database: a screen may stop on it in its load; every modal window is closed as it opens.
Public Class MainHubTests
    ''' <summary>The screens whose code is on the stack: that shows a window, or that an exception (a load stopped on the
    ''' missing database) passed through.</summary>
    Private Shared Function Screens(ByVal st As Diagnostics.StackTrace) As IEnumerable(Of String)
        Return From fr In st.GetFrames() Where fr.GetMethod() IsNot Nothing AndAlso GetType(Form).IsAssignableFrom(fr.GetMethod().DeclaringType) Select fr.GetMethod().DeclaringType.Name
    End Function

    ''' <summary>Runs click and gives the type names of the screens that opened: the modal windows, the screens under a
    ''' message box, and those whose load stopped before they showed. A screen that closed itself in its load stays listed
    ''' as open, disposed, and leaves a message that would end the next modal window at once: it is taken off the list and
    ''' the messages are run first.</summary>
    Friend Shared Function Opened(ByVal click As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim loadFailed As Threading.ThreadExceptionEventHandler = Sub(s, e) seen.AddRange(Screens(New Diagnostics.StackTrace(e.Exception)))
        For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.IsDisposed).ToList()
            GetType(FormCollection).GetMethod("Remove", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Application.OpenForms, New Object() {f})
        Next
        Application.DoEvents()
        AddHandler Application.ThreadException, loadFailed
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   seen.AddRange(Screens(New Diagnostics.StackTrace()))
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso Not x.IsDisposed).ToList()
                                       seen.Add(f.GetType().Name)
                                       f.Close()
                                   Next
                               End Sub
            t.Start()
            Try
                click()
            Catch ex As Reflection.TargetInvocationException
                seen.AddRange(Screens(New Diagnostics.StackTrace(ex.InnerException)))
            End Try
        End Using
        RemoveHandler Application.ThreadException, loadFailed
        Return seen
    End Function

    Private Shared Sub OpensEach(ByVal hub As Form, ByVal ParamArray buttonAndScreen() As String)
        Using hub
            For i As Integer = 0 To buttonAndScreen.Length - 1 Step 2
                Dim button As Control = hub.Controls.Find(buttonAndScreen(i), True)(0)
                Assert.Contains(buttonAndScreen(i + 1), Opened(Sub() GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(button, New Object() {EventArgs.Empty})))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Purchasing_hub_opens_the_supplier_order_receipt_and_return_screens()
        OpensEach(New frmMainSupplier, "cmdSupplier", "frmSupplier", "cmdPurchase0", "frmPurchase0", "cmdPurchase3", "frmPurchase3",
                  "cmdPurchase", "frmPurchase", "cmdPurchaseEn", "frmPurchaseEn", "cmdOrderToPur", "frmOrderToPur",
                  "cmdItemReceived", "frmItemReceived", "cmdItemReceived2", "frmItemReceived2", "cmdItemReturn", "frmItemReturn",
                  "cmdAdvancePay", "frmAdvancePay", "cmdAPLIstP2", "prnAPLIstP2")
    End Sub

    <Fact>
    Public Sub Stock_hub_opens_the_item_stock_transfer_and_processing_screens()
        OpensEach(New frmMainInvtry, "cmdItem", "frmItem", "cmdInvtry", "prnInvtry", "cmdDefOutof", "prnDefOutof",
                  "cmdInvtryChange", "frmInvtryChange", "cmdMaterialOut", "frmMaterialOut", "cmdMaterialReturn", "frmMaterialReturn",
                  "cmdTransferMaster", "frmTransferMaster", "cmdTransferMaster1", "frmTransferMaster1", "cmdBOM", "frmBOM",
                  "cmdBOMMaterialOut", "frmBOMMaterialOut", "cmdBOMItemReceived", "frmBOMItemReceived", "cmdItemList13", "frmItemList13",
                  "cmdItemList2", "frmItemList2", "cmdItemList8", "frmItemList8", "cmdItemList9", "frmItemList9",
                  "cmdItemAddBatch", "frmItemAddBatch", "cmdItemAddBatch_EZ", "frmItemAddBatch_EZ", "cmdItemDataIn", "frmItemDataIn",
                  "cmdItemCus2", "frmItemCus")
        Using hub As New frmMainInvtry, dataIn As New frmItemDataIn, cus2 As New frmItemCus2
            Assert.Equal(dataIn.Text, hub.Controls.Find("cmdItemDataIn", True)(0).Text)
            Assert.Equal(cus2.Text, hub.Controls.Find("cmdItemCus2", True)(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub Accounts_hub_opens_the_ledger_bank_bill_and_statement_screens()
        OpensEach(New frmMainAC, "cmdACS", "frmACS", "cmdACSet", "frmACSet", "cmdAdvancePay", "frmAdvancePay", "cmdAdvanceRec", "frmAdvanceRec",
                  "cmdBank", "frmBankTranSaction", "cmdAccBankList", "prnAccBankList", "cmdbillreceivable", "prnbillreceivableList",
                  "cmdBillspayable", "prnBillspayableList", "cmdBalanceSheet", "prnBalanceSheet", "cmdIncomeStatement", "prnIncomeStatement1",
                  "cmdPostMonyClose", "frmPostMonyClose", "cmdMainGA", "frmMainGA", "cmdCashList", "prnCashList",
                  "cmdPaymentprn", "frmPaymentprn", "cmdPettycashprn", "frmPettycashprn")
    End Sub

    <Fact>
    Public Sub Receivables_hub_opens_the_receipt_list_and_reconciliation_screens()
        OpensEach(New frmMainAR, "cmdAdvanceRec", "frmAdvanceRec", "cmdARToReverseAll", "frmItemList8", "cmdARDayList", "prnARDayList",
                  "cmdARListP2", "prnARListP2", "cmdbillreceivableList", "prnbillreceivableList",
                  "cmdQuotationToOD1", "frmQuotationToOD1", "cmdQuotationToOD2", "frmQuotationToOD2")
    End Sub

    <Fact>
    Public Sub Work_hub_opens_the_work_query_leave_list_and_working_hours()
        OpensEach(New frmMainInWork, "cmdWorkQuest", "frmWorkQuest", "cmdWorkList1", "prnWorkList1", "cmdWorkTime", "prnWorkTime")
    End Sub

    <Fact>
    Public Sub Sales_report_hub_opens_each_report_of_its_panels()
        OpensEach(New frmMainprnSale2, "ButtonSaleALL", "prnTradeTotal", "ButtonSaleDetail", "prnTradeDetial", "btnCostlist", "prnTradeRankingsCustomer",
                  "btnServiceRank", "prnTradeRankingsService", "btnProfitRank", "prnProfitRankingsItemvb", "btn1080", "prnTimeReport",
                  "btnTransaction", "prnTransaction", "btnItemList2", "frmItemList2", "btnItemOrderDl_SP", "prnItemOrderDl_SP")
    End Sub
End Class
