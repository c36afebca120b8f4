Imports Xunit
Imports DorroVia

' Handlers written for the Shopee wallet reconciliation (frmQuotationToOD1) and the main window's card swipe (frmMain), issues 9-10,
' run through the forms' own controls; no database is needed.
Public Class Wave3W8Tests
    Private Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public

    Private Shared Sub ClickLink(ByVal f As Form, ByVal name As String)
        Dim l As LinkLabel = CType(f.Controls.Find(name, True)(0), LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", Flags).Invoke(l, New Object() {New LinkLabelLinkClickedEventArgs(Nothing)})
    End Sub

    <Fact>
    Public Sub Select_all_ticks_only_sales_still_unpaid_without_a_receipt_and_cancel_clears()
        Using f As New frmQuotationToOD1
            Dim dt As DataTable = f.GetType().GetField("mydt", Flags).GetValue(f)
            For Each c As String In {"SValue", "EZ銷售單號", "EZ收款單"}
                dt.Columns.Add(c)
            Next
            dt.Columns.Add("未收款金額", GetType(Double)) : dt.Columns.Add("錢包入帳金額", GetType(Double))
            dt.Rows.Add("", "S1", "", 400, 380)
            dt.Rows.Add("", "S2", "R9", 400, 380)
            dt.Rows.Add("", "S3", "", 0, 100)
            dt.Rows.Add("", "", "", 50, 50)
            ClickLink(f, "LinkLabel1")
            Assert.Equal({"V", "", "", ""}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("SValue") & "").ToArray)
            Assert.Contains(Fun_frmAuto.fw("選取筆數:") & "1", f.Controls.Find("lblSumM", True)(0).Text)
            ClickLink(f, "LinkLabel2")
            Assert.All(dt.Rows.Cast(Of DataRow), Sub(r) Assert.Equal("", r("SValue") & ""))
        End Using
    End Sub

    <Fact>
    Public Sub Card_swiped_on_the_main_window_clocks_in_only_with_employee_cards_in_use()
        Dim keep As String = Fun_Days.PuC764
        Using f As New frmMain
            Dim t As TextBox = CType(f.Controls.Find("TxtBackDay", True)(0), TextBox)
            Dim msg As Control = f.Controls.Find("LabelEmpLoad", True)(0)
            Dim press = Sub() GetType(Control).GetMethod("OnKeyPress", Flags).Invoke(t, New Object() {New KeyPressEventArgs(ChrW(Keys.Return))})
            Try
                Dim before As String = msg.Text
                Fun_Days.PuC764 = "B"
                t.Text = "CARD01" : press()
                Assert.Equal("", t.Text)
                Assert.Equal(before, msg.Text)
                Fun_Days.PuC764 = "A"
                t.Text = "CARD01" : press()
                Assert.Equal("", t.Text)
                Assert.StartsWith(Fun_frmAuto.fw("刷卡失敗 原因:"), msg.Text)
            Finally
                Fun_Days.PuC764 = keep
            End Try
        End Using
    End Sub
End Class
