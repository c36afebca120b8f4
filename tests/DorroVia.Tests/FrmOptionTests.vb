' Pick fills a combo list once with codes equal to their texts, sets a value and raises
' SelectionChangeCommitted as a user's choice would. The tests then read which other lists are
' disabled and which value they are forced to. The signature tests click btnPrnS through
' Button.OnClick and read txtC76.
Imports Xunit
Imports DorroVia

' The settings screen FrmOption and its POS page FrmOptionPos: choices that close others, and the signature line of the receipt footer; run through the forms' own controls, no database is needed.
Public Class FrmOptionTests
    ''' <summary>A settings list filled with codes as setcombobox fills it, then one code chosen as the user commits it.</summary>
    Private Shared Function Pick(ByVal f As Form, ByVal name As String, ByVal codes() As String, ByVal value As String) As ComboBox
        Dim c As ComboBox = Ctl(Of ComboBox)(f, name)
        ' The list is filled only when it has no DataSource, so a second Pick of the same list
        ' keeps the list and only changes the value.
        If c.DataSource Is Nothing Then Fun_Days.ComboListsNotDB(c, codes, CType(codes.Clone(), String()))
        c.SelectedValue = value
        ' SelectionChangeCommitted fires on a user's choice, not on a SelectedValue set in code,
        ' so OnSelectionChangeCommitted is invoked to raise it.
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
        Return c
    End Function

    <Fact>
    Public Sub Settings_without_processing_or_online_sales_close_their_choices()
        Using f As New FrmOption
            Dim abc() As String = {"A", "B", "C"}
            Dim c921 As ComboBox = Pick(f, "ComboC921", abc, "A"), c877 As ComboBox = Pick(f, "ComboC877", abc, "C")
            ' With ComboC837 A, ComboC921 stays open.
            Pick(f, "ComboC837", abc, "A")
            Assert.True(c921.Enabled)
            ' ComboC837 B disables ComboC921 and forces it to B; ComboC876 B then does the same to
            ' ComboC877, and ComboC885 ends up disabled.
            Pick(f, "ComboC837", abc, "B")
            Assert.False(c921.Enabled)
            Assert.Equal("B", c921.SelectedValue)
            Pick(f, "ComboC876", abc, "B")
            Assert.False(c877.Enabled)
            Assert.Equal("B", c877.SelectedValue)
            Assert.False(f.Controls.Find("ComboC885", True)(0).Enabled)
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
            ' ComboC26 B disables ComboC108 and forces it to B.
            Pick(f, "ComboC26", ab, "B")
            Assert.False(c108.Enabled)
            Assert.Equal("B", c108.SelectedValue)
        End Using
    End Sub

    <Fact>
    Public Sub Signature_button_adds_the_sign_line_to_the_footer()
        Using f As New FrmOption
            Dim t As TextBox = CType(f.Controls.Find("txtC76", True)(0), TextBox)
            t.Text = "謝謝惠顧"
            GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.Controls.Find("btnPrnS", True)(0), New Object() {EventArgs.Empty})
            ' A footer that already has text gets a line break before the sign line.
            Assert.Equal("謝謝惠顧" & vbCrLf & Fun_frmAuto.fw("簽    收 ______________"), t.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Pos_settings_without_prepayment_or_services_close_stored_value_and_tickets()
        Using f As New FrmOptionPos
            Dim ab() As String = {"A", "B"}
            Pick(f, "ComboC22", ab, "A")
            Dim c140 As ComboBox = Pick(f, "ComboC140", ab, "B"), c141 As ComboBox = Pick(f, "ComboC141", ab, "B")
            ' With C22 A and C110 B, both lists stay open and C141 keeps B.
            Pick(f, "ComboC110", ab, "B")
            Assert.True(c140.Enabled AndAlso c141.Enabled)
            Assert.Equal("B", c141.SelectedValue)
            ' C110 A closes C141 and sets it to A; C22 B then closes C140, which is also set to A.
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
    Public Sub Pos_signature_button_adds_the_sign_line_to_the_footer()
        Using f As New FrmOptionPos
            Dim t As TextBox = CType(f.Controls.Find("txtC76", True)(0), TextBox)
            t.Text = ""
            GetType(Button).GetMethod("OnClick", Flags).Invoke(f.Controls.Find("btnPrnS", True)(0), New Object() {EventArgs.Empty})
            ' An empty footer gets the sign line alone, with no leading break.
            Assert.Equal(Fun_frmAuto.fw("簽    收 ______________"), t.Text)
        End Using
    End Sub
End Class
