' The Excel constants that screens use unqualified without importing the interop (Excel's own values).
Partial Module Fun_Excel
    Public Const xlCenter As Integer = -4108
    Public Const xlNone As Integer = -4142
End Module
