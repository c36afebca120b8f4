' Builds a shipping-shortage report. The form collects a ship-date range, a warehouse, a print
' status, an employee, a customer and an item. It fetches shortage rows through
' fun_prnDefDayOutofSotck and writes them with NPOI into an .xls file under the TEMP folder, which
' is then passed to pub_open_prnExcel. Button1_Click keeps only rows with outofQty above zero,
' sorts them by C70 and then ItemCode, and sends them to PrntMast (one line per C70 and item) or
' PrnDetail (one line per source row), depending on RadioButton1. Both builders walk the rows with
' a control break on C70, so they rely on that sort. The lookup handlers fill TxtC, TxtItem and
' their labels, and the reports later print these as filter conditions.
Imports NPOI
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.Util

''' <summary>
''' Every handler reads the form's controls at the moment it runs. The report builders take
''' everything else from the DataTable passed in.
''' </summary>
Public Class prnDefOutof
    Dim cPrnNum As String
    Dim nMaxLine As Integer = 48 - 6
    Dim showmsg1 As Boolean = False
    Dim myWhID As String = ""
    Dim myFlag As String = ""
    Dim myBgDate As String = ""
    Dim myEdDate As String = ""
    ''' <summary>
    ''' Fills the combo boxes and seeds the defaults. ComboC63 must be filled before ComboEmp
    ''' because funEmpSql is given ComboC63 to build the employee list.
    ''' </summary>
    Private Sub prnDefOutof_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Icon = AppFromIcon()
        ' When titletype is True, the form's Name is put in square brackets in front of the
        ' existing caption. Otherwise the caption is left as it is.
        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & Me.Text
        Call SetFontSize(Me)
        '-----------------------------------------
        Dim MyArr() As String = {""}
        ' MyArr carries one blank value and MyArr1 carries its display text built from pub_全據點.
        ' Both are handed to ComboLists together with the warehouse query on the next line.
        Dim MyArr1() As String = {pub_全據點 & fw("的訂單")}

        ComboLists(ComboC63, fun_ComboWarehouseTSQL("B"), "", MyArr, MyArr1, LabC63, Nothing, Nothing, Nothing)
        ComboLists(ComboStore, "Select A01 as cNo,A01+C01 as cText from TBA004", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ComboLists(ComboEmp, funEmpSql("A", ComboC63, True, "", 0), "space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ComboStore.SelectedValue = "A"
        ' The range starts at Cdays and ends 15 days later. DateAdd rolls over month and year
        ' ends, so a start on the 20th of a 30-day month ends on the 5th of the next month.
        TxtDay1.Text = FormatDay(CDate(Cdays), "yyyy/MM/dd")
        TxtDay2.Text = FormatDay(DateAdd(DateInterval.Day, 15, CDate(Cdays)), "yyyy/MM/dd")

        ' The date boxes and the lookup boxes get SelectColor, which marks them as fields filled
        ' by double-click or Enter. The two combo boxes get UnLockColor.
        TxtDay1.BackColor = SelectColor
        TxtDay2.BackColor = SelectColor
        ComboC44.BackColor = UnLockColor
        TxtItem.BackColor = SelectColor
        TxtC.BackColor = SelectColor
        ComboEmp.BackColor = UnLockColor
        ' Clears both name labels so no customer or item text appears until a lookup succeeds.
        TL.Text = ""
        LabC.Text = ""
        ' The blank value means no print-status filter. The report headers test the value for
        ' blank, not the text "不區分", when deciding whether to print this condition.
        MyArr = {"", "0", "1"}
        MyArr1 = {"不區分", "未印過", "已印過"}
        ComboListsNotDB(ComboC44, MyArr, MyArr1)
        ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Only the returned text is kept. The two flag locals are created fresh for each call, and
    ''' their values are not read afterwards.
    ''' </summary>
    Private Sub TxtDay1_DoubleClick(sender As System.Object, e As System.EventArgs) Handles TxtDay1.DoubleClick
        Dim bFlag1 As Boolean = False
        Dim bFlag2 As Boolean = False
        TxtDay1.Text = ShowHelp.SelectDate(TxtDay1.Text, "", False, bFlag1, bFlag2)
    End Sub
    Private Sub TxtDay2_DoubleClick(sender As System.Object, e As System.EventArgs) Handles TxtDay2.DoubleClick
        Dim bFlag1 As Boolean = False
        Dim bFlag2 As Boolean = False
        TxtDay2.Text = ShowHelp.SelectDate(TxtDay2.Text, "", False, bFlag1, bFlag2)
    End Sub
    ''' <summary>
    ''' Opens the customer lookup. A successful pick fills TxtC from m_s(1) and LabC from m_s(2). A
    ''' cancel clears both, which also removes any customer filter chosen earlier.
    ''' </summary>
    Private Sub TxtC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC.DoubleClick
        Dim m_i As String() = Nothing
        Dim m_d As Double() = Nothing
        Dim m_s As String() = Nothing
        Dim m_Data As String() = Nothing
        Dim sdt2 As New DataTable
        Dim rtn As Boolean = False
        Dim sSPName As String = ""
        Dim sSPNo As String = ""
        Dim myFrm As System.Windows.Forms.Form = Nothing
        ' cusqryhead fills m_s and rtn. Only rtn and m_s(1) and m_s(2) are used here; the other
        ' outputs are discarded.
        Call cusqryhead(m_i, m_d, m_s, m_Data, rtn, sSPName, sSPNo, myFrm, Nothing, Nothing, "", False, False, "")
        ' m_s is indexed only when rtn is True, so a cancelled lookup never touches the array.
        If rtn = True Then
            TxtC.Text = m_s(1)
            LabC.Text = m_s(2)
        Else
            TxtC.Text = ""
            LabC.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' Opens the item lookup in the same way as TxtC_DoubleClick, but reads m_Data(1) into TxtItem
    ''' and m_Data(2) into TL. It passes Me as the owner form where the customer lookup passes
    ''' Nothing.
    ''' </summary>
    Private Sub TxtItem_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtItem.DoubleClick
        Dim m_Data() As String = Nothing
        Dim m_s() As String = Nothing
        Dim rtn As Boolean = False
        Dim sdt2 As New DataTable
        Dim myFrm As System.Windows.Forms.Form = Me
        Dim sPara1 As String = ""
        Dim sPara2 As String = ""
        Call itemqryhead(m_Data, m_s, rtn, sdt2, myFrm, sPara1, sPara2, False)
        If rtn = True Then
            TxtItem.Text = m_Data(1)
            TL.Text = m_Data(2)
        Else
            TxtItem.Text = ""
            TL.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Keeps LabC in step with TxtC when the code is erased. This matters because the report
    ''' headers print LabC in preference to TxtC.
    ''' </summary>
    Private Sub TxtC_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtC.TextChanged
        If TxtC.Text = "" Then
            LabC.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Clears TL whenever TxtItem is emptied, so label and code are removed together.
    ''' </summary>
    Private Sub TxtItem_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtItem.TextChanged
        If TxtItem.Text = "" Then
            TL.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the employee list from the newly committed ComboC63. Any employee chosen before the
    ''' change is not carried over explicitly.
    ''' </summary>
    Private Sub ComboC63_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles ComboC63.SelectionChangeCommitted
        ComboLists(ComboEmp, funEmpSql("A", ComboC63, True, "", 0), "space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Enter (character 13) resolves the typed text through sub_Get_Cusid. The code and name are
    ''' replaced only when the call returns True and yields a non-empty id. Otherwise the typed text
    ''' stays as entered.
    ''' </summary>
    Private Sub TxtC_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC.KeyPress
        If e.KeyChar = Chr(13) Then
            Dim mycusid As String = ""
            Dim myCUSna As String = ""
            If sub_Get_Cusid(TxtC.Text, mycusid, myCUSna) = True Then
                If mycusid <> "" Then
                    TxtC.Text = mycusid
                    LabC.Text = myCUSna
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fetches the shortage rows, filters and sorts them, then dispatches to one of the two report
    ''' builders. Every early exit shows a message and builds no file.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim dt As New DataTable, dtS As New DataTable, bMsg As String = ""
        ' The filters are passed as raw control values. The call fills dt with rows and bMsg with
        ' any error text, and bMsg is checked first.
        fun_prnDefDayOutofSotck(AdoConn1, CStr(ComboC63.SelectedValue), TxtDay1.Text, TxtDay2.Text, CStr(ComboC44.SelectedValue), CStr(ComboEmp.SelectedValue), TxtC.Text, TxtItem.Text, dt, bMsg)
        If bMsg <> "" Then
            MsgBox_fw(bMsg, MsgBoxStyle.OkOnly, "")
            Exit Sub
        ElseIf dt.Rows.Count = 0 Then
            MsgBox_fw("無相關資料", MsgBoxStyle.OkOnly, "")
            Exit Sub
        Else
            ' With ckBuy checked, a row is kept only when its shortage is not fully covered by
            ' open purchases. For example, outofQty 5 with purQty 3 leaves 2 and is kept, while
            ' outofQty 5 with purQty 5 leaves 0 and is dropped.
            If ckBuy.Checked = True Then
                Dim qBuy = From row In dt.AsEnumerable Where Convert.ToDecimal(row("outofQty")) > 0 And (Convert.ToDecimal(row("outofQty")) - Convert.ToDecimal(row("purQty"))) > 0
                If qBuy.Count > 0 Then
                    ' The sort by C70 then ItemCode is what the control-break loops in PrntMast
                    ' and PrnDetail depend on. Unsorted rows would produce repeated subtotal
                    ' blocks for the same C70.
                    dtS = qBuy.OrderBy(Function(x) x("C70")).ThenBy(Function(x) x("ItemCode")).CopyToDataTable
                Else
                    MsgBox_fw("無相關資料", MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
            Else
                ' Without ckBuy, every row with a positive outofQty is kept, in the same C70 then
                ' ItemCode order as the purchase branch.
                Dim qAll = From row In dt.AsEnumerable Where Convert.ToDecimal(row("outofQty")) > 0 Order By row("C70") Ascending, row("ItemCode") Ascending Select row
                ' CopyToDataTable throws on an empty sequence, hence the Any guard. If nothing
                ' qualifies, dtS stays the empty table created above, and the report is still
                ' built with only headings and zero totals.
                If qAll.Any Then
                    dtS = qAll.CopyToDataTable
                End If
            End If
        End If
        ' RadioButton1 picks the summary layout (PrntMast). Otherwise PrnDetail prints one line
        ' per order row.
        If RadioButton1.Checked Then
            Call PrntMast(dtS)
        Else
            Call PrnDetail(dtS)
        End If
    End Sub
    ''' <summary>
    ''' Writes one sheet row per row of sdtRS, sorted by C70 and ItemCode, with the order number,
    ''' dates, sites, item and five quantities. A subtotal block is inserted each time C70 changes,
    ''' and a grand total is added after the last row.
    ''' </summary>
    Private Sub PrnDetail(ByVal sdtRS As DataTable)
        Dim TitText As String
        Dim Q_StoreName As String
        Dim sCond As String = ""
        Dim sbTitC As New System.Text.StringBuilder
        Dim i As Integer = 0
        Dim mbx As Integer = 0

        ' mbx is the last styled column. Button1_Click calls this method only when RadioButton1 is
        ' unchecked, so it is 11 here, matching header columns 0 to 11.
        If RadioButton1.Checked Then
            mbx = 7
        Else
            mbx = 11
        End If
        ' myC70ff holds the C70 of the group being written. It starts empty so the first row
        ' triggers no subtotal.
        Dim myC70ff As String = ""
        ' Row heights in points: 48 for a row carrying an item picture and 15 for a plain row.
        Dim nIconHeight As Integer = 48
        Dim nNOIconHeight As Integer = 15
        Dim sFileName As String = ""
        Try

            ' The buttons are hidden while the workbook is built so the report cannot be started
            ' twice or the form closed midway. The Finally block restores them on every exit.
            Button1.Visible = False : Button2.Visible = False : ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            Dim myTitAddress As String = ""
            ' TIT_AD fills myTitAddress, which is appended to the title text. The Boolean result
            ' goes into myex1.
            Dim myex1 As Boolean = TIT_AD(ComboC63, myTitAddress)
            TitText = fw("《 預 計 出 貨 缺 貨 明 細 表 》") & myTitAddress & fw("的訂單")
            ' A blank PuStoreName is replaced by a prompt string. strNewLine splits the store name
            ' and the title onto two lines of the same cell.
            Q_StoreName = "【" & IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim) & "】" & strNewLine & TitText
            ' HSSF builds an .xls workbook entirely in memory. It is serialised to ms only at the
            ' end, after every row exists.
            Dim myWorkbook As New HSSF.UserModel.HSSFWorkbook
            Dim ms As New System.IO.MemoryStream
            Dim mySheet As HSSF.UserModel.HSSFSheet = myWorkbook.CreateSheet
            Dim myHSSFDataFormat As HSSF.UserModel.HSSFDataFormat = myWorkbook.CreateDataFormat()
            Dim myHSSFDataFormat2 As HSSF.UserModel.HSSFDataFormat = myWorkbook.CreateDataFormat()

            ' Fonts are created once per workbook and shared by the styles below. Two of them are
            ' switched to red for highlighting shortage figures.
            Dim Font = myWorkbook.CreateFont
            fun_excel_font(Font, 16, True, 0)
            Dim Font0 = myWorkbook.CreateFont
            fun_excel_font(Font0, 12, True, 0)
            Dim Font1 = myWorkbook.CreateFont
            fun_excel_font(Font1, 12, False, 0)
            Dim Font2 = myWorkbook.CreateFont
            fun_excel_font(Font2, 10, False, 0)
            Dim Font3 = myWorkbook.CreateFont
            fun_excel_font(Font3, 12, False, 0)
            Dim BarFont = myWorkbook.CreateFont
            fun_excel_fontBarcod(BarFont, 10, False, 0)
            Dim BarFontRed = myWorkbook.CreateFont
            fun_excel_font(BarFontRed, 12, True, 0)
            BarFontRed.Color = HSSFColor.RED.index
            Dim Font1Red = myWorkbook.CreateFont
            fun_excel_font(Font1Red, 12, False, 0)
            Font1Red.Color = HSSFColor.RED.index
            Dim myRow As HSSF.UserModel.HSSFRow
            Dim myCell As HSSF.UserModel.HSSFCell

            ' An .xls file allows only a limited number of cell styles. For that reason every
            ' style is built once here and the same objects are assigned to every cell, rather
            ' than being created per cell.
            Dim myStyle1 = myWorkbook.CreateCellStyle
            myStyle1.VerticalAlignment = VerticalAlignment.CENTER
            myStyle1.Alignment = HorizontalAlignment.CENTER
            myStyle1.SetFont(Font)
            ' In this method myStyle2 has a top border and is used for the subtotal labels.
            ' myStyleT10 has no border and is used for the heading lines.
            Dim myStyle2 = myWorkbook.CreateCellStyle
            myStyle2.BorderTop = BorderStyle.THIN
            myStyle2.VerticalAlignment = VerticalAlignment.CENTER
            myStyle2.Alignment = HorizontalAlignment.LEFT
            myStyle2.SetFont(Font0)
            Dim myStyleT10 = myWorkbook.CreateCellStyle
            myStyleT10.VerticalAlignment = VerticalAlignment.CENTER
            myStyleT10.Alignment = HorizontalAlignment.LEFT
            myStyleT10.SetFont(Font0)
            Dim myStyle3 = myWorkbook.CreateCellStyle
            myStyle3.VerticalAlignment = VerticalAlignment.CENTER
            myStyle3.Alignment = HorizontalAlignment.LEFT
            myStyle3.DataFormat = myHSSFDataFormat.GetFormat(FormatData)
            myStyle3.SetFont(Font0)

            Dim myStyleT31 = myWorkbook.CreateCellStyle
            myStyleT31.VerticalAlignment = VerticalAlignment.CENTER
            myStyleT31.Alignment = HorizontalAlignment.RIGHT
            myStyleT31.SetFont(Font0)

            Dim myStyle31 = myWorkbook.CreateCellStyle
            myStyle31.VerticalAlignment = VerticalAlignment.CENTER
            myStyle31.Alignment = HorizontalAlignment.RIGHT
            myStyle31.DataFormat = myHSSFDataFormat.GetFormat(FormatData)
            myStyle31.SetFont(Font0)

            Dim myStyleStd0 = myWorkbook.CreateCellStyle
            myStyleStd0.VerticalAlignment = VerticalAlignment.CENTER
            myStyleStd0.Alignment = HorizontalAlignment.CENTER
            myStyleStd0.SetFont(Font0)

            Dim myStyle4 = myWorkbook.CreateCellStyle
            myStyle4.BorderTop = BorderStyle.THIN
            myStyle4.BorderBottom = BorderStyle.THIN
            myStyle4.BorderLeft = BorderStyle.THIN
            myStyle4.BorderRight = BorderStyle.THIN
            myStyle4.VerticalAlignment = VerticalAlignment.CENTER
            myStyle4.Alignment = HorizontalAlignment.CENTER
            myStyle4.SetFont(Font)
            Dim myStyle41 = myWorkbook.CreateCellStyle
            myStyle41.BorderTop = BorderStyle.THIN
            myStyle41.BorderBottom = BorderStyle.THIN
            myStyle41.BorderLeft = BorderStyle.THIN
            myStyle41.BorderRight = BorderStyle.THIN
            myStyle41.VerticalAlignment = VerticalAlignment.CENTER
            myStyle41.Alignment = HorizontalAlignment.RIGHT
            myStyle41.SetFont(Font)

            Dim myStyle42 = myWorkbook.CreateCellStyle
            myStyle42.BorderTop = BorderStyle.THIN
            myStyle42.BorderBottom = BorderStyle.THIN
            myStyle42.VerticalAlignment = VerticalAlignment.CENTER
            myStyle42.Alignment = HorizontalAlignment.LEFT
            myStyle42.SetFont(Font0)


            Dim myStyle44 = myWorkbook.CreateCellStyle
            myStyle44.BorderTop = BorderStyle.THIN
            myStyle44.BorderBottom = BorderStyle.THIN
            myStyle44.BorderLeft = BorderStyle.THIN
            myStyle44.BorderRight = BorderStyle.THIN
            myStyle44.VerticalAlignment = VerticalAlignment.CENTER
            myStyle44.Alignment = HorizontalAlignment.CENTER
            myStyle44.SetFont(Font1)

            Dim myStyle5 = myWorkbook.CreateCellStyle
            myStyle5.VerticalAlignment = VerticalAlignment.CENTER
            myStyle5.Alignment = HorizontalAlignment.LEFT
            myStyle5.SetFont(Font2)

            Dim myStyle6 = myWorkbook.CreateCellStyle
            myStyle6.BorderTop = BorderStyle.THIN
            myStyle6.BorderBottom = BorderStyle.THIN
            myStyle6.VerticalAlignment = VerticalAlignment.CENTER
            myStyle6.Alignment = HorizontalAlignment.LEFT
            myStyle6.SetFont(Font3)

            Dim myStyle61 = myWorkbook.CreateCellStyle
            myStyle61.BorderTop = BorderStyle.THIN
            myStyle61.VerticalAlignment = VerticalAlignment.CENTER
            myStyle61.Alignment = HorizontalAlignment.LEFT
            myStyle61.DataFormat = myHSSFDataFormat.GetFormat(FormatData)
            myStyle61.SetFont(Font1)


            Dim myStyle7 = myWorkbook.CreateCellStyle
            myStyle7.VerticalAlignment = VerticalAlignment.BOTTOM
            myStyle7.Alignment = HorizontalAlignment.LEFT
            myStyle7.SetFont(Font2)

            Dim myStyle8 = myWorkbook.CreateCellStyle
            myStyle8.BorderBottom = BorderStyle.HAIR
            myStyle8.VerticalAlignment = VerticalAlignment.CENTER
            myStyle8.Alignment = HorizontalAlignment.RIGHT
            myStyle8.DataFormat = myHSSFDataFormat.GetFormat(FormatData)
            myStyle8.SetFont(Font2)


            Dim myStyle9 = myWorkbook.CreateCellStyle
            myStyle9.BorderTop = BorderStyle.THIN
            myStyle9.VerticalAlignment = VerticalAlignment.CENTER
            myStyle9.Alignment = HorizontalAlignment.LEFT
            myStyle9.SetFont(Font1)

            Dim myStyle91 = myWorkbook.CreateCellStyle
            myStyle91.BorderBottom = BorderStyle.HAIR
            myStyle91.VerticalAlignment = VerticalAlignment.CENTER
            myStyle91.Alignment = HorizontalAlignment.RIGHT
            myStyle91.DataFormat = myHSSFDataFormat.GetFormat(FormatData)
            myStyle91.SetFont(Font0)

            Dim myStyle91Red = myWorkbook.CreateCellStyle
            myStyle91Red.BorderBottom = BorderStyle.HAIR
            myStyle91Red.VerticalAlignment = VerticalAlignment.CENTER
            myStyle91Red.Alignment = HorizontalAlignment.RIGHT
            myStyle91Red.DataFormat = myHSSFDataFormat.GetFormat(FormatData)
            myStyle91Red.SetFont(BarFontRed)

            Dim myStyle91Red0 = myWorkbook.CreateCellStyle
            myStyle91Red0.BorderBottom = BorderStyle.HAIR
            myStyle91Red0.VerticalAlignment = VerticalAlignment.CENTER
            myStyle91Red0.Alignment = HorizontalAlignment.RIGHT
            myStyle91Red0.DataFormat = myHSSFDataFormat.GetFormat(FormatData)
            myStyle91Red0.SetFont(Font1Red)


            Dim myStyleHead = myWorkbook.CreateCellStyle
            myStyleHead.VerticalAlignment = VerticalAlignment.CENTER
            myStyleHead.Alignment = HorizontalAlignment.RIGHT
            myStyleHead.SetFont(BarFont)


            ' Row 0 holds the title. The logo is added only when its file exists under
            ' Apppath\Image, and the row height is chosen to match.
            myRow = mySheet.CreateRow(i)
            If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_001) Then
                Dim picFile As Byte() = System.IO.File.ReadAllBytes(Apppath & "\Image\" & PuIMGLOG_001)
                Dim index As Integer = myWorkbook.AddPicture(picFile, NPOI.SS.UserModel.PictureType.JPEG)
                Dim myHSSFPatriarch As HSSF.UserModel.HSSFPatriarch = mySheet.CreateDrawingPatriarch()
                ' HSSF anchor offsets run 0 to 1023 across a column and 0 to 255 down a row. These
                ' values place the logo in column 0 of row i, from about 2% to 59% of the column
                ' width and from 10/256 to 245/256 of the row height.
                Dim anchor As HSSF.UserModel.HSSFClientAnchor = New HSSF.UserModel.HSSFClientAnchor(20, 10, 600, 245, 0, i, 0, i)
                Dim myHSSFPicture As HSSF.UserModel.HSSFPicture = myHSSFPatriarch.CreatePicture(anchor, index)
                ' The row is 68 points with the logo and 51 points without it, so the two-line
                ' title always fits.
                myRow.HeightInPoints = 68
            Else
                myRow.HeightInPoints = 51
            End If
            ' The title goes in cell 1 so it sits beside the logo in column 0. setCellDataType is
            ' given columns 1 to mbx of this row.
            myCell = myRow.CreateCell(1)
            myCell.CellStyle = myStyle1
            myCell.SetCellValue(Q_StoreName)
            setCellDataType(mySheet, i, 1, i, mbx)

            i += 1
            myRow = mySheet.CreateRow(i)
            myRow.HeightInPoints = 17
            myCell = myRow.CreateCell(0)
            myCell.CellStyle = myStyleT10

            ' Second heading line: the date range exactly as typed, trimmed. It is not validated
            ' here.
            myCell.SetCellValue(fw("出貨日期區間: ") & TxtDay1.Text.Trim & "~" & TxtDay2.Text.Trim)
            setCellDataType(mySheet, i, 0, i, mbx)
            i += 1
            myRow = mySheet.CreateRow(i)
            myRow.HeightInPoints = 17
            myCell = myRow.CreateCell(0)
            myCell.CellStyle = myStyleT10
            ' Third heading line: the print date comes from Cdays, the same value that seeded
            ' TxtDay1.
            myCell.SetCellValue(fw("列印日期: ") & Cdays)
            setCellDataType(mySheet, i, 0, i, mbx)

            ' The print status is listed only when "0" or "1" is selected. The blank "no filter"
            ' choice adds nothing.
            If Trim(ComboC44.SelectedValue) <> "" Then
                sCond = sCond & "印單: " & ComboC44.Text & "　"
            End If
            ' The warehouse is listed unless PuC109 is "B". Each part ends with a full-width space
            ' as separator.
            If PuC109 <> "B" Then
                sCond = sCond & fw("含蓋的出貨據點: ") & ComboC63.Text & "　"
            End If
            ' This explanatory note is appended unconditionally, so sCond is never empty here and
            ' this heading row is always written.
            sCond = sCond & fw("(若出貨據點有庫存可以出貨，卻顯示缺貨，代表該庫存已被出貨順序更優先的訂單佔據)")
            If sCond <> "" Then
                i += 1
                myRow = mySheet.CreateRow(i)
                myRow.HeightInPoints = 17
                myCell = myRow.CreateCell(0)
                myCell.CellStyle = myStyleT10
                myCell.SetCellValue(sCond)
                setCellDataType(mySheet, i, 0, i, mbx)
            End If
            '--------------------------------------------
            sCond = ""
            ' Builds the employee and customer line. The full-width comma is added only when
            ' something precedes it, so both filters give "服務員：X，顧客：Y" and one alone gives no
            ' leading comma.
            If Trim(ComboEmp.SelectedValue) <> "" Then
                If sCond.Trim = "" Then
                    sCond = sCond & "服務員：" & ComboEmp.Text
                Else
                    sCond = sCond & "，服務員：" & ComboEmp.Text
                End If
            End If
            ' The customer name in LabC is preferred. The raw code in TxtC is printed only when no
            ' name was resolved.
            If Trim(LabC.Text) <> "" Then
                If sCond.Trim = "" Then
                    sCond = sCond & "顧客：" & LabC.Text
                Else
                    sCond = sCond & "，顧客：" & LabC.Text
                End If
            ElseIf Trim(TxtC.Text) <> "" Then
                If sCond.Trim = "" Then
                    sCond = sCond & "顧客：" & TxtC.Text
                Else
                    sCond = sCond & "，顧客：" & TxtC.Text
                End If
            End If
            If sCond <> "" Then
                i += 1
                myRow = mySheet.CreateRow(i)
                myRow.HeightInPoints = 17
                myCell = myRow.CreateCell(0)
                myCell.CellStyle = myStyleT10
                myCell.SetCellValue(sCond)
                setCellDataType(mySheet, i, 0, i, mbx)
            End If
            '--------------------------------------------
            i += 1
            ' Column header row. Columns 0 to 11 must match the cell indexes written for each data
            ' row below.
            myRow = mySheet.CreateRow(i)
            myRow.HeightInPoints = 17
            myCell = myRow.CreateCell(0)
            myCell.CellStyle = myStyle6
            myCell.SetCellValue(fw("訂單單號"))
            myCell = myRow.CreateCell(1)
            myCell.CellStyle = myStyle6
            myCell.SetCellValue(fw("預計出貨日"))
            myCell = myRow.CreateCell(2)
            myCell.CellStyle = myStyle6
            myCell.SetCellValue(fw("訂單日期"))
            myCell = myRow.CreateCell(3)
            myCell.CellStyle = myStyle6
            myCell.SetCellValue(fw("訂單據點"))
            myCell = myRow.CreateCell(4)
            myCell.CellStyle = myStyle6
            myCell.SetCellValue(fw("商品代碼"))
            myCell = myRow.CreateCell(5)
            myCell.CellStyle = myStyle6
            myCell.SetCellValue(fw("商品名稱"))
            myCell = myRow.CreateCell(6)
            myCell.CellStyle = myStyle6
            myCell.SetCellValue(fw("出貨據點"))
            myCell = myRow.CreateCell(7)
            myCell.CellStyle = myStyle6
            myCell.SetCellValue(fw("出貨點量"))
            myCell = myRow.CreateCell(8)
            myCell.CellStyle = myStyle6
            myCell.SetCellValue(fw("訂購數量"))
            myCell = myRow.CreateCell(9)
            myCell.CellStyle = myStyle6
            myCell.SetCellValue(fw("本單可出"))
            myCell = myRow.CreateCell(10)
            myCell.CellStyle = myStyle6
            myCell.SetCellValue(fw("本單缺貨"))
            myCell = myRow.CreateCell(11)
            myCell.CellStyle = myStyle6
            myCell.SetCellValue(fw("採購未到"))
            ' The first data row is created before the loop. Each iteration then creates the next
            ' row at its end, so after the loop myRow is an empty row at i, ready for the final
            ' subtotal.
            i += 1
            myRow = mySheet.CreateRow(i)
            For Each dsRow As DataRow In sdtRS.Rows
                ' Control break on the trimmed C70. For sorted values A, A, B, the subtotal for A
                ' is written into the pending row before the first B row.
                If myC70ff <> dsRow("C70").ToString.Trim Then
                    If myC70ff <> "" Then
                        myCell = myRow.CreateCell(0)
                        myCell.CellStyle = myStyle2
                        myCell.SetCellValue(myC70ff & " 缺貨總計:")
                        myCell = myRow.CreateCell(1)
                        myCell.CellStyle = myStyle61
                        setCellDataType(mySheet, i, 0, i, 1)

                        ' Counts distinct ItemCode values within the finished group. Rows for
                        ' items X, X and Y give 2.
                        Dim nCOUNTar As Integer = sdtRS.AsEnumerable.Where(Function(x) x("C70").ToString.Trim = myC70ff).GroupBy(Function(x) x("ItemCode")).Count

                        myCell = myRow.CreateCell(2)
                        myCell.CellStyle = myStyle61
                        myCell.SetCellValue("商品: " & FormatRound(nCOUNTar, False, False))
                        myCell = myRow.CreateCell(3)
                        myCell.CellStyle = myStyle61
                        myCell = myRow.CreateCell(4)
                        myCell.CellStyle = myStyle61

                        ' The shortage sum is a Decimal and CInt rounds half to even, so 2.5
                        ' becomes 2 and 3.5 becomes 4.
                        Dim nSumQty As Integer = CInt(sdtRS.AsEnumerable.Where(Function(x) x("C70").ToString.Trim = myC70ff).Sum(Function(x) Convert.ToDecimal(x("outofQty"))))

                        myCell = myRow.CreateCell(5)
                        myCell.CellStyle = myStyle61
                        myCell.SetCellValue("缺貨數量: " & FormatRound(nSumQty, False, False))
                        ' Columns 6 to mbx receive the bordered style with no value, so the
                        ' subtotal's top border spans the full report width.
                        For a1 As Integer = 6 To mbx
                            myCell = myRow.CreateCell(a1)
                            myCell.CellStyle = myStyle61
                        Next
                        ' Skipping two rows leaves one blank row between a subtotal and the next
                        ' group's first data row.
                        i += 2
                        myRow = mySheet.CreateRow(i)
                    End If
                    myC70ff = dsRow("C70").ToString.Trim
                End If

                ' Columns 0 to 2 hold A01, C70 and C01 under the order number, expected ship date
                ' and order date headings.
                myCell = myRow.CreateCell(0)
                myCell.CellStyle = myStyle5
                myCell.SetCellValue(dsRow("A01").ToString.Trim)
                myCell = myRow.CreateCell(1)
                myCell.CellStyle = myStyle5
                myCell.SetCellValue(dsRow("C70").ToString.Trim)
                myCell = myRow.CreateCell(2)
                myCell.CellStyle = myStyle5
                myCell.SetCellValue(dsRow("C01").ToString.Trim)

                ' With ckPuC55 checked, an item picture is looked for at Apppath\Image\Item
                ' followed by the trimmed ItemCode, with no extension added.
                If ckPuC55.Checked = True Then
                    Try
                        If My.Computer.FileSystem.FileExists(Apppath & "\Image\Item" & dsRow("ItemCode").ToString.Trim) Then

                            Dim picFile As Byte() = System.IO.File.ReadAllBytes(Apppath & "\Image\Item" & dsRow("ItemCode").ToString.Trim)
                            Dim index As Integer = myWorkbook.AddPicture(picFile, NPOI.SS.UserModel.PictureType.JPEG)
                            Dim myHSSFPatriarch As HSSF.UserModel.HSSFPatriarch = mySheet.CreateDrawingPatriarch()
                            ' The picture fills column 4 of row i, from 20/1024 to 1000/1024 of
                            ' its width and 10/256 to 195/256 of its height.
                            Dim anchor As HSSF.UserModel.HSSFClientAnchor = New HSSF.UserModel.HSSFClientAnchor(20, 10, 1000, 195, 4, i, 4, i)
                            Dim myHSSFPicture As HSSF.UserModel.HSSFPicture = myHSSFPatriarch.CreatePicture(anchor, index)
                            ' At 48 points the picture ends at 195/256 of the row, leaving about
                            ' 11.4 points below it. The bottom-aligned myStyle7 places the item
                            ' code in that strip.
                            myRow.HeightInPoints = nIconHeight

                            myCell = myRow.CreateCell(4)
                            myCell.CellStyle = myStyle7
                            myCell.SetCellValue(dsRow("ItemCode").ToString.Trim)
                        Else
                            myRow.HeightInPoints = nNOIconHeight
                            myCell = myRow.CreateCell(4)
                            myCell.CellStyle = myStyle5
                            myCell.SetCellValue(dsRow("ItemCode").ToString.Trim)
                        End If
                    Catch myex As Exception
                        myRow.HeightInPoints = nNOIconHeight
                        myCell = myRow.CreateCell(4)
                        myCell.CellStyle = myStyle5
                        myCell.SetCellValue(dsRow("ItemCode").ToString.Trim)
                    End Try
                Else
                    myRow.HeightInPoints = nNOIconHeight
                    myCell = myRow.CreateCell(4)
                    myCell.CellStyle = myStyle5
                    myCell.SetCellValue(dsRow("ItemCode").ToString.Trim)
                End If
                ' CreateCell order does not matter. Column 3 is written after column 4 here
                ' without changing the layout.
                myCell = myRow.CreateCell(3)
                myCell.CellStyle = myStyle5
                myCell.SetCellValue(dsRow("訂單點名稱").ToString.Trim)
                myCell = myRow.CreateCell(5)
                myCell.CellStyle = myStyle5
                myCell.SetCellValue(dsRow("ItemName").ToString.Trim)
                myCell = myRow.CreateCell(6)
                myCell.CellStyle = myStyle5
                myCell.SetCellValue(dsRow("出貨點名稱").ToString.Trim)
                myCell = myRow.CreateCell(7)
                myCell.CellStyle = myStyle8
                ' Quantity columns go through FormatRound and use the right-aligned style with a
                ' hairline bottom border.
                myCell.SetCellValue(FormatRound(dsRow("defQty").ToString.Trim, False, False))
                myCell = myRow.CreateCell(8)
                myCell.CellStyle = myStyle8
                myCell.SetCellValue(FormatRound(dsRow("odQty").ToString.Trim, False, False))
                myCell = myRow.CreateCell(9)
                myCell.CellStyle = myStyle8
                myCell.SetCellValue(FormatRound(dsRow("mgQty").ToString.Trim, False, False))
                myCell = myRow.CreateCell(10)
                ' Every row reaching this point has a positive outofQty because of Button1_Click's
                ' filters, so on this path the red style is the one applied.
                If Convert.ToDecimal(dsRow("outofQty").ToString.Trim) > 0 Then
                    myCell.CellStyle = myStyle91Red0
                Else
                    myCell.CellStyle = myStyle8
                End If
                myCell.SetCellValue(FormatRound(dsRow("outofQty").ToString.Trim, False, False))
                myCell = myRow.CreateCell(11)
                myCell.CellStyle = myStyle8
                myCell.SetCellValue(FormatRound(dsRow("purQty").ToString.Trim, False, False))
                ' Moves to a fresh row for the next record or for the final subtotal.
                i += 1
                myRow = mySheet.CreateRow(i)
            Next dsRow
            ' The loop writes a subtotal only when C70 changes, so the last group's subtotal must
            ' be written here after the loop.
            myCell = myRow.CreateCell(0)
            myCell.CellStyle = myStyle2
            myCell.SetCellValue(myC70ff & " 缺貨總計:")
            myCell = myRow.CreateCell(1)
            myCell.CellStyle = myStyle61
            setCellDataType(mySheet, i, 0, i, 1)

            ' Same distinct-item count as inside the loop, applied to the last C70 still held in
            ' myC70ff.
            Dim nCOUNT As Integer = sdtRS.AsEnumerable.Where(Function(x) x("C70").ToString.Trim = myC70ff).GroupBy(Function(x) x("ItemCode")).Count

            myCell = myRow.CreateCell(2)
            myCell.CellStyle = myStyle61
            myCell.SetCellValue("商品: " & FormatRound(nCOUNT, False, False))
            myCell = myRow.CreateCell(3)
            myCell.CellStyle = myStyle61
            myCell = myRow.CreateCell(4)
            myCell.CellStyle = myStyle61

            Dim nSumQty1 As Integer = CInt(sdtRS.AsEnumerable.Where(Function(x) x("C70").ToString.Trim = myC70ff).Sum(Function(x) Convert.ToDecimal(x("outofQty"))))

            myCell = myRow.CreateCell(5)
            myCell.CellStyle = myStyle61
            myCell.SetCellValue("缺貨數量: " & FormatRound(nSumQty1, False, False))
            For a1 As Integer = 6 To mbx
                myCell = myRow.CreateCell(a1)
                myCell.CellStyle = myStyle61
            Next
            ' One blank row separates the last group subtotal from the grand total.
            i += 2
            myRow = mySheet.CreateRow(i)


            myCell = myRow.CreateCell(0)
            myCell.CellStyle = myStyle2
            myCell.SetCellValue("缺貨總計:")
            myCell = myRow.CreateCell(1)
            myCell.CellStyle = myStyle61
            setCellDataType(mySheet, i, 0, i, 1)

            ' Counts every row of sdtRS, not distinct items, so an item appearing on three orders
            ' counts three times. PrntMast counts distinct ItemCode values instead.
            Dim nCOUNTa As Integer = sdtRS.AsEnumerable.Count

            myCell = myRow.CreateCell(2)
            myCell.CellStyle = myStyle61
            myCell.SetCellValue("商品: " & FormatRound(nCOUNTa, False, False))
            myCell = myRow.CreateCell(3)
            myCell.CellStyle = myStyle61
            myCell = myRow.CreateCell(4)
            myCell.CellStyle = myStyle61

            ' Grand shortage total over all rows, rounded by CInt in the same half-to-even way as
            ' the group sums.
            Dim nSumQtya As Integer = CInt(sdtRS.AsEnumerable.Sum(Function(x) Convert.ToDecimal(x("outofQty"))))

            myCell = myRow.CreateCell(5)
            myCell.CellStyle = myStyle61
            myCell.SetCellValue("缺貨數量: " & FormatRound(nSumQtya, False, False))
            For a1 As Integer = 6 To mbx
                myCell = myRow.CreateCell(a1)
                myCell.CellStyle = myStyle61
            Next

            '-------------------------------------------------
            mySheet.PrintSetup.PaperSize = 9 ' A4
            mySheet.PrintSetup.Landscape = True
            mySheet.VerticallyCenter = False
            mySheet.HorizontallyCenter = True
            mySheet.PrintSetup.FitWidth = 1        '將工作表縮放成 1 頁寬
            mySheet.PrintSetup.FitHeight = 1       '將工作表縮放成 1 頁高
            ' With FitToPage False, the 100% scale governs printing. The fit width and height
            ' values are stored but not applied.
            mySheet.FitToPage = False
            mySheet.PrintSetup.Scale = 100
            mySheet.DisplayGridlines = True
            mySheet.IsPrintGridlines = False
            ' NPOI margins are in inches, so each edge gets 0.3 inch.
            mySheet.SetMargin(MarginType.TopMargin, 0.3)
            mySheet.SetMargin(MarginType.LeftMargin, 0.3)
            mySheet.SetMargin(MarginType.RightMargin, 0.3)
            mySheet.SetMargin(MarginType.BottomMargin, 0.3)
            ' Widths are in 1/256 of a character. 4352 gives 17 characters, 3328 gives 13, 5120
            ' gives 20, 8960 gives 35 and 2560 gives 10.
            mySheet.SetColumnWidth(0, 4352)
            mySheet.SetColumnWidth(1, 3328)
            mySheet.SetColumnWidth(2, 3328)
            mySheet.SetColumnWidth(3, 5120)
            mySheet.SetColumnWidth(4, 5120)
            mySheet.SetColumnWidth(5, 8960)
            mySheet.SetColumnWidth(6, 5120)
            mySheet.SetColumnWidth(7, 2560)
            mySheet.SetColumnWidth(8, 2560)
            mySheet.SetColumnWidth(9, 2560)
            mySheet.SetColumnWidth(10, 2560)
            ' The purchase column is visible only with ckBuy checked. A width of 0 hides column 11
            ' without removing its cells.
            If ckBuy.Checked = True Then
                mySheet.SetColumnWidth(11, 2560)
            Else
                mySheet.SetColumnWidth(11, 0)
            End If

            ' The workbook is serialised into memory first, then the bytes are written to disk in
            ' one call.
            myWorkbook.Write(ms)
            ms.Flush()
            ms.Position = 0

            Dim oData As Byte() = ms.ToArray()
            ' The file name is the current time to the millisecond, 17 digits from
            ' yyyyMMddHHmmssfff. FileMode.Create overwrites any file with the same name.
            sFileName = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
            Dim sTempImage As New System.IO.FileStream(sFileName, System.IO.FileMode.Create)
            sTempImage.Write(oData, 0, oData.Length)
            sTempImage.Flush()
            ' The stream is closed before the file is handed on, so all bytes are on disk and the
            ' handle is released.
            sTempImage.Close()
            Dim bMsgTitl As String = ""
            ' When pub_open_prnExcel returns False, its message is stored in Err.Description and
            ' raised. The Catch below then shows it in a message box.
            If pub_open_prnExcel(X1, sFileName, bMsgTitl) = False Then
                Err.Description = bMsgTitl
                Err.Raise(1)
            End If
        Catch ex As Exception
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        Finally
            Button1.Visible = True : Button2.Visible = True
            ProgressBar1.Visible = False
            ' A full collection runs after every report to release the in-memory workbook and
            ' picture bytes.
            GC.Collect()
        End Try

    End Sub
    ''' <summary>
    ''' Writes one line per distinct C70 and ItemCode pair in sdtRS, aggregating that pair's
    ''' quantities, with a subtotal block per C70 and a grand total. It relies on the C70 then
    ''' ItemCode sort from Button1_Click.
    ''' </summary>
    Private Sub PrntMast(ByVal sdtRS As DataTable)
        Dim TitText As String
        Dim Q_StoreName As String
        Dim sCond As String = ""
        Dim sbTitC As New System.Text.StringBuilder
        Dim i As Integer = 0
        Dim mbx As Integer = 0

        ' Button1_Click calls this method only when RadioButton1 is checked, so mbx is 7 here,
        ' matching header columns 0 to 7.
        If RadioButton1.Checked Then
            mbx = 7
        Else
            mbx = 9
        End If
        Dim myC70ff As String = ""
        ' myItempre tracks the item of the current line within the current C70 group. It is reset
        ' at every group change.
        Dim myItempre As String = ""
        Dim nIconHeight As Integer = 48
        Dim nNOIconHeight As Integer = 15
        Dim sFileName As String = ""
        Try

            Button1.Visible = False : Button2.Visible = False : ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            Dim myTitAddress As String = ""
            Dim myex1 As Boolean = TIT_AD(ComboC63, myTitAddress)
            ' Unlike the detail title, no text follows myTitAddress here.
            TitText = fw("《 預 計 出 貨 缺 貨 總 表 》") & myTitAddress
            Q_StoreName = "【" & IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim) & "】" & strNewLine & TitText

            Dim myWorkbook As New HSSF.UserModel.HSSFWorkbook
            Dim ms As New System.IO.MemoryStream
            Dim mySheet As HSSF.UserModel.HSSFSheet = myWorkbook.CreateSheet
            Dim myHSSFDataFormat As HSSF.UserModel.HSSFDataFormat = myWorkbook.CreateDataFormat()
            Dim myHSSFDataFormat2 As HSSF.UserModel.HSSFDataFormat = myWorkbook.CreateDataFormat()

            Dim Font = myWorkbook.CreateFont
            fun_excel_font(Font, 16, True, 0)
            Dim Font0 = myWorkbook.CreateFont
            fun_excel_font(Font0, 12, True, 0)
            Dim Font1 = myWorkbook.CreateFont
            fun_excel_font(Font1, 12, False, 0)
            Dim Font2 = myWorkbook.CreateFont
            fun_excel_font(Font2, 10, False, 0)
            Dim Font3 = myWorkbook.CreateFont
            fun_excel_font(Font3, 12, False, 0)
            Dim BarFont = myWorkbook.CreateFont
            fun_excel_fontBarcod(BarFont, 10, False, 0)
            Dim BarFontRed = myWorkbook.CreateFont
            fun_excel_font(BarFontRed, 12, True, 0)
            BarFontRed.Color = HSSFColor.RED.index
            Dim Font1Red = myWorkbook.CreateFont
            fun_excel_font(Font1Red, 12, False, 0)
            Font1Red.Color = HSSFColor.RED.index
            Dim myRow As HSSF.UserModel.HSSFRow
            Dim myCell As HSSF.UserModel.HSSFCell

            Dim myStyle1 = myWorkbook.CreateCellStyle
            myStyle1.VerticalAlignment = VerticalAlignment.CENTER
            myStyle1.Alignment = HorizontalAlignment.CENTER
            myStyle1.SetFont(Font)
            Dim myStyle2 = myWorkbook.CreateCellStyle
            myStyle2.VerticalAlignment = VerticalAlignment.CENTER
            myStyle2.Alignment = HorizontalAlignment.LEFT
            myStyle2.SetFont(Font0)
            Dim myStyleT10 = myWorkbook.CreateCellStyle
            ' Here myStyleT10 has the top border and labels the subtotal rows, while myStyle2 has
            ' none and is used for the heading lines, the reverse of PrnDetail.
            myStyleT10.BorderTop = BorderStyle.THIN
            myStyleT10.VerticalAlignment = VerticalAlignment.CENTER
            myStyleT10.Alignment = HorizontalAlignment.LEFT
            myStyleT10.SetFont(Font0)

            Dim myStyle6 = myWorkbook.CreateCellStyle
            myStyle6.BorderTop = BorderStyle.THIN
            myStyle6.BorderBottom = BorderStyle.THIN
            myStyle6.VerticalAlignment = VerticalAlignment.CENTER
            myStyle6.Alignment = HorizontalAlignment.LEFT
            myStyle6.SetFont(Font3)

            Dim myStyle3 = myWorkbook.CreateCellStyle
            myStyle3.VerticalAlignment = VerticalAlignment.CENTER
            myStyle3.Alignment = HorizontalAlignment.LEFT
            myStyle3.DataFormat = myHSSFDataFormat.GetFormat(FormatData)
            myStyle3.SetFont(Font0)

            Dim myStyleT31 = myWorkbook.CreateCellStyle
            myStyleT31.VerticalAlignment = VerticalAlignment.CENTER
            myStyleT31.Alignment = HorizontalAlignment.RIGHT
            myStyleT31.SetFont(Font0)

            Dim myStyle31 = myWorkbook.CreateCellStyle
            myStyle31.VerticalAlignment = VerticalAlignment.CENTER
            myStyle31.Alignment = HorizontalAlignment.RIGHT
            myStyle31.DataFormat = myHSSFDataFormat.GetFormat(FormatData)
            myStyle31.SetFont(Font0)

            Dim myStyleStd0 = myWorkbook.CreateCellStyle
            myStyleStd0.VerticalAlignment = VerticalAlignment.CENTER
            myStyleStd0.Alignment = HorizontalAlignment.CENTER
            myStyleStd0.SetFont(Font0)

            Dim myStyle4 = myWorkbook.CreateCellStyle
            myStyle4.BorderTop = BorderStyle.THIN
            myStyle4.BorderBottom = BorderStyle.THIN
            myStyle4.BorderLeft = BorderStyle.THIN
            myStyle4.BorderRight = BorderStyle.THIN
            myStyle4.VerticalAlignment = VerticalAlignment.CENTER
            myStyle4.Alignment = HorizontalAlignment.CENTER
            myStyle4.SetFont(Font)
            Dim myStyle41 = myWorkbook.CreateCellStyle
            myStyle41.BorderTop = BorderStyle.THIN
            myStyle41.BorderBottom = BorderStyle.THIN
            myStyle41.BorderLeft = BorderStyle.THIN
            myStyle41.BorderRight = BorderStyle.THIN
            myStyle41.VerticalAlignment = VerticalAlignment.CENTER
            myStyle41.Alignment = HorizontalAlignment.RIGHT
            myStyle41.SetFont(Font)

            Dim myStyle42 = myWorkbook.CreateCellStyle
            myStyle42.BorderTop = BorderStyle.THIN
            myStyle42.BorderBottom = BorderStyle.THIN
            myStyle42.VerticalAlignment = VerticalAlignment.CENTER
            myStyle42.Alignment = HorizontalAlignment.LEFT
            myStyle42.SetFont(Font0)

            Dim myStyle44 = myWorkbook.CreateCellStyle
            myStyle44.BorderTop = BorderStyle.THIN
            myStyle44.BorderBottom = BorderStyle.THIN
            myStyle44.BorderLeft = BorderStyle.THIN
            myStyle44.BorderRight = BorderStyle.THIN
            myStyle44.VerticalAlignment = VerticalAlignment.CENTER
            myStyle44.Alignment = HorizontalAlignment.CENTER
            myStyle44.SetFont(Font1)

            Dim myStyle5 = myWorkbook.CreateCellStyle
            myStyle5.VerticalAlignment = VerticalAlignment.CENTER
            myStyle5.Alignment = HorizontalAlignment.LEFT
            myStyle5.SetFont(Font2)

            Dim myStyle61 = myWorkbook.CreateCellStyle
            myStyle61.BorderTop = BorderStyle.THIN
            myStyle61.VerticalAlignment = VerticalAlignment.CENTER
            myStyle61.Alignment = HorizontalAlignment.LEFT
            myStyle61.DataFormat = myHSSFDataFormat.GetFormat(FormatData)
            myStyle61.SetFont(Font1)


            Dim myStyle7 = myWorkbook.CreateCellStyle
            myStyle7.VerticalAlignment = VerticalAlignment.BOTTOM
            myStyle7.Alignment = HorizontalAlignment.LEFT
            myStyle7.SetFont(Font2)

            Dim myStyle8 = myWorkbook.CreateCellStyle
            myStyle8.BorderBottom = BorderStyle.HAIR
            myStyle8.VerticalAlignment = VerticalAlignment.CENTER
            myStyle8.Alignment = HorizontalAlignment.RIGHT
            myStyle8.DataFormat = myHSSFDataFormat.GetFormat(FormatData)
            myStyle8.SetFont(Font2)

            Dim myStyle9 = myWorkbook.CreateCellStyle
            myStyle9.BorderTop = BorderStyle.THIN
            myStyle9.VerticalAlignment = VerticalAlignment.CENTER
            myStyle9.Alignment = HorizontalAlignment.LEFT
            myStyle9.SetFont(Font1)

            Dim myStyle91 = myWorkbook.CreateCellStyle
            myStyle91.BorderBottom = BorderStyle.HAIR
            myStyle91.VerticalAlignment = VerticalAlignment.CENTER
            myStyle91.Alignment = HorizontalAlignment.RIGHT
            myStyle91.DataFormat = myHSSFDataFormat.GetFormat(FormatData)
            myStyle91.SetFont(Font0)

            Dim myStyle91Red = myWorkbook.CreateCellStyle
            myStyle91Red.BorderBottom = BorderStyle.HAIR
            myStyle91Red.VerticalAlignment = VerticalAlignment.CENTER
            myStyle91Red.Alignment = HorizontalAlignment.RIGHT
            myStyle91Red.DataFormat = myHSSFDataFormat.GetFormat(FormatData)
            myStyle91Red.SetFont(BarFontRed)

            Dim myStyle91Red0 = myWorkbook.CreateCellStyle
            myStyle91Red0.BorderBottom = BorderStyle.HAIR
            myStyle91Red0.VerticalAlignment = VerticalAlignment.CENTER
            myStyle91Red0.Alignment = HorizontalAlignment.RIGHT
            myStyle91Red0.DataFormat = myHSSFDataFormat.GetFormat(FormatData)
            myStyle91Red0.SetFont(Font1Red)

            Dim myStyleHead = myWorkbook.CreateCellStyle
            myStyleHead.VerticalAlignment = VerticalAlignment.CENTER
            myStyleHead.Alignment = HorizontalAlignment.RIGHT
            myStyleHead.SetFont(BarFont)


            myRow = mySheet.CreateRow(i)
            ' The logo placement and title row heights are identical to PrnDetail.
            If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_001) Then
                Dim picFile As Byte() = System.IO.File.ReadAllBytes(Apppath & "\Image\" & PuIMGLOG_001)
                Dim index As Integer = myWorkbook.AddPicture(picFile, NPOI.SS.UserModel.PictureType.JPEG)
                Dim myHSSFPatriarch As HSSF.UserModel.HSSFPatriarch = mySheet.CreateDrawingPatriarch()
                Dim anchor As HSSF.UserModel.HSSFClientAnchor = New HSSF.UserModel.HSSFClientAnchor(20, 10, 600, 245, 0, i, 0, i)
                Dim myHSSFPicture As HSSF.UserModel.HSSFPicture = myHSSFPatriarch.CreatePicture(anchor, index)
                myRow.HeightInPoints = 68
            Else
                myRow.HeightInPoints = 51
            End If

            myCell = myRow.CreateCell(1)
            myCell.CellStyle = myStyle1
            myCell.SetCellValue(Q_StoreName)
            setCellDataType(mySheet, i, 1, i, mbx)

            i += 1
            myRow = mySheet.CreateRow(i)
            myRow.HeightInPoints = 17
            myCell = myRow.CreateCell(0)
            myCell.CellStyle = myStyle2

            myCell.SetCellValue(fw("出貨日期區間: ") & TxtDay1.Text.Trim & "~" & TxtDay2.Text.Trim)
            setCellDataType(mySheet, i, 0, i, mbx)
            i += 1
            myRow = mySheet.CreateRow(i)
            myRow.HeightInPoints = 17
            myCell = myRow.CreateCell(0)
            myCell.CellStyle = myStyle2
            myCell.SetCellValue(fw("列印日期: ") & Cdays)
            setCellDataType(mySheet, i, 0, i, mbx)

            ' This method adds no fixed explanatory note, so the condition row is written only
            ' when a print status or a warehouse is listed.
            If Trim(ComboC44.SelectedValue) <> "" Then
                sCond = sCond & "印單: " & ComboC44.Text & "　"
            End If

            If PuC109 <> "B" Then
                sCond = sCond & "據點: " & ComboC63.Text & "　"
            End If
            If sCond <> "" Then
                i += 1
                myRow = mySheet.CreateRow(i)
                myRow.HeightInPoints = 17
                myCell = myRow.CreateCell(0)
                myCell.CellStyle = myStyle2
                myCell.SetCellValue(sCond)
                setCellDataType(mySheet, i, 0, i, mbx)
            End If
            '--------------------------------------------
            sCond = ""
            ' Same employee and customer line as PrnDetail, again preferring LabC over TxtC.
            If Trim(ComboEmp.SelectedValue) <> "" Then
                If sCond.Trim = "" Then
                    sCond = sCond & "服務員：" & ComboEmp.Text
                Else
                    sCond = sCond & "，服務員：" & ComboEmp.Text
                End If
            End If
            If Trim(LabC.Text) <> "" Then
                If sCond.Trim = "" Then
                    sCond = sCond & "顧客：" & LabC.Text
                Else
                    sCond = sCond & "，顧客：" & LabC.Text
                End If
            ElseIf Trim(TxtC.Text) <> "" Then
                If sCond.Trim = "" Then
                    sCond = sCond & "顧客：" & TxtC.Text
                Else
                    sCond = sCond & "，顧客：" & TxtC.Text
                End If
            End If
            If sCond <> "" Then
                i += 1
                myRow = mySheet.CreateRow(i)
                myRow.HeightInPoints = 17
                myCell = myRow.CreateCell(0)
                myCell.CellStyle = myStyle2
                myCell.SetCellValue(sCond)
                setCellDataType(mySheet, i, 0, i, mbx)
            End If
            '--------------------------------------------
            i += 1
            ' Eight header columns, 0 to 7. The stock, order, available, shortage and purchase
            ' figures are aggregates, not per-order values.
            myRow = mySheet.CreateRow(i)
            myRow.HeightInPoints = 17
            myCell = myRow.CreateCell(0)
            myCell.CellStyle = myStyle6
            myCell.SetCellValue(fw("預計出貨日"))
            myCell = myRow.CreateCell(1)
            myCell.CellStyle = myStyle6
            myCell.SetCellValue(fw("商品代碼"))
            myCell = myRow.CreateCell(2)
            myCell.CellStyle = myStyle6
            myCell.SetCellValue(fw("商品名稱"))
            myCell = myRow.CreateCell(3)
            myCell.CellStyle = myStyle6
            myCell.SetCellValue(fw("目前庫存"))
            myCell = myRow.CreateCell(4)
            myCell.CellStyle = myStyle6
            myCell.SetCellValue(fw("訂單數量"))
            myCell = myRow.CreateCell(5)
            myCell.CellStyle = myStyle6
            myCell.SetCellValue(fw("可出貨數量"))
            myCell = myRow.CreateCell(6)
            myCell.CellStyle = myStyle6
            myCell.SetCellValue(fw("缺貨數量"))
            myCell = myRow.CreateCell(7)
            myCell.CellStyle = myStyle6
            myCell.SetCellValue(fw("採購未到"))
            i += 1
            myRow = mySheet.CreateRow(i)
            For Each dsRow As DataRow In sdtRS.Rows
                ' Control break on C70, as in PrnDetail. The subtotal is written into the pending
                ' row and two rows are skipped before the next group.
                If myC70ff <> dsRow("C70").ToString.Trim Then
                    If myC70ff <> "" Then

                        myCell = myRow.CreateCell(0)
                        myCell.CellStyle = myStyleT10
                        myCell.SetCellValue(myC70ff & " 缺貨總計:")
                        myCell = myRow.CreateCell(1)
                        myCell.CellStyle = myStyle61
                        setCellDataType(mySheet, i, 0, i, 1)

                        ' Distinct items in the finished C70 group. This equals the number of item
                        ' lines just written for it.
                        Dim nCOUNTar As Integer = sdtRS.AsEnumerable.Where(Function(x) x("C70").ToString.Trim = myC70ff).GroupBy(Function(x) x("ItemCode")).Count

                        myCell = myRow.CreateCell(2)
                        myCell.CellStyle = myStyle61
                        myCell.SetCellValue("商品: " & FormatRound(nCOUNTar, False, False))
                        myCell = myRow.CreateCell(3)
                        myCell.CellStyle = myStyle61

                        Dim nSumQty As Integer = CInt(sdtRS.AsEnumerable.Where(Function(x) x("C70").ToString.Trim = myC70ff).Sum(Function(x) Convert.ToDecimal(x("outofQty"))))

                        myCell = myRow.CreateCell(4)
                        myCell.CellStyle = myStyle61
                        myCell.SetCellValue("缺貨數量: " & FormatRound(nSumQty, False, False))
                        ' The border-only cells start at column 5 because the shortage total sits
                        ' in column 4 in this layout.
                        For a1 As Integer = 5 To mbx
                            myCell = myRow.CreateCell(a1)
                            myCell.CellStyle = myStyle61
                        Next
                        i += 2
                        myRow = mySheet.CreateRow(i)
                    End If
                    myC70ff = dsRow("C70").ToString.Trim
                    ' Resetting myItempre makes the same ItemCode under a new C70 start a new line
                    ' instead of being skipped.
                    myItempre = ""
                End If
                ' Only the first row of each C70 and ItemCode run writes a line. Later rows of
                ' that run are skipped because the aggregates below already cover them.
                If myItempre <> dsRow("ItemCode").ToString.Trim Then
                    myItempre = dsRow("ItemCode").ToString.Trim
                    myCell = myRow.CreateCell(0)
                    myCell.CellStyle = myStyle5
                    myCell.SetCellValue(dsRow("C70").ToString.Trim)

                    If ckPuC55.Checked = True Then
                        Try
                            If My.Computer.FileSystem.FileExists(Apppath & "\Image\Item" & dsRow("ItemCode").ToString.Trim) Then

                                Dim picFile As Byte() = System.IO.File.ReadAllBytes(Apppath & "\Image\Item" & dsRow("ItemCode").ToString.Trim)
                                Dim index As Integer = myWorkbook.AddPicture(picFile, NPOI.SS.UserModel.PictureType.JPEG)
                                Dim myHSSFPatriarch As HSSF.UserModel.HSSFPatriarch = mySheet.CreateDrawingPatriarch()
                                ' The item picture is anchored to column 1 of row i, using the
                                ' same offsets as in PrnDetail.
                                Dim anchor As HSSF.UserModel.HSSFClientAnchor = New HSSF.UserModel.HSSFClientAnchor(20, 10, 1000, 195, 1, i, 1, i)
                                Dim myHSSFPicture As HSSF.UserModel.HSSFPicture = myHSSFPatriarch.CreatePicture(anchor, index)
                                myRow.HeightInPoints = nIconHeight
                            Else
                                myRow.HeightInPoints = nNOIconHeight

                            End If
                        Catch myex As Exception
                            myRow.HeightInPoints = nNOIconHeight

                        End Try
                    Else
                        myRow.HeightInPoints = nNOIconHeight
                    End If
                    myCell = myRow.CreateCell(1)
                    myCell.CellStyle = myStyle5
                    myCell.SetCellValue(dsRow("ItemCode").ToString.Trim)
                    myCell = myRow.CreateCell(2)
                    myCell.CellStyle = myStyle5
                    myCell.SetCellValue(dsRow("ItemName").ToString.Trim)

                    ' defQty is taken as the maximum over the pair's rows rather than a sum, so a
                    ' value repeated on each order row is shown once. Rows with 10, 10, 10 give
                    ' 10.
                    Dim nMAX_defQty As Decimal = sdtRS.AsEnumerable.Where(Function(x) x("C70").ToString.Trim = myC70ff And x("ItemCode").ToString.Trim = myItempre).Max(Function(x) Convert.ToDecimal(x("defQty")))
                    myCell = myRow.CreateCell(3)
                    myCell.CellStyle = myStyle8
                    myCell.SetCellValue(FormatRound(nMAX_defQty, False, False))
                    ' The remaining figures are sums over the pair's rows. For two orders with
                    ' odQty 3 and 4, mgQty 2 and 0, and outofQty 1 and 4, the line shows 7, 2 and
                    ' 5.
                    Dim nSum_odQty As Decimal = sdtRS.AsEnumerable.Where(Function(x) x("C70").ToString.Trim = myC70ff And x("ItemCode").ToString.Trim = myItempre).Sum(Function(x) Convert.ToDecimal(x("odQty")))
                    myCell = myRow.CreateCell(4)
                    myCell.CellStyle = myStyle8
                    myCell.SetCellValue(FormatRound(nSum_odQty, False, False))
                    Dim nSum_mgQty As Decimal = sdtRS.AsEnumerable.Where(Function(x) x("C70").ToString.Trim = myC70ff And x("ItemCode").ToString.Trim = myItempre).Sum(Function(x) Convert.ToDecimal(x("mgQty")))
                    myCell = myRow.CreateCell(5)
                    myCell.CellStyle = myStyle8
                    myCell.SetCellValue(FormatRound(nSum_mgQty, False, False))
                    Dim nSum_outofQty As Decimal = sdtRS.AsEnumerable.Where(Function(x) x("C70").ToString.Trim = myC70ff And x("ItemCode").ToString.Trim = myItempre).Sum(Function(x) Convert.ToDecimal(x("outofQty")))
                    myCell = myRow.CreateCell(6)
                    ' Every row passed in has a positive outofQty, so each line's sum is positive
                    ' and takes the red style on this path.
                    If Convert.ToDecimal(nSum_outofQty) > 0 Then
                        myCell.CellStyle = myStyle91Red0
                    Else
                        myCell.CellStyle = myStyle8
                    End If
                    myCell.SetCellValue(FormatRound(nSum_outofQty, False, False))
                    Dim nSum_purQty As Decimal = sdtRS.AsEnumerable.Where(Function(x) x("C70").ToString.Trim = myC70ff And x("ItemCode").ToString.Trim = myItempre).Sum(Function(x) Convert.ToDecimal(x("purQty")))
                    myCell = myRow.CreateCell(7)
                    myCell.CellStyle = myStyle8
                    myCell.SetCellValue(FormatRound(nSum_purQty, False, False))

                    ' A new sheet row is created only after a line is written, so skipped
                    ' duplicate rows consume no sheet rows.
                    i += 1
                    myRow = mySheet.CreateRow(i)
                End If
            Next dsRow

            ' Writes the subtotal for the last C70 group, which the loop never reaches because no
            ' later group follows it.
            myCell = myRow.CreateCell(0)
            myCell.CellStyle = myStyleT10
            myCell.SetCellValue(myC70ff & " 缺貨總計:")
            myCell = myRow.CreateCell(1)
            myCell.CellStyle = myStyle61
            setCellDataType(mySheet, i, 0, i, 1)

            Dim nCOUNT As Integer = sdtRS.AsEnumerable.Where(Function(x) x("C70").ToString.Trim = myC70ff).GroupBy(Function(x) x("ItemCode")).Count

            myCell = myRow.CreateCell(2)
            myCell.CellStyle = myStyle61
            myCell.SetCellValue("商品: " & FormatRound(nCOUNT, False, False))
            myCell = myRow.CreateCell(3)
            myCell.CellStyle = myStyle61

            Dim nSumQty1 As Integer = CInt(sdtRS.AsEnumerable.Where(Function(x) x("C70").ToString.Trim = myC70ff).Sum(Function(x) Convert.ToDecimal(x("outofQty"))))

            myCell = myRow.CreateCell(4)
            myCell.CellStyle = myStyle61
            myCell.SetCellValue("缺貨數量: " & FormatRound(nSumQty1, False, False))
            For a1 As Integer = 5 To mbx
                myCell = myRow.CreateCell(a1)
                myCell.CellStyle = myStyle61
            Next
            i += 2
            myRow = mySheet.CreateRow(i)


            myCell = myRow.CreateCell(0)
            myCell.CellStyle = myStyleT10
            myCell.SetCellValue("缺貨總計:")
            myCell = myRow.CreateCell(1)
            myCell.CellStyle = myStyle61
            setCellDataType(mySheet, i, 0, i, 1)

            ' Counts distinct ItemCode values across all groups. An item appearing under two C70
            ' values counts once here but once in each group's subtotal.
            Dim nCOUNTa As Integer = sdtRS.AsEnumerable.GroupBy(Function(x) x("ItemCode")).Count

            myCell = myRow.CreateCell(2)
            myCell.CellStyle = myStyle61
            myCell.SetCellValue("商品: " & FormatRound(nCOUNTa, False, False))
            myCell = myRow.CreateCell(3)
            myCell.CellStyle = myStyle61

            ' Grand shortage total over every source row, rounded by CInt half to even.
            Dim nSumQtya As Integer = CInt(sdtRS.AsEnumerable.Sum(Function(x) Convert.ToDecimal(x("outofQty"))))

            myCell = myRow.CreateCell(4)
            myCell.CellStyle = myStyle61
            myCell.SetCellValue("缺貨數量: " & FormatRound(nSumQtya, False, False))
            For a1 As Integer = 5 To mbx
                myCell = myRow.CreateCell(a1)
                myCell.CellStyle = myStyle61
            Next

            '-------------------------------------------------
            mySheet.PrintSetup.PaperSize = 9 ' A4
            mySheet.PrintSetup.Landscape = True
            mySheet.VerticallyCenter = False
            mySheet.HorizontallyCenter = True
            mySheet.PrintSetup.FitWidth = 1        '將工作表縮放成 1 頁寬
            mySheet.PrintSetup.FitHeight = 1       '將工作表縮放成 1 頁高
            mySheet.FitToPage = False
            mySheet.PrintSetup.Scale = 100
            mySheet.DisplayGridlines = True
            mySheet.IsPrintGridlines = False
            mySheet.SetMargin(MarginType.TopMargin, 0.3)
            mySheet.SetMargin(MarginType.LeftMargin, 0.3)
            mySheet.SetMargin(MarginType.RightMargin, 0.3)
            mySheet.SetMargin(MarginType.BottomMargin, 0.3)
            ' Column widths follow the summary layout: 13, 20 and 35 characters, then 10 for each
            ' quantity column.
            mySheet.SetColumnWidth(0, 3328)
            mySheet.SetColumnWidth(1, 5120)
            mySheet.SetColumnWidth(2, 8960)
            mySheet.SetColumnWidth(3, 2560)
            mySheet.SetColumnWidth(4, 2560)
            mySheet.SetColumnWidth(5, 2560)
            mySheet.SetColumnWidth(6, 2560)
            ' Column 7 holds the purchase figure and is given width 0 unless ckBuy is checked, as
            ' column 11 is in PrnDetail.
            If ckBuy.Checked = True Then
                mySheet.SetColumnWidth(7, 2560)
            Else
                mySheet.SetColumnWidth(7, 0)
            End If
            myWorkbook.Write(ms)
            ms.Flush()
            ms.Position = 0

            Dim oData As Byte() = ms.ToArray()
            ' Same temp naming and overwrite rule as PrnDetail, under Apppath\TEMP.
            sFileName = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
            Dim sTempImage As New System.IO.FileStream(sFileName, System.IO.FileMode.Create)
            sTempImage.Write(oData, 0, oData.Length)
            sTempImage.Flush()
            sTempImage.Close()
            Dim bMsgTitl As String = ""
            ' A False result is raised as an error with the returned text. The Catch shows it, and
            ' Finally restores the buttons.
            If pub_open_prnExcel(X1, sFileName, bMsgTitl) = False Then
                Err.Description = bMsgTitl
                Err.Raise(1)
            End If
        Catch ex As Exception
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        Finally
            Button1.Visible = True : Button2.Visible = True
            ProgressBar1.Visible = False
            GC.Collect()
        End Try

    End Sub
End Class
