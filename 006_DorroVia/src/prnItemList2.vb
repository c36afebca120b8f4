' The product-per-warehouse pop-up under the name its callers use: prnItemListP is that screen.
Public Class prnItemList2
    Inherits prnItemListP

    Public Sub New()
        MyBase.New()
        Me.Name = "prnItemList2"
    End Sub
End Class
