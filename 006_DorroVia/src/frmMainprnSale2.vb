''' <summary>
''' A sales-report menu form. Four radio buttons switch the report panels through VISSUB and DIMSUB.
''' One click handler maps the report buttons to report forms, which are shown modally with this
''' form as owner and then disposed. frmItemList2 is the exception: it is started through gHelp and
''' the handler returns early.
''' </summary>
Public Class frmMainprnSale2

    ''' <summary>
    ''' The sales report menu: each of ButtonS1..S4 opens its panel of report buttons (VISSUB and
    ''' DIMSUB lay them out).
    ''' </summary>
    Private Sub frmMainprnSale2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("銷售報表")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        If (PubLoginID.Trim <> "") Then funFrom權限表(Me)
    End Sub

    Private Sub ButtonS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonS1.CheckedChanged, ButtonS2.CheckedChanged, ButtonS3.CheckedChanged, ButtonS4.CheckedChanged
        Dim rb As RadioButton = sender
        ' CheckedChanged fires both for the button that loses the check and for the one that gains
        ' it; only the newly checked button is handled.
        If Not rb.Checked Then Exit Sub
        ' The panel number is the last character of the button name, e.g. ButtonS3 gives 3.
        VISSUB(Me, CInt(Strings.Right(rb.Name, 1)))
        DIMSUB(Me, rb)
    End Sub

    Private Sub Report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaleALL.Click, ButtonSaleDetail.Click, btnCostlist.Click, btnServiceRank.Click, btnProfitRank.Click, btn1080.Click, btnTransaction.Click, btnItemList2.Click, btnItemOrderDl_SP.Click
        Dim frm As Form
        Select Case CType(sender, Control).Name
            Case "ButtonSaleALL" : frm = New prnTradeTotal
            Case "ButtonSaleDetail" : frm = New prnTradeDetial
            Case "btnCostlist" : frm = New prnTradeRankingsCustomer
            Case "btnServiceRank" : frm = New prnTradeRankingsService
            Case "btnProfitRank" : frm = New prnProfitRankingsItemvb
            Case "btn1080" : frm = New prnTimeReport
            Case "btnTransaction" : frm = New prnTransaction
            Case "btnItemList2"
                Dim f As New frmItemList2
                f.Owner = Me
                f.gHelp("")
                f.Dispose()
                Exit Sub
            ' Case Else is reached only by btnItemOrderDl_SP, the one handled button left, so frm
            ' is always assigned before it is used below.
            Case Else : frm = New prnItemOrderDl_SP
        End Select
        frm.Owner = Me
        frm.ShowDialog()
        frm.Dispose()
    End Sub
End Class
