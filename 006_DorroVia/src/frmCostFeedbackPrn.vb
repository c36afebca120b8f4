' Prints a coupon for one TBA112 record on a thermal printer. gHelp fills the printer and
' paper-width combos, loads a one-row query into tbG and sets strA01, then either shows the form
' or prints at once through Button1_Click. Button1_Click zeroes the margins, sets the printer and
' calls subPrint, which calls PrintDocument1.Print once for each 筆數 of each tbG row. Each page
' goes through PrintDocument1_PrintPage into subPrintPage, which sets intSpaces before prnItem and
' subNewLine use it to build and wrap the detail text. Both saved combo choices (PuC228, PuC234)
' are written back when the user changes them.
Imports System.Drawing.Printing
Imports System.IO

Public Class frmCostFeedbackPrn
    Dim pub1 As New Pub
    Dim msg1 As String
    Dim STATE As String
    Dim STATE1 As String
    Dim tb As DataTable
    Dim tbx As DataTable
    Public tb1 As New DataTable
    Dim tbG As New DataTable
    Dim tbc As DataTable
    Dim prPrintStr As String = ""
    Dim PrPrnName As String
    Public xi As Integer = 0
    Public xj As Integer = 0
    Dim cPrn As String = ""
    Dim cPrn1 As String = ""
    Dim cPrn2 As String = ""
    Dim prtxtPhoto As String = ""
    Dim ofd As OpenFileDialog
    Dim mainFont As Font
    Dim mainFont1 As Font
    Dim tbd As DataTable
    Dim S3 As String = ""
    Dim S100 As String = ""
    Dim GX As Decimal = 0
    Dim GY As Decimal = 0
    Dim Fstr As String = ""
    Dim drawPointUP As New PointF
    Dim drawPointLEFT As New PointF
    Dim drawPointPICLEFT As New PointF
    Dim drawPointItem As New PointF
    Dim drawPointLOGO As New PointF
    Dim drawPointC39 As New PointF
    Public bolTBA011 As Boolean = True
    Dim strA01 As String
    Dim intSpaces As Integer

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal; appending "" turns
    ''' Nothing into an empty string first.
    ''' </summary>
    Private Function SqlEsc(ByVal strValue As String) As String
        Return Replace(strValue & "", "'", "''")
    End Function

    ''' <summary>
    ''' With bolSet False, cNo is the barcode text and its first four characters are the TBA112 key;
    ''' with bolSet True, cNo is the key and the barcode comes from columns C20 and C21. Returns
    ''' False after showing the error; the form is disposed in Finally either way, so an instance
    ''' serves one call.
    ''' </summary>
    Public Function gHelp(ByRef cNo As String, Optional bolSet As Boolean = False) As Boolean
        Try
            strA01 = cNo
            Dim dataC1 As New DataColumn
            Dim PrinterSorter = PrintDocument1.PrinterSettings.PrinterName
            ' Both arrays hold the printer name, so the combo's value and its display text are the
            ' same; with no printers installed the arrays are empty.
            Dim ArrList(PrinterSettings.InstalledPrinters.Count - 1) As String
            Dim ArrListTure(PrinterSettings.InstalledPrinters.Count - 1) As String
            Dim intI1 As Integer = 0
            For Each X As String In PrinterSettings.InstalledPrinters
                ArrList(intI1) = X
                ArrListTure(intI1) = X
                intI1 = intI1 + 1
            Next
            Fun_Days.ComboListsNotDB(ComboPrn, ArrList, ArrListTure)
            ' Preselects the printer saved by ComboPrn_SelectionChangeCommitted.
            If Fun_Days.PuC228 <> "" Then ComboPrn.SelectedValue = Fun_Days.PuC228

            ' ReDim without Preserve drops the printer list and reuses the arrays for the two
            ' paper widths; the value "A" is what PrintDocument1_PrintPage treats as the 5.8 cm
            ' layout.
            ReDim ArrList(1)
            ReDim ArrListTure(1)
            ArrList(0) = "A" : ArrListTure(0) = "5.8 cm"
            ArrList(1) = "B" : ArrListTure(1) = "7.8 cm"
            Fun_Days.ComboListsNotDB(ComboC234, ArrList, ArrListTure)
            If Fun_Days.PuC234 <> "" Then ComboC234.SelectedValue = Fun_Days.PuC234

            Dim strA, strB, C27 As String
            If bolSet Then
                strB = " rtrim(a.C20)+rtrim(a.C21) "
            Else
                ' The barcode column becomes the literal cNo, and the key is cut to four
                ' characters, so "AB12000345" reads record "AB12".
                strB = " '" & SqlEsc(cNo) & "' "
                strA01 = Microsoft.VisualBasic.Left(strA01, 4)
            End If

            ' C27 decides how the 日期 column is built below.
            strA = " select C27 from TBA112 where A01='" & SqlEsc(strA01) & "'"
            C27 = Fun_Days.Fun_GetData(AdoConn1, strA)

            strA = "select " & strB & " as 條碼, rtrim(a.A01) as 代號, rtrim(a.C01) as 名稱,a.C24 AS 標價,"

            strA = strA + " a.C06 as 星期限制,a.C07 as 星期,a.C08 as 日期限制,"

            ' With C27 at or below zero, 日期 is the fixed range C09~C10. Otherwise it is a base day
            ' plus C27 days: the base is TBB112.C01 for the full cNo, replaced by Fun_Days.Cdays()
            ' when ChackDay returns a message; C27 = 30 gives the day 30 days after the base, as
            ' yyyy/MM/dd.
            If Fun_App.CDBL_X(C27) <= 0 Then
                strA = strA + "a.C09 + '~' + a.C10 as 日期,"
            Else
                Dim EDay As String = Fun_Days.Fun_GetData(AdoConn1, "select C01 from TBB112 where A01='" & SqlEsc(cNo) & "'")
                If ChackFun.ChackDay(EDay, "XXXX", True) <> "" Then
                    EDay = Fun_Days.Cdays()
                End If
                EDay = Fun_Days.FormatDay(DateAdd(DateInterval.Day, Fun_App.CDBL_X(C27), CDate(EDay)), "yyyy/MM/dd")
                strA = strA + String.Format("{0} as 日期,", Fun_Days.SqlInsert(EDay))
            End If

            ' 筆數 is the constant 1, so subPrint prints one copy per row.
            strA = strA + "a.C04 as 滿額,1 as 筆數,a.C11 as 備註,a.C27 as 限制使用天數"
            strA = strA + " from TBA112 a"

            strA = strA + " where  a.A01='" & SqlEsc(strA01) & "'"

            ' Fill appends to the shared tbG; subPrintPage and prnItem read only row 0.
            AdoConn1.objCmd.CommandText = strA
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(tbG)

            ' bolSet lets the user pick printer and width before pressing Button1; otherwise
            ' printing uses the saved choices.
            If bolSet Then
                Me.ShowDialog()
            Else
                Button1_Click(Button1, System.EventArgs.Empty)
            End If
            Return True
        Catch ex As Exception
            MsgBox_fw(Err.Description)
            Return False
        Finally
            Me.Dispose()
        End Try
    End Function

    Private Sub frmCostFeedbackPrn_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = MBastIn.AppFromIcon
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        SetFontSize(Me)
        ComboPrn.BackColor = UnLockColor
        ComboC234.BackColor = UnLockColor
        ImeSet(Me, "TextBox")
    End Sub


    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Without a chosen printer nothing prints and only the message is shown.
        If Trim(ComboPrn.SelectedValue) = "" Then
            MsgBox_fw(fw("請先設定熱感應式列印機"))
            Exit Sub
        Else
            Dim X As Integer = 0
            ini_inout("13", X)
            ' Zero margins let subPrintPage's coordinates start at the paper's corner.
            PrintDocument1.PrinterSettings.DefaultPageSettings.Margins.Bottom = 0
            PrintDocument1.PrinterSettings.DefaultPageSettings.Margins.Left = 0
            PrintDocument1.PrinterSettings.DefaultPageSettings.Margins.Right = 0
            PrintDocument1.PrinterSettings.DefaultPageSettings.Margins.Top = 0
            PrintDocument1.PrinterSettings.PrinterName = ComboPrn.SelectedValue
            subPrint()
        End If
    End Sub

    ''' <summary>
    ''' xi and xj are public fields used as loop counters. Any exception leaves both loops with no
    ''' message, so later copies are not printed.
    ''' </summary>
    Private Sub subPrint()
        Try

            For xi = 0 To tbG.Rows.Count - 1
                Dim api3 As Integer = Convert.ToInt32(tbG.Rows(xi).Item("筆數"))
                For xj = 1 To api3
                    PrintDocument1.Print()
                    Application.DoEvents()
                Next
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' PuC234 is read at print time; any value but "A", empty included, gives the 7.8 cm layout.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        If PuC234 = "A" Then
            subPrintPage(e, True)
        Else
            subPrintPage(e, False)
        End If

    End Sub


    Private Sub subPrintPage(ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByVal bol58 As Boolean)

        ' Font sizes per width: 5.8 cm uses 10/8/14, 7.8 cm uses 12/10/16 for text, detail and
        ' price.
        Dim P_FontData2_1 As Integer = 14
        If bol58 Then
            P_FontData2_1 = 14
            A_fontsize = 10
            A_fontsize2 = 8
        Else
            P_FontData2_1 = 16
            A_fontsize = 12
            A_fontsize2 = 10
        End If

        Dim BrushBlock As New SolidBrush(Color.Black)
        Dim drawpoint As New PointF(0, 0)
        Dim drawfont As New Font(PrintFont, A_fontsize, FontStyle.Bold)
        Dim drawfontdw As New Font(PrintFont, A_fontsize2, FontStyle.Bold)
        Dim drawfont2 As New Font(PrintFont, P_FontData2_1, FontStyle.Bold)
        Dim FontPOS As Font
        Dim drawpointText As PointF
        Dim drawpoint3 As PointF

        Dim PrintStr1 As String = ""
        Dim PrintStrLeft1 As String = ""
        Dim PrintStrBOT1 As String = ""


        Dim PrintText As String = ""
        Dim PrintText1 As String = ""

        Dim intWIDTH1 As Integer = 0
        Dim intHIGHT1 As Integer = 0
        Dim LabelTitleTop As New Label

        ' The label only serves to load the external barcode font file at size 9 or 12; its Font
        ' is taken as FontPOS for the barcode line.
        If bol58 Then
            Fun_Days.PrLoad_外掛字形(LabelTitleTop, "IDAutomationHC39M.ttf", False, 9)
        Else
            Fun_Days.PrLoad_外掛字形(LabelTitleTop, "IDAutomationHC39M.ttf", False, 12)
        End If
        LabelTitleTop.Refresh()
        FontPOS = LabelTitleTop.Font

        ' intSpaces is the line width in character units (30 or 34) used by PrnStr and subNewLine;
        ' it must be set before prnItem runs.
        If bol58 Then
            intSpaces = 30
        Else
            intSpaces = 34
        End If

        If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_001) Then
            ' A zero PuC90 gives width 60; height falls back to 60 when PuC91 is zero or above 60,
            ' so height is capped but width is not.
            If PuC90 = 0 Then
                intWIDTH1 = 60
            Else
                intWIDTH1 = PuC90
            End If

            If PuC91 = 0 Or PuC91 > 60 Then
                intHIGHT1 = 60
            Else
                intHIGHT1 = PuC91
            End If

            ' With a logo the header starts 10 below it and the detail block 105 or 120 below its
            ' top; without one they start at 0 and at 95 or 115. Example, 5.8 cm with 60-high
            ' logo: header 70, price 110, barcode 140, details 195.
            Dim iamge1 = Image.FromFile(Apppath & "\Image\" & PuIMGLOG_001)
            e.Graphics.DrawImage(iamge1, 0, 0, intWIDTH1, intHIGHT1)
            drawpointText = New PointF(0, intHIGHT1 + 10)

            If bol58 Then
                drawpoint3 = New PointF(0, intHIGHT1 + 105)
            Else
                drawpoint3 = New PointF(0, intHIGHT1 + 120)
            End If
        Else
            drawpointText = New PointF(0, 0)

            If bol58 Then
                drawpoint3 = New PointF(0, 95)
            Else
                drawpoint3 = New PointF(0, 115)
            End If
        End If

        Dim Print1 As String
        PrintText += Fun_Print.PrnStr(intSpaces, PuStoreName.Trim)
        PrintText += Fun_Print.LineS()

        ' The title is indented 5 or 7 spaces to sit near the middle of a 30- or 34-wide line.
        PrintText1 = fw("【折價券】")
        If bol58 Then
            PrintText += Fun_Print.PrnStr(intSpaces, Space(5) & PrintText1)
        Else
            PrintText += Fun_Print.PrnStr(intSpaces, Space(7) & PrintText1)
        End If

        e.Graphics.DrawString(PrintText, drawfont, BrushBlock, drawpointText)

        drawpointText = New PointF(10, drawpointText.Y + 40)
        '標價
        Print1 = ""
        ' The price follows two full-width spaces and "$", formatted by FormatRound and drawn in
        ' the larger price font, 10 to the right.
        Print1 = "　　$" & FormatRound(tbG.Rows(0).Item("標價"))
        PrintStr1 += Fun_Print.PrnStr(intSpaces, Print1)
        PrintStr1 += Fun_Print.LineS()
        e.Graphics.DrawString(PrintStr1, drawfont2, BrushBlock, drawpointText)

        If bol58 Then
            drawpointText = New PointF(0, drawpointText.Y + 30)
            drawpoint3 = New PointF(0, drawpoint3.Y + 30)
        Else
            drawpointText = New PointF(0, drawpointText.Y + 35)
            drawpoint3 = New PointF(0, drawpoint3.Y + 35)
        End If

        '條碼
        PrintStrBOT1 = Fun_Print.PrnStr(15, "*" & tbG.Rows(0).Item("條碼") & "*")
        ' The barcode value is wrapped in "*" start and stop characters for Code 39, padded to 15
        ' by PrnStr and drawn in FontPOS.
        e.Graphics.DrawString(PrintStrBOT1, FontPOS, BrushBlock, drawpointText)

        ' prnItem returns the detail text through its ByRef argument.
        prnItem(PrintStrLeft1, bol58)

        e.Graphics.DrawString(PrintStrLeft1, drawfontdw, BrushBlock, drawpoint3)


    End Sub

    ''' <summary>
    ''' Builds the detail text from tbG row 0 (i stays 0): activity name, eligible items, minimum
    ''' spend, weekdays, expiry and notes, each wrapped to intSpaces.
    ''' </summary>
    Private Sub prnItem(ByRef cnPrint As String, ByVal bol58 As Boolean)
        Dim i As Integer = 0
        Dim strS As String = ""

        Dim PrintStr1 As String = ""
        strS = fw("活動名稱：") & tbG.Rows(i).Item("名稱").ToString.Trim
        subNewLine(PrintStr1, strS)
        PrintStr1 += Fun_Print.LineS()


        ' The union query runs only when TBA112ITEM has rows for the key.
        If CInt(Fun_Days.Fun_GetData(Fun_Days.AdoConn1, "select count(*) from TBA112ITEM where A01='" & SqlEsc(strA01) & "'")) > 0 Then

            Dim TB113ITEM As New DataTable
            Dim strAITEM As String

            ' Each branch joins TBA112ITEM to a different lookup table chosen by A03 (A to D); the
            ' left join leaves 項目 null when no match exists, and ToString turns that into an empty
            ' name.
            strAITEM = " select a.A01 as 代碼,a.A02 as 項目代號,a.A03 as 類型, b.C01 as 項目  "
            strAITEM += " from (TBA112ITEM a left join TBA013 b on a.A02=b.A01) where a.A03='A' and a.A01='" & SqlEsc(strA01) & "'"
            strAITEM += " union All select a.A01 as 代碼,a.A02 as 項目代號,a.A03 as 類型, b.C01 as 項目  "
            strAITEM += " from (TBA112ITEM a left join TBA011 b on a.A02=b.A01) where a.A03='B' and a.A01='" & SqlEsc(strA01) & "'"
            strAITEM += " union All select a.A01 as 代碼,a.A02 as 項目代號,a.A03 as 類型, b.C01 as 項目  "
            strAITEM += " from (TBA112ITEM a left join TBA014 b on a.A02=b.A01) where a.A03='C' and a.A01='" & SqlEsc(strA01) & "'"
            strAITEM += " union All select a.A01 as 代碼,a.A02 as 項目代號,a.A03 as 類型, b.C01 as 項目  "
            strAITEM += " from (TBA112ITEM a left join TBA015 b on a.A02=b.A01) where a.A03='D' and a.A01='" & SqlEsc(strA01) & "'"

            Fun_Days.Fun_GetData(Fun_Days.AdoConn1, strAITEM, TB113ITEM)

            PrintStr1 += Fun_Print.PrnStr(intSpaces, fw("※可折抵項目：")) & Fun_Print.LineS()
            Dim cA1, cA2, cA3, cA4 As String
            cA1 = "" : cA2 = "" : cA3 = "" : cA4 = ""
            ' Names are grouped by type with a 4-space indent; each group gets its heading only
            ' when it has at least one line.
            For intR = 0 To TB113ITEM.Rows.Count - 1
                Select Case TB113ITEM.Rows(intR).Item("類型").ToString
                    Case "A"
                        subNewLine(cA1, TB113ITEM.Rows(intR).Item("項目").ToString, 4)
                    Case "B"
                        subNewLine(cA2, TB113ITEM.Rows(intR).Item("項目").ToString, 4)
                    Case "C"
                        subNewLine(cA3, TB113ITEM.Rows(intR).Item("項目").ToString, 4)
                    Case "D"
                        subNewLine(cA4, TB113ITEM.Rows(intR).Item("項目").ToString, 4)
                End Select
            Next
            If cA1 <> "" Then
                PrintStr1 += fw("　商品類別：") & Fun_Print.LineS() & cA1
            End If
            If cA2 <> "" Then
                PrintStr1 += fw("　商品：") & Fun_Print.LineS() & cA2
            End If
            If cA3 <> "" Then
                PrintStr1 += fw("　服務類別：") & Fun_Print.LineS() & cA3
            End If
            If cA4 <> "" Then
                PrintStr1 += fw("　服務：") & Fun_Print.LineS() & cA4
            End If
        End If


        '寫入內容NewLine
        If CDBL_X(tbG.Rows(i).Item("滿額").ToString) > 0 Then
            ' Printed only when 滿額 is above zero.
            subNewLine(PrintStr1, fw("※消費金額需滿") & FormatRound(tbG.Rows(i).Item("滿額").ToString) & fw("元才可抵用"))
        End If
        ' Digits 1 to 7 map to 日 through 六, so 1 is Sunday; "17" prints as 日六.
        If tbG.Rows(i).Item("星期限制").ToString = "Y" Then
            subNewLine(PrintStr1, fw("※限星期") & tbG.Rows(i).Item("星期").ToString.Replace("1", "日").Replace("2", "一").Replace("3", "二").Replace("4", "三").Replace("5", "四").Replace("6", "五").Replace("7", "六") & fw("使用"))
        End If
        ' Without a day limit, 日期 is the C09~C10 range and goes on its own line under the heading;
        ' with one, it is the single computed date beside the heading.
        If tbG.Rows(i).Item("日期限制").ToString = "Y" Then
            If CDBL_X(tbG.Rows(i).Item("限制使用天數").ToString) <= 0 Then
                PrintStr1 += Fun_Print.PrnStr(intSpaces, fw("※使用期限：")) & Fun_Print.LineS()

                PrintStr1 += Fun_Print.PrnStr(intSpaces, "　" & tbG.Rows(i).Item("日期").ToString) & Fun_Print.LineS()
            Else
                PrintStr1 += Fun_Print.PrnStr(intSpaces, fw("※使用期限：") & tbG.Rows(i).Item("日期").ToString) & Fun_Print.LineS()
            End If
        Else
            PrintStr1 += Fun_Print.PrnStr(intSpaces, fw("※本券無使用期限")) & Fun_Print.LineS()
        End If
        ' Notes split on line feeds; each line gets a ※ prefix and is wrapped on its own.
        If tbG.Rows(i).Item("備註").ToString.Trim <> "" Then
            Dim kb4 As String() = Split(tbG.Rows(i).Item("備註").ToString.Trim, vbLf)
            For d3 As Integer = 0 To UBound(kb4)
                subNewLine(PrintStr1, "※" & kb4(d3).Replace(vbLf, ""))
            Next d3
        End If
        cnPrint = PrintStr1
    End Sub


    ''' <summary>
    ''' Text whose CLEN plus half the indent is under intSpaces goes on one line. Otherwise the
    ''' right-trimmed text is cut into pieces of (intSpaces - strSpace) / 2 characters, each
    ''' indented; width 30 with indent 4 gives 13 characters per line, and with no indent 15.
    ''' </summary>
    Private Sub subNewLine(ByRef strItem As String, ByVal strPart As String, Optional ByVal strSpace As Integer = 0)
        If Fun_Days.CLEN(strPart) + strSpace / 2 < intSpaces Then
            strItem = strItem & Space(strSpace) & Trim(strPart)
            strItem = strItem & Fun_Print.LineS()
        Else
            Dim k1 As Integer = 1
            While k1 <= Len(RTrim(strPart))
                strItem = strItem & Space(strSpace) & Mid(RTrim(strPart), k1, (intSpaces - strSpace) / 2)
                strItem = strItem & Fun_Print.LineS()
                k1 += (intSpaces - strSpace) / 2
            End While
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Opens help keyed by this form's name.
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    ''' <summary>
    ''' Renders txt1 as a 250 by 60 Code 39 image with its label into pic39. When the error text
    ''' contains "Image size", the message adds a hint to widen it.
    ''' </summary>
    Private Sub SHOWPIC_39(txt1 As String)
        Dim oBarcode As New BarcodeLib.Barcode
        oBarcode.IncludeLabel = True
        oBarcode.LabelFont = New Font("Arial", 12, FontStyle.Bold)
        oBarcode.Width = 250
        oBarcode.Height = 60
        Dim oType As BarcodeLib.TYPE = BarcodeLib.TYPE.CODE39
        Dim img As Image
        Try
            img = oBarcode.Encode(oType, txt1, oBarcode.Width, oBarcode.Height)
            Me.pic39.Image = img
            Me.pic39.Visible = True
            Me.pic39.Width = oBarcode.Width
            Me.pic39.Height = oBarcode.Height
            Exit Sub
        Catch ex As Exception
            Dim strMsg As String = ""
            If InStr_fw(Err.Description, "Image size") <> 0 Then
                strMsg = fw("寬度太小，請提高寬度。") & vbCrLf2 & fw("原始訊息:") & vbCrLf2 & Err.Description
            Else
                strMsg = Err.Description
            End If

            MsgBox_fw(strMsg)
        End Try

    End Sub


    ''' <summary>
    ''' Reading the bytes into a MemoryStream keeps the image file from staying open. prtxtPhoto
    ''' records the path on success and is cleared when the file is missing; a failed load clears
    ''' only the image.
    ''' </summary>
    Private Sub load_pic(ByRef picBox As System.Windows.Forms.PictureBox)

        If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_001) = False Then
            picBox.Image = Nothing
            prtxtPhoto = ""
            Exit Sub
        End If

        Try
            With picBox
                Dim b() As Byte = My.Computer.FileSystem.ReadAllBytes(Apppath & "\Image\" & PuIMGLOG_001)
                Dim m As New MemoryStream(b)
                .Image = Image.FromStream(m)
            End With
            prtxtPhoto = Apppath & "\Image\" & PuIMGLOG_001

        Catch ex As Exception
            picBox.Image = Nothing

        End Try
    End Sub

    ''' <summary>
    ''' Saves the printer choice as C228 and updates PuC228, which gHelp preselects next time.
    ''' </summary>
    Private Sub ComboPrn_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles ComboPrn.SelectionChangeCommitted
        Fun_App2.UpTBA001WH("C228", ComboPrn.SelectedValue & "", False)
        PuC228 = ComboPrn.SelectedValue.ToString
    End Sub

    ''' <summary>
    ''' Saves the width as C234 and updates PuC234, which PrintDocument1_PrintPage reads, so the
    ''' change applies to the next print.
    ''' </summary>
    Private Sub ComboC234_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles ComboC234.SelectionChangeCommitted
        Fun_App2.UpTBA001WH("C234", ComboC234.SelectedValue & "", False)
        PuC234 = ComboC234.SelectedValue.ToString
    End Sub


End Class
