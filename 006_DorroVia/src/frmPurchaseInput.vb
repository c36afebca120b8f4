''' <summary>採購單資料匯入: the sheet's item codes (A), quantities (B) and prices (C, blank for the item's last price) from row 2 on, and the warehouse of the order.</summary>
Public Class frmPurchaseInput
    Public Sub New()
        InitializeComponent()
        Fields = {"C01", "C03", "C04"} : NumberFields = {"C03"} : BlankZeroFields = {"C04"} : ShowWarehouse = True
    End Sub

    ''' <summary>True with the rows read in a2 (C01 item, C03 quantity, C04 price), their column names in a1 and the warehouse picked in a3.</summary>
    Public Function gHelp(ByRef a1 As Object, ByRef a2 As Object, ByRef a3 As Object) As Boolean
        lReturn = False
        ShowDialog()
        a1 = Fields
        If lReturn Then a2.Merge(Lines, False, MissingSchemaAction.Add) : a3 = ComboWH.SelectedValue & ""
        Return lReturn
    End Function
End Class
