Partial Public Class prnInvtry

    ''' <summary>
    ''' Sets up the filters; the warehouse list offers ALL (the one-column-per-warehouse sheet of
    ''' cmdWHAll) when the warehouse is not locked. Item state follows TBA011.C27 (blank = in use),
    ''' stock state keeps stock other than 0 (B) or 0 (C), as the sale listings do.
    ''' </summary>
    Private Sub prnInvtry_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        SetFontSize(Me)
        If PuWarehouseInLock Then
            ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL("B"), "", {""}, {pub_全據點}, LabWarehouse)
        Else
            ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL("B"), "", {"ALL", ""}, {fw("全據點(分欄)"), pub_全據點}, LabWarehouse)
        End If
        ComboLists(ComboType, "select A01 as cNo,rtrim(A01)+' '+C01 as cText from TBA013 order by C02,A01", "space")
        ComboListsNotDB(ComboC27, {"", "A", "B"}, {"不區分", "使用中", "停用"})
        ComboListsNotDB(ComboA03, {"", "B", "C"}, {"不區分", "有庫存", "無庫存"})
        txtKW.BackColor = UnLockColor : TxtItem.BackColor = SelectColor
        ComboWarehouse_SelectionChangeCommitted(ComboWarehouse, EventArgs.Empty)
        ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub prnInvtry_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>說明?: the report's help, as the other reports' 說明? links open theirs (frmHelp, by the screen's name where no topic is given).</summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

End Class
