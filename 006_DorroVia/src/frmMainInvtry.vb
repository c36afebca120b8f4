''' <summary>
''' A stock-management menu form. One shared click handler chooses the screen from the Name of the
''' clicked button. Screens that take a document number are started inline with gHelp(""), owned by
''' this form and disposed there, which leaves wsP as Nothing. All other screens are assigned to wsP
''' and shown modally at the end of the handler. On load the form sets its caption, icon and font,
''' and it applies funFrom權限表 only when a login ID is present.
''' </summary>
Public Class frmMainInvtry

    Private Sub frmMainInvtry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("庫存管理")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        If (PubLoginID.Trim <> "") Then funFrom權限表(Me)
    End Sub

    ''' <summary>
    ''' Opens the product and stock screens. frmItem is owned by this form, which it checks by name.
    ''' The processing order (加工單) and the transfers open through their gHelp on no document.
    ''' 可能重覆顧客 opens the customer merge frmItemCus, which shows the likely duplicates (frmItemCus2) as its owner.
    ''' </summary>
    Private Sub cmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdItem.Click, cmdInvtry.Click, cmdDefOutof.Click, cmdInvtryChange.Click, cmdMaterialOut.Click, cmdMaterialReturn.Click, cmdTransferMaster.Click, cmdTransferMaster1.Click, cmdBOM.Click, cmdBOMMaterialOut.Click, cmdBOMItemReceived.Click, cmdItemList2.Click, cmdItemList8.Click, cmdItemList9.Click, cmdItemList13.Click, cmdItemAddBatch.Click, cmdItemAddBatch_EZ.Click, cmdItemDataIn.Click, cmdItemCus2.Click
        ' wsP stays Nothing for the gHelp branches and for any name that is not listed, so the
        ' shared ShowDialog code at the end skips them.
        Dim wsP As Form = Nothing
        ' The handler dispatches on the Name string, so a button renamed in the designer matches
        ' no Case and opens nothing until its Case text is changed to match.
        Select Case CType(sender, Control).Name
            Case "cmdItem" : wsP = New frmItem
            Case "cmdInvtry" : wsP = New prnInvtry
            Case "cmdDefOutof" : wsP = New prnDefOutof
            Case "cmdInvtryChange" : wsP = New frmInvtryChange
            Case "cmdMaterialOut" : wsP = New frmMaterialOut
            Case "cmdMaterialReturn" : wsP = New frmMaterialReturn
            Case "cmdBOMMaterialOut" : wsP = New frmBOMMaterialOut
            Case "cmdBOMItemReceived" : wsP = New frmBOMItemReceived
            Case "cmdTransferMaster"
                Dim f As New frmTransferMaster : f.Owner = Me : f.gHelp("") : f.Dispose()
            Case "cmdTransferMaster1"
                Dim f As New frmTransferMaster1 : f.Owner = Me : f.gHelp("") : f.Dispose()
            Case "cmdBOM"
                Dim f As New frmBOM : f.Owner = Me : f.gHelp("") : f.Dispose()
            Case "cmdItemList2"
                Dim f As New frmItemList2 : f.Owner = Me : f.gHelp("") : f.Dispose()
            Case "cmdItemList8"
                Dim f As New frmItemList8 : f.Owner = Me : f.gHelp("") : f.Dispose()
            Case "cmdItemList9"
                Dim f As New frmItemList9 : f.Owner = Me : f.gHelp("") : f.Dispose()
            Case "cmdItemList13"
                ' frmItemList13 is the only screen in this list whose gHelp is called with no
                ' argument.
                Dim f As New frmItemList13 : f.Owner = Me : f.gHelp() : f.Dispose()
            Case "cmdItemAddBatch" : wsP = New frmItemAddBatch
            Case "cmdItemAddBatch_EZ" : wsP = New frmItemAddBatch_EZ
            Case "cmdItemDataIn" : wsP = New frmItemDataIn
            Case "cmdItemCus2" : wsP = New frmItemCus
        End Select
        ' The inline gHelp branches also reach this line; they have already disposed their screen,
        ' so exiting here keeps anything from being shown a second time.
        If wsP Is Nothing Then Exit Sub
        wsP.Owner = Me
        wsP.ShowDialog()
        ' A form shown with ShowDialog is only hidden when it closes, so it is disposed explicitly
        ' here.
        wsP.Dispose()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
