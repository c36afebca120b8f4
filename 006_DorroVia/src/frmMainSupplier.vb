''' <summary>
''' A supplier and purchasing menu form. One handler chooses the screen from the Name of the clicked
''' button. List screens are assigned to wsP and shown modally at the end of the handler. Document
''' screens are started inline through gHelp, owned by this form and disposed at once, which leaves
''' wsP as Nothing. On load the form behaves like the other menu forms: it sets a caption with an
''' optional form-name prefix, the icon and the font size, and it calls funFrom權限表 only for a
''' non-blank login ID.
''' </summary>
Public Class frmMainSupplier

    Private Sub frmMainSupplier_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("廠商管理")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        If (PubLoginID.Trim <> "") Then funFrom權限表(Me)
    End Sub

    ''' <summary>
    ''' Opens the supplier, purchasing and payables screens; the order, receipt and return screens
    ''' open through their gHelp on no document, so they show the recent ones and can start a new one.
    ''' </summary>
    Private Sub cmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSupplier.Click, cmdPurchase0.Click, cmdPurchase3.Click, cmdPurchase.Click, cmdPurchaseEn.Click, cmdOrderToPur.Click, cmdItemReceived.Click, cmdItemReceived2.Click, cmdItemReturn.Click, cmdAdvancePay.Click, cmdAPLIstP2.Click
        Dim wsP As Form = Nothing
        ' Each Case string must match a name in the Handles list exactly; cmdAPLIstP2 keeps its
        ' mixed case in both places.
        Select Case CType(sender, Control).Name
            Case "cmdSupplier" : wsP = New frmSupplier
            Case "cmdPurchase0" : wsP = New frmPurchase0
            Case "cmdPurchaseEn" : wsP = New frmPurchaseEn
            Case "cmdPurchase3"
                Dim f As New frmPurchase3 : f.Owner = Me : f.gHelp("") : f.Dispose()
            Case "cmdPurchase"
                Dim f As New frmPurchase : f.Owner = Me : f.gHelp("") : f.Dispose()
            Case "cmdItemReceived"
                Dim f As New frmItemReceived : f.Owner = Me : f.gHelp("") : f.Dispose()
            Case "cmdItemReceived2"
                Dim f As New frmItemReceived2 : f.Owner = Me : f.gHelp("") : f.Dispose()
            Case "cmdItemReturn"
                Dim f As New frmItemReturn : f.Owner = Me : f.gHelp("") : f.Dispose()
            Case "cmdOrderToPur"
                ' strID starts empty and is passed to frmOrderToPur.gHelp together with the
                ' translated title 訂單轉採購單; this handler does not read it afterwards.
                Dim strID As String = ""
                Dim f As New frmOrderToPur
                f.Owner = Me
                f.gHelp(fw("訂單轉採購單"), strID)
                f.Dispose()
            Case "cmdAdvancePay" : wsP = New frmAdvancePay
            Case "cmdAPLIstP2" : wsP = New prnAPLIstP2
        End Select
        ' Because the inline gHelp branches leave wsP as Nothing, they end here and their screen
        ' is not shown a second time.
        If wsP Is Nothing Then Exit Sub
        wsP.Owner = Me
        wsP.ShowDialog()
        wsP.Dispose()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
