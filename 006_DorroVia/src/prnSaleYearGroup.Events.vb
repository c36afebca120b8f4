Partial Public Class prnSaleYearGroup

    ''' <summary>
    ''' Sets up both tabs: the years (this year back ten, compared with the year before) and, for
    ''' the branch summary, the month/day range from the first of the year to today.
    ''' </summary>
    Private Sub prnSaleYearGroup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        SetFontSize(Me)
        ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL("B"), "", {""}, {pub_全據點}, LabWarehouse)
        Dim y As Integer = CDate(Cdays).Year
        Dim ys(10) As String
        For i As Integer = 0 To 10
            ys(i) = (y - i).ToString
        Next
        ComboListsNotDB(ComboYears, ys, ys)
        ComboListsNotDB(ComboYear1, ys, ys)
        ComboYears.SelectedValue = ys(0) : ComboYear1.SelectedValue = ys(0)
        Mask1.Text = "01/01"
        Mask2.Text = FormatDay(Cdays, "MM/dd")
        ms_ttf(Me, "微軟正黑體")
    End Sub

End Class
