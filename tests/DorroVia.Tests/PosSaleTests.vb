Imports Xunit
Imports DorroVia

' The POS sale screen and its seat screen, through their own code; ClassDB has a command but no connection, so each statement
' the screens send stops at the database and stays readable in CommandText.
Public Class PosSaleTests
    Private Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic

    Private Shared Function Box(ByVal f As Form, ByVal name As String) As Control
        Return f.Controls.Find(name, True)(0)
    End Function

    Private Shared Function NoServer() As EZTSlogic.ClassDB
        Return New EZTSlogic.ClassDB("") With {.objCmd = New OleDb.OleDbCommand, .objAdapt = New OleDb.OleDbDataAdapter}
    End Function

    <Fact>
    Public Sub Pos_scanned_goods_are_looked_up_as_goods_not_as_a_service()
        Dim keep = Fun_Days.AdoConn1, keepC778 = Fun_Days.PuC778
        Fun_Days.AdoConn1 = NoServer() : Fun_Days.PuC778 = "A"
        Try
            Using f As New frmDailySalePOSEZ
                Dim add = f.GetType().GetMethod("Sub_新增一筆交易", Flags)
                Dim ex = Assert.ThrowsAny(Of Reflection.TargetInvocationException)(Sub() add.Invoke(f, New Object() {Fun_Days.AdoConn1, New String() {"P001"}, False, ""}))
                Assert.Matches("Fun_AppSale\.SaleItemAdd \(", ex.InnerException.StackTrace)
                Assert.DoesNotContain("SaleItemAdd2", ex.InnerException.StackTrace)
            End Using
        Finally
            Fun_Days.AdoConn1 = keep : Fun_Days.PuC778 = keepC778
        End Try
    End Sub

    ''' <summary>The seat screen as it opens: areas from page 1, area 01 chosen.</summary>
    Private Shared Function OpenSeats() As frmDailySalePOSEZOpen
        Dim f As New frmDailySalePOSEZOpen
        f.GetType().GetMethod("frmDailySalePOSEZOpen_Load", Flags).Invoke(f, New Object() {f, EventArgs.Empty})
        Return f
    End Function
    Private Shared Sub Click(ByVal f As Form, ByVal handler As String, ByVal button As String)
        f.GetType().GetMethod(handler, Flags).Invoke(f, New Object() {Box(f, button), EventArgs.Empty})
    End Sub
    Private Shared Sub Seats(ByVal f As Form, ByVal ParamArray taken() As String)
        Dim t As New DataTable
        For Each c As String In {"A01", "C01", "C02", "C03"}
            t.Columns.Add(c)
        Next
        For Each s As String In taken
            t.Rows.Add(s, "", "2026/01/01 10:00", "0")
        Next
        f.GetType().GetField("mySeats", Flags).SetValue(f, t)
    End Sub

    <Fact>
    Public Sub Seat_numbers_follow_the_area_and_the_page()
        Dim keep = Fun_Days.AdoConn1
        Fun_Days.AdoConn1 = NoServer()
        Try
            Using f As frmDailySalePOSEZOpen = OpenSeats()
                Click(f, "btnAPu_Click", "btnAPd")
                Assert.Equal("2", Box(f, "Lb1").Text)
                Assert.Equal("區域 09", Box(f, "b01").Text)
                Click(f, "btnAPu_Click", "btnAPu")
                Click(f, "btnAPu_Click", "btnAPu")
                Assert.Equal("1", Box(f, "Lb1").Text)
                Click(f, "b01_Click", "b03")
                Click(f, "btnAPu_Click", "btnTPd")
                Assert.Equal("2", Box(f, "Label3").Text)
                Assert.Equal("2", Box(f, "Label5").Text)
                CType(Box(f, "RadioButton2"), RadioButton).Checked = True
                Seats(f, "03-026")
                Click(f, "a001_Click", "a001")
                Assert.Equal("03-026", Box(f, "lflgtable").Text)
            End Using
        Finally
            Fun_Days.AdoConn1 = keep
        End Try
    End Sub

    <Fact>
    Public Sub Seat_actions_check_the_seats_before_they_reach_the_table()
        Dim keep = Fun_Days.AdoConn1
        Fun_Days.AdoConn1 = NoServer()
        Try
            Using f As frmDailySalePOSEZOpen = OpenSeats()
                Dim said = Function() Box(f, "LabLoadmsg").Text
                Seats(f, "01-001", "01-002")
                CType(Box(f, "RadioButton2"), RadioButton).Checked = True
                Click(f, "a001_Click", "a003")
                Assert.Equal("請先點選有客人的位置", said())
                Click(f, "a001_Click", "a001")
                Assert.Equal("01-001", Box(f, "lflgtable").Text)
                Click(f, "a001_Click", "a002")
                Assert.Equal("位置已有客人: 01-002", said())
                Click(f, "a001_Click", "a001") : Click(f, "a001_Click", "a003")
                Assert.Equal("OleDb is not implemented.", said())
                Assert.Equal("", Box(f, "lflgtable").Text)
                CType(Box(f, "RadioButton4"), RadioButton).Checked = True
                Click(f, "a001_Click", "a001") : Click(f, "a001_Click", "a003")
                Assert.Equal("位置沒有客人: 01-003", said())
                CType(Box(f, "RadioButton5"), RadioButton).Checked = True
                Click(f, "a001_Click", "a002")
                Assert.Equal("位置已有客人: 01-002", said())
                Click(f, "a001_Click", "a004")
                Assert.Equal("OleDb is not implemented.", said())
            End Using
        Finally
            Fun_Days.AdoConn1 = keep
        End Try
    End Sub
End Class
