' The 設定 link of the 多元支付 panel (frmDailySalePOSEZ, frmDailySale) opens the card machine and multi-payment settings: frmCCardSet.
Public Class frmCCardSetD
    Inherits frmCCardSet
End Class
