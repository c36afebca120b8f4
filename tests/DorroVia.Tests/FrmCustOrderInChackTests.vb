' Feeds the check form a table of order lines, drives its private Start and Scan by reflection,
' and reads the message Scan leaves in Label1. Start's second argument picks the mode. By item,
' any scanned code or barcode counts against the lines. By order, an order number must be scanned
' first, and only that order's lines count.
Imports Xunit
Imports DorroVia

' The order item check frmCustOrderInChack (核對訂單內的商品, opened from the orders-to-ship list): the scans counted against the
' orders' lines, by item and by order; no database.
Public Class FrmCustOrderInChackTests
    Private Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic

    ''' <summary>
    ''' P1 is spread over two orders, 2 in A1 and 1 in A2, so by item it can be scanned three times;
    ''' P2 has no barcode.
    ''' </summary>
    Private Shared Function Lines() As DataTable
        Dim t As New DataTable
        For Each c As String In {"訂單號碼", "商品代碼", "商品名稱", "條碼"}
            t.Columns.Add(c)
        Next
        t.Columns.Add("數量", GetType(Double))
        t.Rows.Add("A1", "P1", "Tea", "4710001", 2)
        t.Rows.Add("A2", "P1", "Tea", "4710001", 1)
        t.Rows.Add("A2", "P2", "Cup", "", 1)
        Return t
    End Function

    Private Shared Function Scan(ByVal f As frmCustOrderInChack, ByVal code As String) As String
        f.GetType().GetMethod("Scan", Flags).Invoke(f, New Object() {code})
        Return f.Label1.Text
    End Function

    <Fact>
    Public Sub By_item_each_scan_counts_one_up_to_the_quantity()
        Using f As New frmCustOrderInChack
            Dim t As DataTable = Lines()
            f.GetType().GetMethod("Start", Flags).Invoke(f, New Object() {t, False})
            ' The barcode finds P1 and counts 1 of its 2, and Label2 then shows the item code.
            Assert.Equal("Tea 1/2", Scan(f, "4710001"))
            Assert.Equal("P1", f.Label2.Text)
            Scan(f, "P1") : Scan(f, "P1")
            Assert.Equal("數量已足: P1", Scan(f, "P1"))
            Assert.Equal("不在訂單內的商品: P9", Scan(f, "P9"))
            Assert.Equal("核對完成", Scan(f, "P2"))
            ' The 已核對 column, absent from Lines, is added by the form. By item, the scans fill
            ' A1's P1 line to 2 before A2's gets its 1.
            Assert.Equal({2.0, 1.0, 1.0}, t.Rows.Cast(Of DataRow).Select(Function(r) CDbl(r("已核對"))).ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub By_order_the_order_number_comes_first_and_only_its_lines_count()
        Using f As New frmCustOrderInChack
            Dim t As DataTable = Lines()
            f.GetType().GetMethod("Start", Flags).Invoke(f, New Object() {t, True})
            ' Before an order number is scanned, even an item that is in the table is refused.
            Assert.Equal("不在訂單內的商品: P1", Scan(f, "P1"))
            Assert.Equal("訂單 A2", Scan(f, "A2"))
            Scan(f, "P1")
            Assert.Equal("數量已足: P1", Scan(f, "P1"))
            ' Only A2's P1 line counted: A1's stays at 0, A2's reaches 1, and the second P1 is
            ' refused as full.
            Assert.Equal(0.0, CDbl(t.Rows(0)("已核對")))
            Assert.Equal(1.0, CDbl(t.Rows(1)("已核對")))
        End Using
    End Sub
End Class
