Imports Xunit
Imports DorroVia

' The multi-select filters of the report screens (frmSelectItemType, frmSelectWHType, frmSelectCusType share one picker), as
' Fun_App10's g*_Prnfrom puts the picks over the combo: the quoted codes in Tag, the names in Text.
Public Class FrmSelectItemTypeTests
    <Fact>
    Public Sub Category_filter_puts_the_picked_codes_and_names_in_the_box()
        Using owner As New Form, combo As New ComboBox, txt As New TextBox
            OnShown(Of frmSelectItemType)(Sub(f) PickRows(f, Rows({"A01", "C01"}, {"C1", "Food"}, {"C2", "Toys"}, {"C3", "Books"}), "cmdOK", 0, 2))
            Fun_App10.gItemTypeAll_Prnfrom(owner, combo, txt, "", "I")
            Assert.Equal("'C1','C3'", txt.Tag)
            Assert.Equal("Food,Books", txt.Text)
        End Using
    End Sub
End Class
