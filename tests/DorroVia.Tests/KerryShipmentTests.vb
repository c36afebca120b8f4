Imports Xunit
Imports DorroVia
Imports LoopbackHosts

' The Kerry shipment request of an order on the orders-to-ship list (frmCustOrderIn2's LinkLabKerryAPI), posted to
' the courier's stand-in at the address of the ini key [KERRY_API] Url; the database steps before it can't run here.
Public Class KerryShipmentTests
    <Fact>
    Public Sub Order_is_posted_with_the_store_as_shipper_and_the_answer_kept()
        Using service As New CourierShipments, f As New frmCustOrderIn2
            Fun_Days.ini_rw("KERRY_API", "Url", service.Url & "KerryApi/Shipment", True)
            Fun_Days.PuStoreZip = "114" : Fun_Days.PuStoreAddess = "台北市內湖區瑞光路1號" : Fun_Days.PuStorePhone = "02-2799-0000"
            Dim order As New DataTable, block As New DataTable
            For Each c As String In {"C37", "C49", "C38", "C39", "C40", "C50", "C03", "H11", "WhName"}
                order.Columns.Add(c)
            Next
            order.Rows.Add("", "陳美玲", "807", "高雄市三民區建工路415號", "", "07-381-4526", "", "B", "內湖倉")
            block.Columns.Add("C08") : block.Rows.Add("KR-778120")
            Dim answer As String = CStr(GetType(frmCustOrderIn2).GetMethod("fun_post_嘉里大榮", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, New Object() {order.Rows(0), block.Rows(0), "0061000001"}))
            Dim kept = service.Shipments("0061000001")
            Assert.Equal({"內湖倉", "114", "台北市內湖區瑞光路1號", "02-2799-0000", "陳美玲", "07-381-4526", "2"},
                         {"Shipper", "ShipperPost", "ShipperAdd", "ShipperTel", "Consignee", "ConsigneePhone", "Temperature"}.Select(Function(n) kept.Value(Of String)(n)))
            Assert.Equal("KR-778120", Newtonsoft.Json.Linq.JObject.Parse(answer).Value(Of String)("CustomerNo"))
        End Using
    End Sub
End Class
