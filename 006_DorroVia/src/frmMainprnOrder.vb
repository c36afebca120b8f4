''' <summary>訂單相關報表: the order reports, 商品訂購統計 (prnItemOrderMoth, the user's warehouse since 2000) and 檢貨列印 (prnItemOrderDl_SP).</summary>
Public Class frmMainprnOrder
    Public Sub New()
        InitializeComponent()
        AddReport("商品訂購統計", Sub()
                                   Dim f As New prnItemOrderMoth With {.Owner = Me}
                                   f.gHelp("A", Name, PuWarehouse, "2000/01/01", CDays(), "", "")
                               End Sub)
        AddReport("檢貨列印", Sub() ShowReport(New prnItemOrderDl_SP))
    End Sub
End Class
