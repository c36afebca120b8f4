' The e-invoice data screen that frmDSInvoice's 電子發票取號 opens: frmInvoceData1 holds it (its Load handler bears this name).
Public Class frmInvoceData
    Inherits frmInvoceData1
End Class
