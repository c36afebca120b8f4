''' <summary>BOM匯入: the sheet's item codes (A) and quantities (B) from row 2 on, which frmBOM adds as the new order's lines.</summary>
Public Class frmBOMInput1
    Public Sub New()
        InitializeComponent()
        Fields = {"C01", "QTY"} : NumberFields = {"QTY"}
    End Sub

    ''' <summary>True with the rows read in c2 (C01 item, QTY quantity) and the refused rows in c1; c3 and c4 are the order's currency and department.</summary>
    Public Function gHelp(ByRef c1 As Object, Optional ByRef c2 As Object = Nothing, Optional ByVal c3 As Object = Nothing, Optional ByVal c4 As Object = Nothing) As Boolean
        lReturn = False
        ShowDialog()
        c1 = Errs.ToArray
        If lReturn Then c2.Merge(Lines, False, MissingSchemaAction.Add)
        Return lReturn
    End Function
End Class
