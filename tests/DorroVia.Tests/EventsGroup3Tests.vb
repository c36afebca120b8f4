Imports Xunit
Imports DorroVia

' Handlers written for events group 3 (issue 9), run through the forms' own controls; no database is needed.
Public Class EventsGroup3Tests
    Private Shared Function Ctl(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    <Fact>
    Public Sub Quotation_valid_days_give_its_expiry_date()
        Using f As New frmQuotation
            Ctl(Of TextBox)(f, "TxtC53").Text = "2024/01/30"
            Ctl(Of TextBox)(f, "TxtC58").Text = "30"
            GetType(frmQuotation).GetMethod("TxtC58_KeyUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, New Object() {Nothing, New KeyEventArgs(Keys.D0)})
            Assert.Contains("2024/02/29", Ctl(Of Label)(f, "LabeC58").Text)
            Ctl(Of TextBox)(f, "TxtC58").Text = "x"
            GetType(frmQuotation).GetMethod("TxtC58_KeyUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, New Object() {Nothing, New KeyEventArgs(Keys.X)})
            Assert.DoesNotContain("2024", Ctl(Of Label)(f, "LabeC58").Text)
        End Using
    End Sub

    Private Shared Sub Run(ByVal f As Form, ByVal name As String, ParamArray args() As Object)
        f.GetType().GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, If(args.Length = 0, Nothing, args))
    End Sub
    Private Shared Function Lines(ByVal ParamArray cols() As String) As DataTable
        Dim dt As New DataTable
        For Each c As String In cols
            dt.Columns.Add(c)
        Next
        Return dt
    End Function

    <Fact>
    Public Sub MaterialOut_total_is_the_lines_quantity_times_cost_and_empty_lines_count_nothing()
        Using f As New frmMaterialOut
            Dim dt As DataTable = Lines("C02", "C04", "C05", "C06")
            dt.Rows.Add("P1", "3", "2", "") : dt.Rows.Add("P2", "2", "10", "") : dt.Rows.Add("", "9", "9", "")
            f.GetType().GetField("mydt2", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(f, dt)
            Run(f, "SamMoney")
            Assert.Equal(26.0, CDbl(Ctl(Of TextBox)(f, "TxtC03").Text))
            Assert.Equal(20.0, CDbl(dt.Rows(1)("C06")))
            Ctl(Of RadioButton)(f, "rb2").Checked = True
            Assert.Equal(Ctl(Of RadioButton)(f, "rb2").Text, Ctl(Of LinkLabel)(f, "LK").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ItemReturn_line_amount_takes_the_discount_and_the_total_the_tax()
        Using f As New frmItemReturn
            Dim dt As DataTable = Lines("C01", "C03", "C04", "C05", "C06")
            dt.Rows.Add("P1", "2", "50", "80", "")
            f.GetType().GetField("mydt2", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(f, dt)
            Ctl(Of TextBox)(f, "TxtC14").Text = "4"
            Run(f, "SamMoney")
            Assert.Equal(80.0, CDbl(dt.Rows(0)("C06")))
            Assert.Equal(84.0, CDbl(Ctl(Of TextBox)(f, "TxtTotal").Text))
        End Using
    End Sub

    <Fact>
    Public Sub MarketingMain_sections_fold_open_under_their_buttons()
        Using f As New frmMarketingMain
            Dim s3 As RadioButton = Ctl(Of RadioButton)(f, "ButtonS3"), p3 As Panel = Ctl(Of Panel)(f, "PanelS3")
            s3.Checked = True
            Assert.Equal(s3.Top + s3.Height, p3.Top)
            Assert.Equal(p3.Top + p3.Height, Ctl(Of RadioButton)(f, "ButtonS4").Top)
        End Using
    End Sub
End Class
