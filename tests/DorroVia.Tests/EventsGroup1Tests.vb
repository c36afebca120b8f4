Imports Xunit
Imports DorroVia

' Handlers joined or written for events group 1 (issue 7), run through the forms' own controls; no database is needed.
Public Class EventsGroup1Tests
    Private Shared Function Ctl(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>A settings list filled with codes as setcombobox fills it, then one code chosen as the user commits it.</summary>
    Private Shared Function Pick(ByVal f As Form, ByVal name As String, ByVal codes() As String, ByVal value As String) As ComboBox
        Dim c As ComboBox = Ctl(Of ComboBox)(f, name)
        If c.DataSource Is Nothing Then Fun_Days.ComboListsNotDB(c, codes, CType(codes.Clone(), String()))
        c.SelectedValue = value
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
        Return c
    End Function

    <Fact>
    Public Sub Pos_settings_without_prepayment_or_services_close_stored_value_and_tickets()
        Using f As New FrmOptionPos
            Dim ab() As String = {"A", "B"}
            Pick(f, "ComboC22", ab, "A")
            Dim c140 As ComboBox = Pick(f, "ComboC140", ab, "B"), c141 As ComboBox = Pick(f, "ComboC141", ab, "B")
            Pick(f, "ComboC110", ab, "B")
            Assert.True(c140.Enabled AndAlso c141.Enabled)
            Assert.Equal("B", c141.SelectedValue)
            Pick(f, "ComboC110", ab, "A")
            Assert.True(c140.Enabled)
            Assert.False(c141.Enabled)
            Assert.Equal("A", c141.SelectedValue)
            Pick(f, "ComboC22", ab, "B")
            Assert.False(c140.Enabled)
            Assert.Equal("A", c140.SelectedValue)
        End Using
    End Sub

    <Fact>
    Public Sub Settings_logistics_need_orders()
        Using f As New FrmOption
            Dim ab() As String = {"A", "B"}
            Pick(f, "ComboC26", ab, "A")
            Dim c108 As ComboBox = Pick(f, "ComboC108", ab, "A")
            Assert.True(c108.Enabled)
            Assert.Equal("A", c108.SelectedValue)
            Pick(f, "ComboC26", ab, "B")
            Assert.False(c108.Enabled)
            Assert.Equal("B", c108.SelectedValue)
        End Using
    End Sub

    <Fact>
    Public Sub Customer_query_birthday_start_sets_the_end_of_its_month()
        Using f As New frmCusomerQuest2
            Dim l As MaskedTextBox = Ctl(Of MaskedTextBox)(f, "TxtC04L"), r As MaskedTextBox = Ctl(Of MaskedTextBox)(f, "TxtC04R")
            l.Text = "02/10"
            Assert.Equal("02/29", r.Text)
            l.Text = "04/05"
            Assert.Equal("04/30", r.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Batch_payment_select_all_and_cancel_tick_the_open_purchases()
        Using f As New frmAPToReverseAll
            Dim dt As New DataTable
            For Each c As String In {"SV", "A01", "C01", "defAmt", "Amt", "C02N", "C02"}
                dt.Columns.Add(c)
            Next
            dt.Rows.Add("", "P1", "2026/12/01", "100", "100", "S", "S1")
            dt.Rows.Add("", "P2", "2026/12/02", "50", "50", "S", "S1")
            GetType(frmAPToReverseAll).GetField("mydt5", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(f, dt)
            Dim g As DataGridView = Ctl(Of DataGridView)(f, "DGV5")
            g.DataSource = dt
            f.CreateControl()
            Dim click = Sub(n As String) GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Ctl(Of LinkLabel)(f, n), New Object() {New LinkLabelLinkClickedEventArgs(Nothing)})
            click("LinkLabel6")
            Assert.Equal(2, dt.Select("SV='V'").Length)
            click("LinkLabel5")
            Assert.Equal(0, dt.Select("SV='V'").Length)
        End Using
    End Sub
End Class
