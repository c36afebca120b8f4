' Partial form class whose fields hold preset defaults, and whose constructor only builds the
' designer-defined controls.
Partial Public Class frmPurchasePrnEn
    Dim cPrnNum As String
    Dim nMaxLine As Integer = 34
    Dim nManLine As Integer = 3
    Dim strMail As String = "", strC02 As String = ""
    Dim Orderby As String = ""
    Dim EXEC1 As Boolean = True
    Dim mybolSendMail As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
