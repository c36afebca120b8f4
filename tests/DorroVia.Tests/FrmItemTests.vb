' Each test builds a frmItem and drives it without showing it: a table set on myRS.DataSource,
' handlers called by reflection, and values read from its boxes. The materials tests write a
' worksheet for frmItemMaterials' shared ReadSheet and MaterialErrors. The processing panel test
' is the only one that moves a control onto a shown host form.
Imports Xunit
Imports DorroVia

' The item screen frmItem: its list, its 失效 tick as saved, its cash price, safety stock and processing-settings sheet; run through the form's own controls, no database is needed.
Public Class FrmItemTests
    ' The items read are listed in the grid's ColA01 to ColC30 columns, and the record buttons select the current item's row.
    <Fact>
    Public Sub Item_list_shows_the_items_read_in_its_columns_and_the_record_buttons_select_the_row()
        Using f As New frmItem
            Dim dt As DataTable = Lines("A01", "C01", "C09", "C05", "C06", "C34", "C04", "Qty", "Unit", "Loc", "C30")
            dt.Rows.Add("P1", "Pen", "10", "6", "8", "7", "K1", "3", "pc", "A-1", "4711")
            dt.Rows.Add("P2", "Ink", "30", "20", "25", "21", "K2", "5", "box", "A-2", "4712")
            f.myRS.DataSource = dt
            ' The handles are created before cmdNext_Click, since the grid checks below read its
            ' rows and current cell.
            f.CreateControl()
            ' cmdNext_Click moves from the first item to the second.
            Handler(f, "cmdNext_Click", EventArgs.Empty)
            Dim g As DataGridView = Ctl(Of DataGridView)(f, "DataGridView1")
            Assert.Equal(2, g.Rows.Count)
            ' Grid cells 1 to 11 hold the row's 11 values in order; cell 0 is not compared.
            Assert.Equal(dt.Rows(1).ItemArray, Enumerable.Range(1, 11).Select(Function(i) g.Rows(1).Cells(i).Value).ToArray)
            Assert.Equal({1, 1}, {g.CurrentCell.RowIndex, g.CurrentCell.ColumnIndex})
            Assert.Equal("Ink", Box(f, "TxtC01").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Item_cash_price_takes_digits_only()
        Using f As New frmItem
            Dim letter As New KeyPressEventArgs("a"c), digit As New KeyPressEventArgs("5"c)
            ' A letter is marked Handled, so it is dropped; a digit is let through.
            Handler(f, "TxtC34_KeyPress", letter)
            Handler(f, "TxtC34_KeyPress", digit)
            Assert.True(letter.Handled)
            Assert.False(digit.Handled)
        End Using
    End Sub

    <Fact>
    Public Sub Item_safety_stock_is_typed_by_hand_only_and_zero_when_counted_automatically()
        Using f As New frmItem
            Dim cb As ComboBox = CType(f.Controls.Find("ComboC56", True)(0), ComboBox)
            Dim c36 As TextBox = CType(f.Controls.Find("txtC36", True)(0), TextBox)
            ' Codes N and Y are listed with the texts auto and hand.
            Fun_Days.ComboListsNotDB(cb, {"N", "Y"}, {"auto", "hand"})
            f.CreateControl()
            f.GetType().GetField("myDataFlag", Flags).SetValue(f, CShort(2))
            Dim commit = Sub(v As String)
                             cb.SelectedValue = v
                             ' Setting SelectedValue in code does not raise
                             ' SelectionChangeCommitted, so the handler is called directly.
                             f.GetType().GetMethod("ComboC56_SelectionChangeCommitted", Flags).Invoke(f, New Object() {cb, EventArgs.Empty})
                         End Sub
            c36.Text = "12"
            ' Y (by hand) keeps the 12 typed and the box editable; N (auto) sets it to 0 and
            ' read-only.
            commit("Y")
            Assert.Equal("12", c36.Text) : Assert.False(c36.ReadOnly)
            commit("N")
            Assert.Equal("0", c36.Text) : Assert.True(c36.ReadOnly)
        End Using
    End Sub
    <Fact>
    Public Sub Item_save_writes_lost_as_Y_when_ticked_and_blank_when_not()
        Using f As New frmItem
            For Each o In {New With {.tick = True, .saved = "Y"}, New With {.tick = False, .saved = ""}}
                Ctl(Of CheckBox)(f, "CheckC27").Checked = o.tick
                Dim cols As New List(Of String), vals As New List(Of Object)
                ' ItemFields fills cols and vals with the columns and values it saves, so C27 is
                ' looked up by name there.
                Run(f, "ItemFields", f, Lines("C27"), cols, vals)
                Assert.Equal(o.saved, vals(cols.IndexOf("C27")))
            Next
        End Using
    End Sub
    <Fact>
    Public Sub Processing_settings_sheet_gives_the_rows_it_saves_and_names_the_bad_ones()
        WithSheet(
            Sub(ws As Object)
                ws.Range("A2").Value = "商品代碼" : ws.Range("C2").Value = "材料代碼"
                ' Each array is a row number, then columns A to E: item, its name, material,
                ' material name, quantity; row 2 holds the headers.
                For Each c In {({"3", "P1", "Table", "M1", "Board", "2.5"}), ({"4", "P1", "", "M2", "", "0"}), ({"5", "P1", "", "M1", "", "1"}), ({"6", "P2", "", "P2", "", "1"})}
                    For i As Integer = 1 To 5
                        ' Chr(64 + i) gives the letters A to E for i from 1 to 5.
                        ws.Range(Chr(64 + i) & c(0)).Value = c(i)
                    Next
                Next
                ' A8 has an item but nothing else.
                ws.Range("A8").Value = "P9"
            End Sub,
            Sub(file As String)
                Dim dt As DataTable = frmItemMaterials.ReadSheet(file)
                ' Rows 3 to 6 are read; row 8 is not among them.
                Assert.Equal(4, dt.Rows.Count)
                ' The names are dropped, leaving row number, item, material and quantity.
                Assert.Equal({"3", "P1", "M1", "2.5"}, dt.Rows(0).ItemArray)
                Dim errs As List(Of String) = frmItemMaterials.MaterialErrors(dt)
                ' Row 4 has quantity 0, row 5 repeats M1 under P1, and row 6 uses P2 as its own
                ' material; row 3 passes.
                Assert.Equal({"4", "5", "6"}, errs.Select(Function(m) m.Split(" "c)(0)).ToArray)
                Assert.Contains("用量", errs(0)) : Assert.Contains("重複", errs(1)) : Assert.Contains("本身", errs(2))
            End Sub)
    End Sub
    <Fact>
    Public Sub Processing_panel_opens_from_the_toolbar_asks_for_a_queried_item_and_X_closes_it()
        Using f As New frmItem, host As New Form, closer As New DialogCloser
            Dim pan As Control = Box(f, "Panel1")
            ' Panel1 goes onto a shown host because a control's Visible reads False while its
            ' parent is hidden.
            host.Controls.Add(pan) : host.Show()
            Dim tool As ToolStripItem = Ctl(Of ToolStrip)(f, "ToolStrip1").Items("ToolAssembly")
            ' ToolStripItem.OnClick raises the item's Click.
            Dim click As Action = Sub() GetType(ToolStripItem).GetMethod("OnClick", Flags).Invoke(tool, New Object() {EventArgs.Empty})
            click()
            Assert.True(pan.Visible)
            ' With no item queried, Button8 closes the panel and a message mentioning 加工設定 is
            ' seen.
            CType(pan.Controls("Button8"), Button).PerformClick()
            Assert.False(pan.Visible)
            Assert.Contains(closer.Seen, Function(m) m.Contains("加工設定"))
            click()
            ' Button9 closes the panel as well.
            CType(pan.Controls("Button9"), Button).PerformClick()
            Assert.False(pan.Visible)
        End Using
    End Sub
End Class
