' Builds the header rows of a printed sales slip in a spreadsheet, through either NPOI HSSF
' objects or the X1 object. subExcelTitPrnNPOI writes an optional logo, a title, a subtitle, a
' message split into two cells and a multi-line note, and it shortens MaxLine by the rows the note
' uses. The two column-header routines write item, quantity, price, amount, discount and staff
' labels for service ("S") or product ("P") lines. Each routine writes into the row it is given
' and moves the row counters forward, which are passed ByRef. The NPOI routines then pass a new
' empty row at nPoint back through headerRow, so the next call can write straight into it.
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports BarcodeScanner
Imports MessagingToolkit.QRCode
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data
Imports Aspose.Pdf



Imports BarcodeLib.Barcode
Imports Aspose.BarCode
Imports ZXing


Imports Aspose.Pdf.Devices
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Imports Microsoft.Office.Interop

Imports Microsoft.Office.Interop.Word
Imports System.Threading.Thread
Imports Microsoft.VisualBasic.FileIO


Imports NPOI.HPSF
Imports NPOI.HSSF.UserModel
Imports NPOI.POIFS.FileSystem
Imports NPOI.HSSF.Record
Imports NPOI.SS.UserModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing.PrinterSettings
Imports System.Drawing.Image
Imports System.Drawing.Imaging.ColorPalette
Imports System.Media
Imports System.Drawing.Printing.PaperKind


Partial Module Fun_Print
    ''' <summary>
    ''' Set to True once a logo file is found and embedded, and never reset here, so it stays True
    ''' for later calls.
    ''' </summary>
    Public haspic As Boolean

    Private Sub subExcelTitPrnNPOI(ByRef nPoint As Integer, ByRef nLine As Integer, ByRef nColumn As Integer, ByRef cTitle As String, ByRef cTitle1 As String, _
                        ByRef cMsg As String, ByRef cMsg2 As String, ByRef formx As Form, _
                         ByRef intHead As Integer, ByRef MaxLine As Integer, _
                        ByRef workbook As HSSFWorkbook, ByRef sheet As HSSFSheet, _
                        ByRef headerRow As HSSFRow, ByRef cell As HSSFCell, ByRef styTitle As HSSFCellStyle,
                          ByRef styleBarcode As HSSFCellStyle, ByRef styleHandleft10 As HSSFCellStyle, ByRef styleHandleft12 As HSSFCellStyle)
        Dim nty As Integer = 0

        ' A PuC44 of 0 means the default of 57 lines; otherwise three rows are added, so PuC44 =
        ' 40 gives 43.
        If PuC44 = 0 Then
            MaxLine = 57
        Else
            MaxLine = PuC44 + 3
        End If
        ' If the logo file is missing, no picture is added and haspic keeps its earlier value.
        If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_001) Then
            Dim data As Byte() = File.ReadAllBytes(Apppath & "\Image\" & PuIMGLOG_001)
            ' The bytes are registered as JPEG whatever the file's real format.
            Dim pictureIdx As Integer = workbook.AddPicture(data, PictureType.JPEG)
            Dim patriarch As HSSFPatriarch = sheet.CreateDrawingPatriarch()
            ' Both corners sit in column 0 of row nPoint, so the picture stays inside the title
            ' cell, placed by the offsets.
            Dim anchor As HSSFClientAnchor = New HSSFClientAnchor(20, 10, 250, 245, 0, nPoint, 0, nPoint) ' LTx, LTy, RBx, RBy
            Dim pict As HSSFPicture = patriarch.CreatePicture(anchor, pictureIdx)
            haspic = True
        End If
        '//////////////////////////////////////////////////////////////////
        headerRow.HeightInPoints = 60
        ' The title goes into the row passed in; its 60-point height leaves room for the logo
        ' anchored in the same row.
        cell = headerRow.CreateCell(0)
        cell.CellStyle = styTitle
        cell.SetCellValue(cTitle)
        ' Formats columns 0 to nColumn of the current row, so the whole row's width is covered.
        setCellDataType(sheet, nPoint, 0, nPoint, nColumn)
        ' nPoint, nLine and intHead always move together, one per header row written.
        nPoint = nPoint + 1
        nLine = nLine + 1
        intHead = intHead + 1
        '//////////////////////////////////////////////////////////////////
        headerRow = sheet.CreateRow(nPoint)
        cell = headerRow.CreateCell(0)
        cell.CellStyle = styleHandleft10
        cell.SetCellValue(cTitle1)
        setCellDataType(sheet, nPoint, 0, nPoint, nColumn)

        nPoint = nPoint + 1
        nLine = nLine + 1
        intHead = intHead + 1
        '/////////////////////////////////////////////////////////////////////////////////
        headerRow = sheet.CreateRow(nPoint)
        cell = headerRow.CreateCell(0)
        cell.CellStyle = styleHandleft10
        ' Column 0 gets everything after the first 14 characters; a 20-character cMsg puts its
        ' last 6 here. A cMsg shorter than 14 characters makes Substring throw.
        cell.SetCellValue(cMsg.Substring(14))

        cell = headerRow.CreateCell(1)
        ' A PuC168 of "B" shows the 14-character part in the barcode style.
        If PuC168 = "B" Then
            cell.CellStyle = styleBarcode
        Else
            cell.CellStyle = styleHandleft10
        End If
        cell.SetCellValue(cMsg.Substring(0, 14))
        ' This row is formatted from column 1, so column 0 keeps its own cell.
        setCellDataType(sheet, nPoint, 1, nPoint, nColumn)
        headerRow.HeightInPoints = 30

        nPoint = nPoint + 1
        nLine = nLine + 1
        intHead = intHead + 1
        '//////////////////////////////////////////////////////////////////
        headerRow = sheet.CreateRow(nPoint)

        cell = headerRow.CreateCell(0)
        cell.CellStyle = styleHandleft10
        ' WrapText is set on the style object, so it also applies to every other cell that uses
        ' styleHandleft10.
        cell.CellStyle.WrapText = True
        cell.SetCellValue(cMsg2)
        setCellDataType(sheet, nPoint, 0, nPoint, nColumn)

        ' The row height grows by 15 points per extra line: two carriage returns give (2+1)*15 =
        ' 45.
        nty = sCount(cMsg2, Chr(13))
        headerRow.HeightInPoints = (nty + 1) * 15

        ' The note's lines are taken from the page limit; with MaxLine 57 and nty 2 the limit
        ' becomes 54. An nty of 0 also subtracts 1.
        If nty > 0 Then
            MaxLine = MaxLine - (nty + 1)
        Else
            MaxLine = MaxLine - 1
        End If

        ' After the note, a fresh row is created at the new nPoint and returned through headerRow.
        nLine = nLine + 1
        nPoint = nPoint + 1
        intHead = intHead + 1
        '///////////////////////////////////////////////////
        headerRow = sheet.CreateRow(nPoint)
    End Sub

    ''' <summary>
    ''' Draws the column headings through X1 with 1-based Excel columns: 1 for the item name, 2 to 5
    ''' for the numbers and 6 for staff.
    ''' </summary>
    Private Sub subExcelSPTit(ByRef nPoint As Integer, ByRef nLine As Integer, ByRef cLastWord As String, ByVal strPrn As String, ByRef formx As Form)
        'Header
        Excel_boder_line(X1, "A", nPoint - 1, cLastWord, nPoint - 1, 1, -4138, 9)
        ' Borders go on the row above and on the heading row before the labels are written.
        Excel_boder_line(X1, "A", nPoint, cLastWord, nPoint, 1, -4138, 9)
        ' Any strPrn other than "S" or "P" leaves columns 1 and 6 unset.
        If strPrn = "S" Then
            X1.Cells(nPoint, 1) = fw("服務項目名稱") ' "項目"
            ' The staff heading shows only when the flag is on and PuC172 is "A"; otherwise the
            ' cell gets a space or an empty string.
            If Pub_PRN_PEOPLE_CODE Then
                X1.Cells(nPoint, 6) = IIf(PuC172 = "A", fw("人員"), " ")
            Else
                X1.Cells(nPoint, 6) = ""
            End If
        ElseIf strPrn = "P" Then
            X1.Cells(nPoint, 1) = fw("商品名稱") ' "品名"
            If Pub_PRN_PEOPLE_ITEM Then
                X1.Cells(nPoint, 6) = IIf(PuC172 = "A", fw("人員"), " ")
            Else
                X1.Cells(nPoint, 6) = ""
            End If

        End If
        X1.Cells(nPoint, 2) = fw("數量") '  "數量"
        X1.Cells(nPoint, 3) = fw("單價") '  "單價"
        X1.Cells(nPoint, 4) = fw("金額") ' "金額"
        ' A PuC171 of "A" hides the discount heading.
        If PuC171 = "A" Then
            X1.Cells(nPoint, 5) = "" '  "折扣"
        Else
            X1.Cells(nPoint, 5) = fw("折%") '  "折扣"
        End If
        ' Ranges are built as text, such as "B12:E12" when nPoint is 12.
        X1("B" & CStr(nPoint) & ":" & "E" & CStr(nPoint)).HorizontalAlignment = -4152
        X1("F" & CStr(nPoint) & ":" & "F" & CStr(nPoint)).HorizontalAlignment = -4131
        X1("B" & CStr(nPoint) & ":" & "Z" & CStr(nPoint)).VerticalAlignment = -4108
        X1("A" & CStr(nPoint) & ":" & "Z" & CStr(nPoint)).Font.Size = 12
        X1("A" & CStr(nPoint) & ":" & "Z" & CStr(nPoint)).Font.Bold = True
        nPoint = nPoint + 1
        nLine = nLine + 1
        ' After the counters advance, a border is drawn on the first detail row.
        Excel_boder_line(X1, "A", nPoint, cLastWord, nPoint, 3, 2, 9)
        '////////////////////////////////////////////////////
    End Sub
    ''' <summary>
    ''' Writes the same headings with NPOI using 0-based columns: 0 for the item name, 1 to 4 for
    ''' the numbers and 5 for staff. It fills the headerRow it receives.
    ''' </summary>
    Private Sub subExcelSPTitNPOI(ByRef nPoint As Integer, ByRef nLine As Integer, ByRef cLastWord As String, ByVal strPrn As String, ByRef formx As Form,
                         ByRef sheet As HSSFSheet, _
                        ByRef headerRow As HSSFRow, ByRef cell As HSSFCell,
                       ByRef styleHandleft12 As HSSFCellStyle, ByRef styleHandright12 As HSSFCellStyle)
        If strPrn = "S" Then


            cell = headerRow.CreateCell(0)
            cell.CellStyle = styleHandleft12
            cell.SetCellValue(fw("服務項目名稱"))

            ' Column 5 is created in both branches, so the row always has a styled cell there even
            ' when it is blank.
            If Pub_PRN_PEOPLE_CODE Then
                cell = headerRow.CreateCell(5)
                cell.CellStyle = styleHandleft12
                cell.SetCellValue(IIf(PuC172 = "A", fw("人員"), " "))
            Else
                cell = headerRow.CreateCell(5)
                cell.CellStyle = styleHandleft12
                cell.SetCellValue("")
            End If

        ElseIf strPrn = "P" Then
            cell = headerRow.CreateCell(0)
            cell.CellStyle = styleHandleft12
            cell.SetCellValue(fw("商品名稱"))
            If Pub_PRN_PEOPLE_ITEM Then
                cell = headerRow.CreateCell(5)
                cell.CellStyle = styleHandleft12
                cell.SetCellValue(IIf(PuC172 = "A", fw("人員"), " "))
            Else
                cell = headerRow.CreateCell(5)
                cell.CellStyle = styleHandleft12
                cell.SetCellValue("")
            End If
        End If

        ' The quantity, price, amount and discount headings use the right-aligned style to sit
        ' over numeric values.
        cell = headerRow.CreateCell(1)
        cell.CellStyle = styleHandright12
        cell.SetCellValue(fw("數量"))

        cell = headerRow.CreateCell(2)
        cell.CellStyle = styleHandright12
        cell.SetCellValue(fw("單價"))

        cell = headerRow.CreateCell(3)
        cell.CellStyle = styleHandright12

        cell.SetCellValue(fw("金額"))

        If PuC171 = "A" Then
            cell = headerRow.CreateCell(4)
            cell.CellStyle = styleHandright12
            cell.SetCellValue("")
        Else
            cell = headerRow.CreateCell(4)
            cell.CellStyle = styleHandright12
            cell.SetCellValue(fw("折%"))
        End If

        ' The counters advance and a new empty row at nPoint replaces headerRow, ready for the
        ' first detail line.
        nPoint = nPoint + 1
        nLine = nLine + 1
        '///////////////////////////////////////////////////

        headerRow = sheet.CreateRow(nPoint)


    End Sub


End Module
