''' <summary>
''' The price-code picker under the name its callers use: the same gHelp(aRet, cMcode, OpFlag, bolPos)
''' as frmDailySaleSaleCode.
''' </summary>
Public Class frmDailySaleSaleCode1
    Inherits frmDailySaleSaleCode
End Class
