Imports Xunit
Imports DorroVia

' Handlers written for the stock adjustment (frmInvtryChange), the order split (frmCustOrderOpen) and the item (frmItem), issue 8, run through the forms' own controls and tables; no database is needed.
Public Class Wave3W7Tests
    Private Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public

    <Fact>
    Public Sub Adjustment_typed_as_change_posts_the_quantity_and_its_amount_at_cost()
        Using f As New frmInvtryChange
            Dim dt As New DataTable
            For Each c As String In {"G1D", "C01", "C01Name", "Unit"}
                dt.Columns.Add(c)
            Next
            For Each c As String In {"C02", "C03", "C04", "C06"}
                dt.Columns.Add(c, GetType(Double))
            Next
            dt.Rows.Add("DL", "I1", "Item 1", "", 0, 10, 5, 0)
            dt.Rows.Add("DL", "I2", "Item 2", "", 0, 3, -2, 0)
            dt.Rows.Add(dt.NewRow)
            f.GetType().GetField("mydt2", Flags).SetValue(f, dt)
            f.GetType().GetField("myDataFlag", Flags).SetValue(f, CShort(1))
            CType(f.Controls.Find("rbC03a", True)(0), RadioButton).Checked = False
            Assert.Equal({5.0, -2.0}, {CDbl(dt.Rows(0)("C02")), CDbl(dt.Rows(1)("C02"))})
            Assert.Equal(44.0, Fun_App.CDBL_X(CType(f.Controls.Find("TxtC10", True)(0), TextBox).Text))
        End Using
    End Sub

    <Fact>
    Public Sub Split_line_is_marked_by_a_click_and_unmarked_by_another()
        Using f As New frmCustOrderOpen
            Dim dt As DataTable = f.GetType().GetField("mydt2", Flags).GetValue(f)
            For Each c As String In {"SValue", "C01", "C01Name", "A01"}
                dt.Columns.Add(c)
            Next
            dt.Columns.Add("C02", GetType(Double)) : dt.Columns.Add("NewQty", GetType(Double))
            dt.Rows.Add("", "I1", "Item 1", "O1", 3, 0)
            Dim g As DataGridView = CType(f.Controls.Find("DataGridView2", True)(0), DataGridView)
            g.AutoGenerateColumns = False : g.DataSource = dt
            f.CreateControl()
            Dim click = Sub() f.GetType().GetMethod("Grids_CellClick", Flags).Invoke(f, New Object() {g, New DataGridViewCellEventArgs(1, 0)})
            click()
            Assert.Equal("V", dt.Rows(0)("SValue"))
            click()
            Assert.Equal("", dt.Rows(0)("SValue"))
        End Using
    End Sub

    <Fact>
    Public Sub Item_safety_stock_is_typed_by_hand_only_and_zero_when_counted_automatically()
        Using f As New frmItem
            Dim cb As ComboBox = CType(f.Controls.Find("ComboC56", True)(0), ComboBox)
            Dim c36 As TextBox = CType(f.Controls.Find("txtC36", True)(0), TextBox)
            Fun_Days.ComboListsNotDB(cb, {"N", "Y"}, {"auto", "hand"})
            f.CreateControl()
            f.GetType().GetField("myDataFlag", Flags).SetValue(f, CShort(2))
            Dim commit = Sub(v As String)
                             cb.SelectedValue = v
                             f.GetType().GetMethod("ComboC56_SelectionChangeCommitted", Flags).Invoke(f, New Object() {cb, EventArgs.Empty})
                         End Sub
            c36.Text = "12"
            commit("Y")
            Assert.Equal("12", c36.Text) : Assert.False(c36.ReadOnly)
            commit("N")
            Assert.Equal("0", c36.Text) : Assert.True(c36.ReadOnly)
        End Using
    End Sub
End Class
