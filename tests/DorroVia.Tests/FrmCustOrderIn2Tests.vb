' Covers the order shipping list without a database. Ticking CheckBox1 marks orders in mydt's CK
' column by status, by the link's tag and by TxtMaxQty, and Enter in txtB1 ticks the scanned
' order. The private courier post sends an order with the store as shipper; a local courier
' service runs, its address goes into the ini key, and both the answer and the kept shipment are
' checked. Last, prnSendAddress prints to a preview controller and each page's text is captured.
Imports Xunit
Imports DorroVia
Imports LoopbackHosts

' The order shipping list frmCustOrderIn2: which orders are ticked for shipping, run through the form's own controls and table;
' and the Kerry shipment request of an order (LinkLabKerryAPI), posted to the courier's stand-in at the address of the ini key
' [KERRY_API] Url. No database is needed; the database steps before the request can't run here.
Public Class FrmCustOrderIn2Tests
    <Fact>
    Public Sub Order_shipping_ticks_only_orders_that_can_ship_up_to_the_limit()
        Using f As New frmCustOrderIn2
            Dim dt As DataTable = Field(f, "mydt")
            dt.Columns.Add("CK", GetType(Integer)) : dt.Columns.Add("C14") : dt.Columns.Add("intState")
            dt.Rows.Add(0, "1.待出貨", "1") : dt.Rows.Add(0, "3.已出貨", "1") : dt.Rows.Add(0, "1.待出貨", "2") : dt.Rows.Add(0, "1.待出貨", "1")
            ' With tag B and a limit of 99, only rows still 待出貨 with intState 1 are ticked, which
            ' are rows 0 and 3.
            Ctl(Of LinkLabel)(f, "LinkLabel7").Tag = "B"
            Ctl(Of TextBox)(f, "TxtMaxQty").Text = "99"
            Dim ck As CheckBox = Ctl(Of CheckBox)(f, "CheckBox1")
            ck.Checked = True
            Assert.Equal({1, 0, 0, 1}, dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("CK"))).ToArray)
            ck.Checked = False
            ' The box is unticked first so that ticking it again reruns the selection. With tag A,
            ' row 1 is ticked though shipped, row 2 with intState 2 is not, and the limit of 2
            ' stops before row 3.
            Ctl(Of LinkLabel)(f, "LinkLabel7").Tag = "A"
            Ctl(Of TextBox)(f, "TxtMaxQty").Text = "2"
            ck.Checked = True
            Assert.Equal({1, 1, 0, 0}, dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("CK"))).ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub Order_scanned_for_shipping_is_ticked()
        Using f As New frmCustOrderIn2
            Dim dt As DataTable = Field(f, "mydt")
            dt.Columns.Add("CK", GetType(Integer)) : dt.Columns.Add("A01")
            dt.Rows.Add(0, "O1") : dt.Rows.Add(0, "O2")
            CType(f.Controls.Find("txtB1", True)(0), TextBox).Text = "O2"
            ' Chr(13) is the Enter key; the handler ticks only the row whose A01 matches the box.
            Handler(f, "txtB1_KeyPress", New KeyPressEventArgs(Chr(13)))
            Assert.Equal({0, 1}, dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("CK"))).ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub Order_is_posted_with_the_store_as_shipper_and_the_answer_kept()
        Using service As New CourierShipments, f As New frmCustOrderIn2
            ' The post reads its address from this ini key, so the running service's Url plus the
            ' path is written there first.
            Fun_Days.ini_rw("KERRY_API", "Url", service.Url & "KerryApi/Shipment", True)
            ' These public store fields are what the post copies into the shipper's post code,
            ' address and phone.
            Fun_Days.PuStoreZip = "114" : Fun_Days.PuStoreAddess = "台北市內湖區瑞光路1號" : Fun_Days.PuStorePhone = "02-2799-0000"
            Dim order As New DataTable, block As New DataTable
            For Each c As String In {"C37", "C49", "C38", "C39", "C40", "C50", "C03", "H11", "WhName"}
                order.Columns.Add(c)
            Next
            order.Rows.Add("", "陳美玲", "807", "高雄市三民區建工路415號", "", "07-381-4526", "", "B", "內湖倉")
            block.Columns.Add("C08") : block.Rows.Add("KR-778120")
            ' The post method is private, so it is invoked by reflection with the order row, the
            ' block row holding the C08 customer number, and the shipment number the service keeps
            ' the request under.
            Dim answer As String = CStr(GetType(frmCustOrderIn2).GetMethod("fun_post_嘉里大榮", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, New Object() {order.Rows(0), block.Rows(0), "0061000001"}))
            Dim kept = service.Shipments("0061000001")
            ' The kept request maps WhName to Shipper, the store fields to ShipperPost, ShipperAdd
            ' and ShipperTel, and C49 and C50 to the consignee and phone, with Temperature 2.
            Assert.Equal({"內湖倉", "114", "台北市內湖區瑞光路1號", "02-2799-0000", "陳美玲", "07-381-4526", "2"},
                         {"Shipper", "ShipperPost", "ShipperAdd", "ShipperTel", "Consignee", "ConsigneePhone", "Temperature"}.Select(Function(n) kept.Value(Of String)(n)))
            ' The method returns the service's answer text, whose CustomerNo must be the block's
            ' C08.
            Assert.Equal("KR-778120", Newtonsoft.Json.Linq.JObject.Parse(answer).Value(Of String)("CustomerNo"))
        End Using
    End Sub

    ' 寄件地址列印 (prnSendAddress, from the send-out screen): 確定 prints a label page for each order shown, and answers True
    ' (so the caller counts the print) only when they were printed.
    <Fact>
    Public Sub Send_address_labels_print_a_page_for_each_order()
        Dim dt As DataTable = Lines("A01", "P1", "P2", "P3", "P4", "C41")
        dt.Rows.Add("L001", "王小明", "0912345678", "100", "台北市中正區", "")
        dt.Rows.Add("L002", "陳大文", "", "300", "新竹市東區", "03-5551234")
        Using f As New prnSendAddress
            Dim doc = CType(f.GetType().GetProperty("PrintDocument1", Flags).GetValue(f), Drawing.Printing.PrintDocument)
            Dim printed As New List(Of String)
            ' The preview controller renders pages without a printer. This handler is added after
            ' the form's own, so it reads prPrintStr once the form has set it for the page.
            doc.PrintController = New Drawing.Printing.PreviewPrintController
            AddHandler doc.PrintPage, Sub(s, e) printed.Add(CStr(Field(f, "prPrintStr")))
            AddHandler f.Shown, Sub() CType(Box(f, "cmdOK"), Button).PerformClick()
            Assert.True(f.gHelp(dt))
            ' Each page has the zip and address, then the name, then the phone, then the order
            ' number, on separate lines; the second order's empty P2 gives way to its C41.
            Assert.Equal({"100 台北市中正區" & vbCrLf & "王小明" & vbCrLf & "0912345678" & vbCrLf & "L001",
                          "300 新竹市東區" & vbCrLf & "陳大文" & vbCrLf & "03-5551234" & vbCrLf & "L002"}, printed)
        End Using
    End Sub
End Class
