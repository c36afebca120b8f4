Partial Module Fun_Print
    ''' <summary>Opens the two-part invoice printer on serial port cPort; rRead gets what the printer has sent back ("" for none).</summary>
    Public Sub Iv2_ready(ByRef sp1 As IO.Ports.SerialPort, ByVal cPort As String, ByRef rRead As String)
        rRead = ""
        If sp1.IsOpen Then sp1.Close()
        sp1.PortName = cPort.Trim
        sp1.BaudRate = 9600
        sp1.Encoding = Text.Encoding.GetEncoding(950)
        sp1.Open()
        If sp1.BytesToRead > 0 Then rRead = sp1.ReadExisting()
    End Sub
    ''' <summary>Sends the whole text gathered for the printer and closes the port.</summary>
    Public Sub Iv2_sendall(ByRef sp1 As IO.Ports.SerialPort, ByVal cnPrint As String)
        If Not sp1.IsOpen Then Exit Sub
        sp1.Write(cnPrint)
        sp1.Close()
    End Sub
    ''' <summary>
    ''' An invoice (TBINVO.A01) may be voided or allowed only up to the filing day of its two-month
    ''' period: the 15th of the month after the period. False with rErr past that day.
    ''' </summary>
    Public Function get_發票可作廢折讓日期(ByVal strA01 As String, ByRef rErr As String) As Boolean
        rErr = ""
        Dim d As String = SqlValueP(AdoConn1, "select C01 from TBINVO where A01=?", strA01)
        If Not IsDate(d) Then rErr = fw("發票開立日期錯誤:") & d : Return False
        Dim c As Date = CDate(d)
        Dim last As Date = New Date(c.Year, c.Month + (c.Month Mod 2), 1)
        If Today > last.AddMonths(1).AddDays(14) Then
            rErr = fw("發票已超過申報期限(") & FormatDay(last.AddMonths(1).AddDays(14), "yyyy/MM/dd") & fw(")，無法作廢或折讓")
            Return False
        End If
        Return True
    End Function
End Module
