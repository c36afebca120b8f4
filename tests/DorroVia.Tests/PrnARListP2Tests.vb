' Prints the receivables listing through its own button from a filled private table, then reads
' the written workbook back with NPOI and checks it row by row. Apppath points at the test's base
' folder only while printing and is put back afterwards. The output file is deleted first, so only
' this run's print can pass the checks.
Imports Xunit
Imports DorroVia

' The receivables listing (prnARListP2) prints the rows its grid holds from its own 列印 button: the sheet is written on the
' shipped template (Excel\book2.xlsx) through the Excel stand-in; no database is needed.
Public Class PrnARListP2Tests
    <Fact>
    Public Sub Listing_print_writes_the_grid_rows_and_their_totals_to_the_sheet()
        Dim sheetFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "book2.xlsx")
        ' Deleted first, so a workbook left by an earlier run can't pass the checks below.
        IO.File.Delete(sheetFile)
        Dim app As String = Fun_Days.Apppath
        Fun_Days.Apppath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
        Try
            Using f As New prnARListP2, closer As New DialogCloser
                ' mydt is private, so reflection reads it; the columns and rows added here are
                ' what the print reads.
                Dim mydt As DataTable = CType(f.GetType().GetField("mydt", Flags).GetValue(f), DataTable)
                For Each c As String In {"classType", "className", "單號", "日期", "收款期限", "代號", "代號名稱", "收款方式", "應收帳款", "應收已結清", "應收未結清", "應退帳款", "應退己結清", "應退未結清", "聯絡方式", "Color", "代號區分", "交易備註"}
                    mydt.Columns.Add(c, GetType(String))
                Next
                mydt.Rows.Add("090", "銷售", "S0001", "2026/12/01", "", "C01", "[C01]Acme", "現金", "1,000", "400", "600", "0", "0", "0", "0912-345678", "1", "0", "memo1")
                mydt.Rows.Add("090", "銷售", "S0002", "2026/12/05", "", "C02", "[C02]Beta", "月結", "250", "0", "250", "0", "0", "0", "02-2222", "1", "0", "")
                ' This is the totals row. Its contact column holds a summary text, and the sheet
                ' leaves that text out (cell 4 of row 7 is asserted blank).
                mydt.Rows.Add("", "合計:", "", "", "", "", "", "", "1,250", "400", "850", "0", "0", "0", "未結清統計:850", "9", "", "")
                GetType(Button).GetMethod("OnClick", Flags).Invoke(f.cmdExcel, New Object() {EventArgs.Empty})
            End Using
        Finally
            Fun_Days.Apppath = app
        End Try
        Using fs As IO.FileStream = IO.File.OpenRead(sheetFile)
            Dim sh As NPOI.SS.UserModel.ISheet = New NPOI.XSSF.UserModel.XSSFWorkbook(fs).GetSheetAt(0)
            ' Reads columns 0 to 7 of sheet row r as text, giving blank for an absent row or cell.
            Dim cells = Function(r As Integer) Enumerable.Range(0, 8).Select(Function(c) If(sh.GetRow(r)?.GetCell(c)?.ToString, "")).ToArray
            ' Grid rows start at sheet row 5 and take eight of the eighteen columns: number, date,
            ' name, payment, contact, receivable, settled and open (1,000 − 400 = 600).
            Assert.Equal({"S0001", "2026/12/01", "[C01]Acme", "現金", "0912-345678", "1,000", "400", "600"}, cells(5))
            Assert.Equal({"S0002", "2026/12/05", "[C02]Beta", "月結", "02-2222", "250", "0", "250"}, cells(6))
            Assert.Equal({"", "", "", Fun_frmAuto.fw("合  計 :"), "", "1,250", "400", "850"}, cells(7))
            Assert.Null(sh.GetRow(8))
        End Using
    End Sub
End Class
