' The product status pop-up of prnItemList: prnItemList is that screen.
Public Class prnItemList3
    Inherits prnItemList
End Class
