Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
''' <summary>
''' Report output to Excel: X1 is the Excel application of the report being written (late bound,
''' made by CreateObject), and the NPOI helpers style the .xls files written without Excel.
''' </summary>
Partial Module Fun_Excel
    Public X1 As Object

    '--- NPOI ---
    ''' <summary>Joins the cells r1,c1 .. r2,c2 of sheet into one (a title across the columns).</summary>
    Public Sub setCellDataType(ByVal sheet As ISheet, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer)
        If r2 > r1 OrElse c2 > c1 Then sheet.AddMergedRegion(New CellRangeAddress(r1, r2, c1, c2))
    End Sub
    ''' <summary>Size, weight and colour (0 leaves it) of a report font.</summary>
    Public Sub fun_excel_font(ByVal font As IFont, ByVal size As Double, Optional ByVal bold As Boolean = False, Optional ByVal color As Short = 0)
        font.FontName = "新細明體"
        font.FontHeightInPoints = size
        font.Boldweight = If(bold, CShort(FontBoldWeight.Bold), CShort(FontBoldWeight.Normal))
        If color <> 0 Then font.Color = color
    End Sub
    ''' <summary>As fun_excel_font, in the barcode font.</summary>
    Public Sub fun_excel_fontBarcod(ByVal font As IFont, ByVal size As Double, Optional ByVal bold As Boolean = False, Optional ByVal color As Short = 0)
        fun_excel_font(font, size, bold, color)
        font.FontName = "Free 3 of 9"
    End Sub

    '--- columns ---
    ''' <summary>Letters of column n (1 = A, 27 = AA).</summary>
    Public Function GetExcelCol(ByVal n As Integer) As String
        GetExcelCol = ""
        Do While n > 0
            GetExcelCol = Chr(65 + (n - 1) Mod 26) & GetExcelCol
            n = (n - 1) \ 26
        Loop
    End Function
    ''' <summary>Column n as letters, or the span "N:M" when a last column is given.</summary>
    Public Function gECol(ByVal n As Integer, Optional ByVal n2 As Integer = 0) As String
        Return GetExcelCol(n) & If(n2 = 0, "", ":" & GetExcelCol(n2))
    End Function
    ''' <summary>Number of the column letters s (A = 1, AA = 27).</summary>
    Public Function GetExlColInt(ByVal s As String) As Integer
        For Each c As Char In s.ToUpper.Trim
            GetExlColInt = GetExlColInt * 26 + Asc(c) - 64
        Next
    End Function
    ''' <summary>s padded with spaces to n characters, to the right ("R") or left.</summary>
    Public Function SetStr(ByVal s As String, ByVal n As Integer, ByVal side As String) As String
        Return If(side.ToUpper = "R", s.PadLeft(n), s.PadRight(n))
    End Function

    '--- Excel ---
    Public Sub PubOpenExcelApplication(ByRef xl As Object)
        xl = CreateObject("Excel.Application")
        xl.DisplayAlerts = False
    End Sub
    ''' <summary>Opens workbook file in xl (a new one when file is blank); False with the reason in err.</summary>
    Public Function PubOpenExcel(ByRef xl As Object, ByVal file As String, Optional ByVal bolVisible As Boolean = False, Optional ByRef err As String = "") As Boolean
        Try
            If xl Is Nothing Then PubOpenExcelApplication(xl)
            If file.Trim = "" Then xl.Workbooks.Add() Else xl.Workbooks.Open(file)
            xl.Visible = bolVisible
            Return True
        Catch ex As Exception
            err = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>Starts Excel with the print template file; False with the reason in err.</summary>
    Public Function pub_open_prnExcel(ByRef xl As Object, ByVal file As String, ByRef err As String) As Boolean
        If Not IO.File.Exists(file) Then err = fw("找不到範本檔:") & file : Return False
        PubOpenExcelApplication(xl)
        Return PubOpenExcel(xl, file, False, err)
    End Function
    ''' <summary>A border (edge, default bottom) along c1 r1 : c2 r2.</summary>
    Public Function Excel_boder_line(ByVal xl As Object, ByVal c1 As String, ByVal r1 As Integer, ByVal c2 As String, ByVal r2 As Integer, Optional ByVal lineStyle As Integer = 1, Optional ByVal weight As Integer = 2, Optional ByVal edge As Integer = 9) As Boolean
        Dim b As Object = xl.Range(c1 & r1 & ":" & c2 & r2).Borders(edge)
        b.LineStyle = lineStyle
        If lineStyle <> -4142 Then b.Weight = weight
        Return True
    End Function
    ''' <summary>
    ''' Writes text into columns c1..c2 of rows r1..r2 (joined into one cell when bMerge), with
    ''' align "L"/"R" (else hAlign), number format fmt ("Space" text), fill colour index back,
    ''' font size, bold, colour, italic, name and underline.
    ''' </summary>
    Public Sub Dsp_cell(ByVal xl As Object, ByVal c1 As Integer, ByVal r1 As Integer, ByVal c2 As Integer, ByVal r2 As Integer, ByVal text As Object,
                        Optional ByVal align As String = "", Optional ByVal back As Integer = 0, Optional ByVal fmt As String = "", Optional ByVal size As Double = 12,
                        Optional ByVal bold As Boolean = False, Optional ByVal bMerge As Boolean = True, Optional ByVal color As Integer = 0, Optional ByVal italic As Boolean = False,
                        Optional ByVal fontName As String = "", Optional ByVal underline As Boolean = False, Optional ByVal hAlign As Integer = -4131)
        Dim r As Object = xl.Range(GetExcelCol(c1) & r1 & ":" & GetExcelCol(Math.Max(c1, c2)) & Math.Max(r1, r2))
        If bMerge AndAlso (c2 > c1 OrElse r2 > r1) Then r.Merge()
        If align = "Space" OrElse fmt = "@" Then r.NumberFormatLocal = "@" Else If fmt <> "" Then r.NumberFormatLocal = fmt
        r.HorizontalAlignment = If(align = "L", -4131, If(align = "R", -4152, hAlign))
        If back <> 0 Then r.Interior.ColorIndex = back
        r.Font.Size = size : r.Font.Bold = bold : r.Font.Italic = italic
        If color <> 0 Then r.Font.ColorIndex = color
        If fontName <> "" Then r.Font.Name = fontName
        If underline Then r.Font.Underline = 2
        xl.Cells(r1, c1).Value = text
    End Sub
End Module
