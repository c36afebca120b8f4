Imports GardeBex
Imports Xunit

Public Class PurchaseTests
    ' Step 1 to 3 of the wizard: a product, then the buyer's data (the red fields are asked for), then
    ' the order, which without the server ends in the wizard's own message box.
    <Fact>
    Public Sub OrderRunsStepByStepToTheServer()
        Using closer As New DialogCloser, f As New frm購買流程
            f.Show()
            f.A1.Text = "簡訊 100則" & vbCrLf & "NT$500" : f.A1.Tag = "M100|12|簡訊"
            f.A1.Checked = True
            Assert.Equal("500", f.Labelall.Text)
            f.Button1.PerformClick()
            Assert.True(f.Panel2.Visible)
            f.Button1.PerformClick()
            Assert.Equal({"紅字部份請輸入完整"}, closer.Seen)
            f.TextBox收件.Text = "王小明" : f.TextBox郵區.Text = "100" : f.TextBox地址.Text = "台北市" : f.TextBox手機.Text = "0912345678"
            f.Button1.PerformClick()
            Assert.Equal("Invalid operation. The connection is closed.", closer.Seen(1))
            Assert.False(f.Panel3.Visible)
        End Using
    End Sub

    ' The account's check digit is the last digit of the number's and the amount's weighted checks:
    ' 6034000000001 gives 3, the amount 250 gives 4 (6, 0, 0 -> 10 - 6).
    <Fact>
    Public Sub VirtualAccountEndsWithItsCheckDigit()
        Assert.Equal("60340000000017", New Pub().fun取得虛擬帳號("6034000000001", "250"))
    End Sub

    ' The wizard's connection goes to the server that hiSys.ini [SERVER] Server= names beside the program.
    <Fact>
    Public Sub ConnectionGoesToTheServerOfTheIni()
        Dim ini As String = IO.Path.Combine(Application.StartupPath, "hiSys.ini")
        Dim keep As String = If(IO.File.Exists(ini), IO.File.ReadAllText(ini), Nothing)
        IO.File.WriteAllText(ini, "[SERVER]" & vbCrLf & "Server=tool-db" & vbCrLf)
        Try
            Assert.Equal("tool-db", New Pub().Connf.DataSource)
        Finally
            If keep Is Nothing Then IO.File.Delete(ini) Else IO.File.WriteAllText(ini, keep)
        End Try
    End Sub
End Class
