''' <summary>
''' Menu window for receivables, titled 應收帳款. Load applies the icon, font size and permissions in
''' the same way as the other menu windows. cmd_Click chooses a screen by the control's name. Most
''' screens are stored in wsP and shown modally at the end. The reverse-all button instead opens
''' frmItemList8 through gHelp inside its own Case.
''' </summary>
Public Class frmMainAR

    Private Sub frmMainAR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("應收帳款")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        If (PubLoginID.Trim <> "") Then funFrom權限表(Me)
    End Sub

    ''' <summary>
    ''' Each button opens its receivables screen modally; the screens that start through gHelp are
    ''' opened that way.
    ''' </summary>
    Private Sub cmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdvanceRec.Click, cmdARToReverseAll.Click, cmdARDayList.Click, cmdARListP2.Click, cmdbillreceivableList.Click, cmdQuotationToOD1.Click, cmdQuotationToOD2.Click
        Dim wsP As Form = Nothing
        ' The sender is cast to Control rather than Button, so only its Name is relied on.
        Select Case CType(sender, Control).Name
            Case "cmdAdvanceRec" : wsP = New frmAdvanceRec
            Case "cmdARToReverseAll"
                Dim f As New frmItemList8
                f.Owner = Me
                f.gHelp("")
                f.Dispose()
            Case "cmdARDayList" : wsP = New prnARDayList
            Case "cmdARListP2" : wsP = New prnARListP2
            Case "cmdbillreceivableList" : wsP = New prnbillreceivableList
            Case "cmdQuotationToOD1" : wsP = New frmQuotationToOD1
            Case "cmdQuotationToOD2" : wsP = New frmQuotationToOD2
        End Select
        ' wsP stays Nothing after the cmdARToReverseAll branch, whose screen has already been
        ' shown and disposed, and also for any unmatched name.
        If wsP Is Nothing Then Exit Sub
        wsP.Owner = Me
        wsP.ShowDialog()
        wsP.Dispose()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
