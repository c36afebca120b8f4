' Reloads a tab's card settings into that tab's own controls whenever the user switches tabs, by
' sending each tab's data source and control set to ShowCardData.
Partial Public Class frmSMailCard
    Inherits System.Windows.Forms.Form

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        Select Case TabControl1.SelectedIndex
            Case 0
                ' Only the first tab passes a non-empty last argument, taken from Fun_frmAuto.fw;
                ' tabs 1 to 3 pass an empty string.
                ShowCardData(Fun_Days.PuC221, ckAuto1, RB1, RB4, txtT1, txtT2, txtT3, ComboT1, comboT2, PB14, Fun_frmAuto.fw("生日快樂"))
            Case 1
                ShowCardData(Fun_Days.PuC224, ckAuto2, RB21, RB24, txtT21, txtT22, txtT23, ComboT21, ComboT22, PB24, "")
            Case 2
                ShowCardData(Fun_Days.PuC225, ckAuto3, RB31, RB34, txtT31, txtT32, txtT33, ComboT31, ComboT32, PB34, "")
            Case 3
                ShowCardData(Fun_Days.PuC226, ckAuto4, RB41, RB44, txtT41, txtT42, txtT43, ComboT41, ComboT42, PB44, "")
            ' Selecting tab 4 or 5 reloads nothing, so those tabs keep whatever their controls
            ' already hold.
            Case 4
            Case 5
        End Select
    End Sub
End Class
