' Exercises the stock adjustment form by putting a lines table into its private mydt2, setting
' myDataFlag, then toggling its radio buttons or calling its click handlers through reflection.
' The Lines helper builds that table in the form's column layout for the Bluetooth and label
' tests, while the change test builds its own so it can give each row a cost and a change.
Imports Xunit
Imports DorroVia

' The stock adjustment frmInvtryChange: an adjustment typed as a change, the Bluetooth count (藍芽盤點) and the labels (標籤);
' run through the form's own controls, handlers and table, no database is needed.
Public Class FrmInvtryChangeTests
    Private Const NonPublicInstance As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic

    ''' <summary>
    ''' Takes code and quantity pairs: each pair becomes a row with the code as both C01 and
    ''' C01Name, C03 of 1 and the quantity in C04. Lines() with no pairs gives only the blank row.
    ''' </summary>
    Private Shared Function Lines(ByVal ParamArray items() As Object) As DataTable
        Dim dt As New DataTable
        For Each c As String In {"G1D", "C01", "C01Name", "Unit"}
            dt.Columns.Add(c)
        Next
        For Each c As String In {"C02", "C03", "C04", "C06"}
            ' The amounts are typed Double, so the form's arithmetic and the CDbl reads work on
            ' them directly.
            dt.Columns.Add(c, GetType(Double))
        Next
        For i As Integer = 0 To items.Length - 1 Step 2
            dt.Rows.Add("DL", items(i), items(i), "", 0, 1, items(i + 1), 0)
        Next
        ' A trailing empty row, the way an editable grid keeps one for new input; the code under
        ' test meets it here as well.
        dt.Rows.Add(dt.NewRow)
        Return dt
    End Function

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
            ' Each row holds cost C03 and change C04: 10 and 5, then 3 and -2. Taken as changes,
            ' C02 becomes 5 and -2, and the amount at cost is 10 × 5 + 3 × -2 = 44.
            dt.Rows.Add("DL", "I1", "Item 1", "", 0, 10, 5, 0)
            dt.Rows.Add("DL", "I2", "Item 2", "", 0, 3, -2, 0)
            dt.Rows.Add(dt.NewRow)
            f.GetType().GetField("mydt2", Flags).SetValue(f, dt)
            f.GetType().GetField("myDataFlag", Flags).SetValue(f, CShort(1))
            ' Clearing rbC03a after the table is in place is what posts the typed changes.
            CType(f.Controls.Find("rbC03a", True)(0), RadioButton).Checked = False
            Assert.Equal({5.0, -2.0}, {CDbl(dt.Rows(0)("C02")), CDbl(dt.Rows(1)("C02"))})
            Assert.Equal(44.0, Fun_App.CDBL_X(CType(f.Controls.Find("TxtC10", True)(0), TextBox).Text))
        End Using
    End Sub

    <Fact>
    Public Sub Bluetooth_count_takes_scanned_barcodes_as_the_counted_stock()
        Using f As New frmInvtryChange
            f.GetType().GetField("mydt2", NonPublicInstance).SetValue(f, Lines())
            f.GetType().GetField("myDataFlag", NonPublicInstance).SetValue(f, CShort(1))
            Dim rbC03a As RadioButton = CType(f.Controls.Find("rbC03a", True)(0), RadioButton), scanAs As CheckBox = CType(f.Controls.Find("CheckBox2", True)(0), CheckBox)
            ' rbC03b is chosen and the scan mode tagged B first, so the Bluetooth count is seen to
            ' switch back to rbC03a and tag A.
            CType(f.Controls.Find("rbC03b", True)(0), RadioButton).Checked = True
            scanAs.Tag = "B"
            f.GetType().GetMethod("cmdInput2_Click", NonPublicInstance).Invoke(f, New Object() {Nothing, EventArgs.Empty})
            Assert.True(rbC03a.Checked)
            Assert.Equal("A", scanAs.Tag)
            ' Browsing, with no right to add: nothing starts.
            f.GetType().GetField("myDataFlag", NonPublicInstance).SetValue(f, CShort(0))
            CType(f.GetType().GetField("_cmdAdd", NonPublicInstance).GetValue(f), ToolStripButton).Enabled = False
            ' rbC03a is cleared beforehand, so finding it still clear shows the handler did
            ' nothing.
            rbC03a.Checked = False
            f.GetType().GetMethod("cmdInput2_Click", NonPublicInstance).Invoke(f, New Object() {Nothing, EventArgs.Empty})
            Assert.False(rbC03a.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub Labels_open_for_the_lines_items_and_not_without_any()
        Using f As New frmInvtryChange
            ' Opened returns the names of the forms the action opened, so frmLabel among them
            ' shows that labels started.
            Dim label As Action = Sub() f.GetType().GetMethod("CprnLabel_Click", NonPublicInstance).Invoke(f, New Object() {Nothing, EventArgs.Empty})
            f.GetType().GetField("mydt2", NonPublicInstance).SetValue(f, Lines("I1", 5.0, "I2", 2.0))
            Assert.Contains("frmLabel", MainHubTests.Opened(label))
            ' With only the blank row there are no items, so no label form opens.
            f.GetType().GetField("mydt2", NonPublicInstance).SetValue(f, Lines())
            Assert.DoesNotContain("frmLabel", MainHubTests.Opened(label))
        End Using
    End Sub
End Class
