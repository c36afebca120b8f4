''' <summary>積點變更 (修改積點 of prnPointEditDiff): frmCardAdd on the points of the customer code given.</summary>
Public Class frmCardAdd2
    Protected Overrides ReadOnly Property bolPoints As Boolean
        Get
            Return True
        End Get
    End Property
End Class
