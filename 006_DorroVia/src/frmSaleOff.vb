' The discount screen that quotations, repairs and order deletions open: frmSaleOff2 is that
' screen; pub_type1 ("S" service, "I" item) and cus_id tell it what to list.
Public Class frmSaleOff
    Inherits frmSaleOff2
    Public pub_type1 As String = ""
    Public cus_id As String = ""
End Class
