' The English Shopee statement: frmQuotationToOD1 is that screen.
Public Class frmQuotationToODEn
    Inherits frmQuotationToOD1
End Class
