''' <summary>進貨匯入: the sheet's item codes (A), quantities (B), prices (C), lots (D) and expiry dates (E) from row 2 on, and the warehouse they are received in.</summary>
Public Class frmItemReceivedInput
    Public Sub New()
        InitializeComponent()
        Fields = {"C01", "C04", "C05", "批號", "有效日"} : NumberFields = {"C04"} : BlankZeroFields = {"C05"} : ShowWarehouse = True
    End Sub

    ''' <summary>True with the rows read in dt (C01, C04 quantity, C05 price, 批號, 有效日), the refused rows in aTB and the warehouse picked in cStore.</summary>
    Public Function gHelp(ByRef aTB() As String, ByRef dt As DataTable, ByRef cStore As String) As Boolean
        lReturn = False
        ShowDialog()
        aTB = Errs.ToArray
        If lReturn Then dt.Merge(Lines, False, MissingSchemaAction.Add) : cStore = ComboWH.SelectedValue & ""
        Return lReturn
    End Function
End Class
