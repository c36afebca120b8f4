''' <summary>
''' 批次建立 of the item setup (frmSP2): items are created in batch from a sheet, which is the item import's job (frmItemInput2,
''' the one screen that inserts items), so this is that screen. It keeps its name, which the receipt it opens reads.
''' </summary>
Public Class frmItemAdd
    Inherits frmItemInput2
End Class
