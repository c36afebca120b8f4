''' <summary>
''' Menu window for the accounting screens. On load it sets the icon and font size, puts the form
''' name in front of the title when titletype is on, and applies the permission table once a user is
''' logged in. The buttons on cmd_Click are matched by name and opened as modal dialogs. The set-up,
''' bank and advance buttons open their screens through each screen's gHelp instead. Every screen
''' opened here is disposed once it returns.
''' </summary>
Public Class frmMainAC
    Private Sub frmMainAC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        ' With titletype on, the title gains the prefix "[frmMainAC]"; otherwise it is left as
        ' designed.
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        If PubLoginID.Trim <> "" Then funFrom權限表(Me)
    End Sub

    Private Sub cmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdACS.Click, cmdAccBankList.Click, cmdbillreceivable.Click, cmdBillspayable.Click, cmdBalanceSheet.Click, cmdIncomeStatement.Click, cmdPostMonyClose.Click, cmdMainGA.Click, cmdCashList.Click, cmdPaymentprn.Click, cmdPettycashprn.Click
        Dim f As Form = Nothing
        ' Each Case string must equal the Name of a button in the Handles list, because f is only
        ' assigned inside a matching Case.
        Select Case CType(sender, Button).Name
            Case "cmdACS" : f = New frmACS
            Case "cmdAccBankList" : f = New prnAccBankList
            Case "cmdbillreceivable" : f = New prnbillreceivableList
            Case "cmdBillspayable" : f = New prnBillspayableList
            Case "cmdBalanceSheet" : f = New prnBalanceSheet
            Case "cmdIncomeStatement" : f = New prnIncomeStatement1
            Case "cmdPostMonyClose" : f = New frmPostMonyClose
            Case "cmdMainGA" : f = New frmMainGA
            Case "cmdCashList" : f = New prnCashList
            Case "cmdPaymentprn" : f = New frmPaymentprn
            Case "cmdPettycashprn" : f = New frmPettycashprn
        End Select
        f.Owner = Me
        f.ShowDialog()
        f.Close()
        f.Dispose()
    End Sub

    Private Sub cmdACSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdACSet.Click
        Dim f As New frmACSet
        f.Owner = Me
        ' The window's current Left and Top are passed to gHelp as strings.
        f.gHelp(Left.ToString, Top.ToString)
        f.Dispose()
    End Sub

    Private Sub cmdBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBank.Click
        Dim f As New frmBankTranSaction With {.Owner = Me}
        f.gHelp()
        f.Dispose()
    End Sub

    Private Sub cmdAdvance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdvancePay.Click, cmdAdvanceRec.Click
        ' The sender's identity decides which advance screen opens; both are started through gHelp
        ' with an empty string.
        If sender Is cmdAdvancePay Then
            Dim f As New frmAdvancePay With {.Owner = Me}
            f.gHelp("")
            f.Dispose()
        Else
            Dim f As New frmAdvanceRec With {.Owner = Me}
            f.gHelp("")
            f.Dispose()
        End If
    End Sub
End Class
