''' <summary>採購明細: the purchase reports, 採購未到貨 (frmItemList13), 預計到貨 (frmItemList10) and 採購建議 (frmPurchaseProposal).</summary>
Public Class frmMainprnPurchase
    Public Sub New()
        InitializeComponent()
        ' Each AddReport call pairs a caption with the action that runs for it. frmItemList13 and
        ' frmItemList10 are started through gHelp and disposed as soon as gHelp returns.
        AddReport("採購未到貨", Sub()
                                 Dim f As New frmItemList13 With {.Owner = Me}
                                 f.gHelp() : f.Dispose()
                             End Sub)
        AddReport("預計到貨", Sub()
                               Dim f As New frmItemList10 With {.Owner = Me}
                               f.gHelp("") : f.Dispose()
                           End Sub)
        AddReport("採購建議", Sub() ShowReport(New frmPurchaseProposal))
    End Sub
End Class
