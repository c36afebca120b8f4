' Before each picker opens, the test queues what to do once it shows: pick rows of a given table
' by index and press ButtonOK. gHelp then returns True and hands the chosen codes back through its
' ByRef arrays or table.
Imports Xunit
Imports DorroVia

' The item pickers the sale, quotation, purchase and report screens open: what they hand back after 確定.
Public Class FrmItemSelectAllTests
    Private Shared Function Items() As DataTable
        Return Rows({"A01", "C01", "Unit", "C09", "Qty"}, {"I1", "Pen", "pc", "10", "5"}, {"I2", "Ink", "pc", "20", "0"}, {"I3", "Pad", "pc", "30", "1"})
    End Function

    <Fact>
    Public Sub Item_picker_returns_the_selected_codes_and_leaves_dt_without_rows_so_the_offers_run()
        Dim aRet() As String = Nothing, key As String = "", dt As New DataTable
        ' Rows 0 and 2 are I1 and I3.
        OnShown(Of frmItemSelectAll)(Sub(f) PickRows(f, Items(), "ButtonOK", 0, 2))
        Using f As New frmItemSelectAll
            Assert.True(f.gHelp(aRet, "0", "1", "A", key, "W1", True, "1", Nothing, dt, False, "A", False))
        End Using
        Assert.Equal({"I1", "I3"}, aRet)
        ' The plain item picker leaves dt empty; the material picker below fills it.
        Assert.Equal(0, dt.Rows.Count)
    End Sub

    <Fact>
    Public Sub Material_picker_gives_the_service_lines_their_materials()
        Dim aRet As Object = Nothing, dt As New DataTable
        ' Row 1 is I2, which comes back in aRet and as one material line of quantity 1 in dt.
        OnShown(Of frmItemSeAG)(Sub(f) PickRows(f, Items(), "ButtonOK", 1))
        Using f As New frmItemSeAG
            Assert.True(f.gHelp(aRet, "0", "1", "A", "", "W1", True, "1", Nothing, dt, False, "A"))
        End Using
        Assert.Equal({"I2"}, aRet)
        Assert.Equal("I2", dt.Rows(0)("G2_item_id"))
        Assert.Equal(1.0, dt.Rows(0)("G2_item_qty"))
    End Sub

    <Fact>
    Public Sub Sale_code_picker_splits_plain_items_from_combinations()
        Dim aRet() As String = Nothing, aRetX() As String = Nothing
        ' G1 has C51 Y, so it goes to aRetX; I1, with C51 blank, goes to aRet.
        OnShown(Of frmDailySaleSaleCode2)(Sub(f) PickRows(f, Rows({"A01", "C01", "C51"}, {"I1", "Pen", ""}, {"G1", "Gift set", "Y"}), "ButtonOK", 0, 1))
        Using f As New frmDailySaleSaleCode2
            Assert.True(f.gHelp(aRet, aRetX, "1"))
        End Using
        Assert.Equal({"I1"}, aRet)
        Assert.Equal({"G1"}, aRetX)
    End Sub

    <Fact>
    Public Sub Set_picker_returns_the_set_codes()
        Dim aRet() As String = Nothing
        ' Row 1 is S2.
        OnShown(Of frmItemSetSelect)(Sub(f) PickRows(f, Rows({"A01", "C01"}, {"S1", "Breakfast"}, {"S2", "Lunch"}), "ButtonOK", 1))
        Using f As New frmItemSetSelect
            Assert.True(f.gHelp(aRet))
        End Using
        Assert.Equal({"S2"}, aRet)
    End Sub
End Class
