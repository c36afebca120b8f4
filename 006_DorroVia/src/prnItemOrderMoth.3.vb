' Builds a paginated order-statistics sheet in Excel from a temporary order table, and then drops
' that table. The data is read with a filter on the 差額 column. The rows are then written page by
' page: a header block sits at the top of each page, and a subtotal row sits at its foot. A grand
' total comes after the last page. A line budget (nMaxLine against the counter n11) decides where
' each page breaks. Optional product photos use up part of that budget and can push a row onto the
' next page. The form's buttons stay hidden until the method finishes, and the temporary tables
' are dropped again in the Finally block whatever the outcome.
Imports Microsoft.Office.Interop.Excel
Partial Public Class prnItemOrderMoth
    Inherits Form

    ''' <summary>
    ''' Sets the logo for the selected location, rebuilds the temp tables, and queries them. Then it
    ''' writes every row into the Book1 template through X1. It keeps two sets of totals: page
    ''' subtotals (tQty1, n4) that reset at each header, and grand totals (n1, n3) that run across
    ''' the whole report.
    ''' </summary>
    Private Sub Button1OLD_Click(sender As Object, e As EventArgs)
        Dim strSql, strTitle, sPrint, sCol1, sCol9 As String
        Dim myTb As New DataTable
        Dim inI, inLine, i As Integer
        Dim n1, tQty1, n3, n4 As Double
        Dim myPic As String = ""
        Dim dG, myTitle As String
        Dim strChk As String
        Dim mStrTitle, strS1, strS2, myWhere As String
        Dim bPic As Boolean
        Dim SqlDrop As String

        ' Applies the logo for the location chosen in ComboC63. The last line of the method
        ' switches back to the PuWarehouse logo.
        Fun_Print.subLogoSet(ComboC63.SelectedValue, True, True) '據點商店LOGO設定

        Try

            Button1.Visible = False
            Button2.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            ' cPrnNum becomes the prefix of the numeric cell formats that are set further down,
            ' with "_ " added to it.
            cPrnNum = Fun_Days.FormatData()

            '''--------------------------------------單號：
            myTitle = ""
            Dim bTitle As Boolean = Fun_Print.TIT_AD(ComboC63, myTitle)
            strTitle = Fun_frmAuto.fw("《 商 品 訂 購 統 計 表 》") & Fun_Days.strNewLine & myTitle
            '''--------------------------------------單號：到此
            SqlDrop = "Drop table " & Ft_Tb("prnItemOrderMoth")
            ' The two tables are dropped before CreateTemp so that it starts without any tables
            ' left over from an earlier run. The same drops are repeated in the outer Finally.
            Call Exec_Sql(AdoConn1, SqlDrop, 0, False, "")
            SqlDrop = "Drop table " & Ft_Tb("prnIOM_170921")
            Call Exec_Sql(AdoConn1, SqlDrop, 0, False, "")


            Call CreateTemp(AdoConn1)

            ' Falls back to a prompt to enter the company name when PuStoreName is blank.
            mStrTitle = "【" & IIf(PuStoreName.Trim = "", Fun_frmAuto.fw("請至[設定]輸入公司名稱"), PuStoreName.Trim) & "】" & Fun_Days.strNewLine & strTitle

            ' The quantity filter applies only when the order status is not "3". Its values are:
            ' "0" keeps rows with 差額<0, "1" keeps 差額>=0, and "2" keeps 差額=0. Any other value
            ' leaves the query without a WHERE clause.
            myWhere = ""
            If ComboC45.SelectedValue <> "3" Then
                If Fun_App10.Trim(ComboQty.SelectedValue) = "0" Then
                    myWhere = " where 差額<0"
                ElseIf Fun_App10.Trim(ComboQty.SelectedValue) = "1" Then
                    myWhere = " where 差額>=0"
                ElseIf Fun_App10.Trim(ComboQty.SelectedValue) = "2" Then
                    myWhere = " where 差額=0"
                End If
            End If

            strSql = " select 商品代碼,商品名稱,條碼,訂單數量,目前庫存,差額,單位,單價,折扣,金額,配組,採購未到"
            strSql += " from " & Ft_Tb("prnItemOrderMoth")
            strSql += myWhere
            strSql += " order by 商品代碼,配組"

            AdoConn1.objCmd.CommandText = strSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(myTb)

            ' Raising the error here jumps to the outer Catch, which shows the message. The outer
            ' Finally still drops the temp tables and restores the buttons.
            If myTb.Rows.Count = 0 Then

                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If

            ' The bar advances once for each row that is written. A row deferred to the next page
            ' skips the increment on its first pass.
            ProgressBar1.Maximum = myTb.Rows.Count

            Try
                ' The application stays hidden while the cells are being filled. The inner Finally
                ' makes it visible again and releases the COM object, even if writing fails.
                Fun_Excel.PubOpenExcelApplication(X1)
                Fun_Excel.PubOpenExcel(X1, Apppath & "\Excel\Book1.xlsx", False, "")
                Fun_Print.ExcelCLS()

                X1.Visible = False

                Dim inX, inY As Integer
                Dim inI1, n11 As Integer
                Dim myFirst As Boolean

                inI1 = 1
                inX = 1

                ' inY is the index of the last printed column. For status "3" the 量差 column is
                ' left out, so the layout is 7 columns instead of 8. Ticking ckBuy adds one column
                ' for 採購未到.
                If ComboC45.SelectedValue = "3" Then '3:出貨,7:自取出貨,9:貨到付款
                    inY = 7
                Else
                    inY = 8
                End If

                If ckBuy.Checked = True Then
                    inY += 1
                End If

                myFirst = True
                ' Turns the column index into a letter for the border ranges, for example inY=8
                ' gives Chr(72)="H", and 9 gives "I".
                strChk = Chr(64 + inY)

                ' Removes the template's existing columns so that the widths and formats below
                ' start from a blank sheet.
                X1.Columns.Delete()
                X1.Cells.RowHeight = 17

                X1.Columns("A:A").ColumnWidth = 15
                X1.Columns("B:B").ColumnWidth = 30
                X1.Columns("C:C").ColumnWidth = 7
                X1.Columns("D:D").ColumnWidth = 6
                X1.Columns("E:E").ColumnWidth = 6
                X1.Columns("F:F").ColumnWidth = 9
                X1.Columns("G:G").ColumnWidth = 6
                X1.Columns("H:H").ColumnWidth = 7
                X1.Columns("I:I").ColumnWidth = 7

                X1.Columns("A:B").NumberFormatLocal = "@"
                X1.Columns("C:D").NumberFormatLocal = cPrnNum & "_ "
                X1.Columns("E:E").NumberFormatLocal = "@"
                X1.Columns("F:I").NumberFormatLocal = cPrnNum & "_ "

                tQty1 = 0
                n1 = 0
                n3 = 0
                n4 = 0

                ' Each pass writes one data row. When myFirst is set, a full page header is
                ' written first. On a deferred photo row, i is decremented before the jump, so the
                ' same row is processed again on the next page.
                For i = 0 To myTb.Rows.Count - 1

                    If myFirst = True Then

                        ' The budget is reset to 46 lines for every page, because photo rows lower
                        ' it for the current page only.
                        nMaxLine = 46
                        '------------------------------------列印-店家抬頭

                        sPrint = ""
                        strS1 = ""
                        strS2 = ""
                        tQty1 = 0
                        n4 = 0
                        inI = 0
                        inLine = 0
                        bPic = False
                        ' The logo picture is tried only if its image file exists. A width or
                        ' height of 0 falls back to 60, and a height above 60 is capped at 60.
                        If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_001) Then

                            If PuC90 = 0 Then inI = 60 Else inI = PuC90
                            If PuC91 = 0 Or PuC91 > 60 Then inLine = 60 Else inLine = PuC91

                            If Fun_Print.ExcelTitPic(inX, inLine, inI, myPic, 0, 0, False) = True Then
                                bPic = True
                            End If

                        End If
                        ' The first row is made taller when a logo picture was placed, so the
                        ' picture fits beside the title.
                        If bPic = True Then
                            X1.ActiveSheet.Cells(inX, 1).RowHeight = 68
                        Else
                            X1.ActiveSheet.Cells(inX, 1).RowHeight = 51
                        End If

                        ' The title cell is drawn across columns 1 to inY+5, wider than the data
                        ' columns.
                        Fun_Excel.Dsp_cell(X1, 1, inX, inY + 5, inX, mStrTitle, "C", 0, "", 14, False, True, 0, False, "", False, XlHAlign.xlHAlignCenter)
                        inX += 1

                        '----------------------------------列印-抬頭
                        If bPic = True Then
                            ' n11 counts the lines already used on the current page. A page with a
                            ' picture starts with one more line used.
                            n11 = 4
                        Else
                            n11 = 3
                        End If

                        X1.Cells(inX, 1) = ComboDate.Text & Fun_frmAuto.fw("區間: ") & TxtDay1.Text.Trim & "~" & TxtDay2.Text.Trim
                        ' The page number is written into column 7. inI1 starts at 1 and increases
                        ' after each header, so the second page shows 2.
                        X1.Cells(inX, 7) = Fun_frmAuto.fw("頁:") & inI1.ToString
                        X1.Cells(inX, inY).HorizontalAlignment = XlHAlign.xlHAlignRight
                        X1.Range("A" & inX & ":Z" & inX).Font.Size = 10
                        X1.Range("A" & inX & ":Z" & inX).Font.Bold = True
                        inX += 1
                        n11 += 1

                        sPrint = Fun_frmAuto.fw("列印日期: ") & Cdays()

                        Fun_Excel.Dsp_cell(X1, 1, inX, inY, inX, sPrint, "L", 0, "", 10, False, True, 0, False, "", False, XlHAlign.xlHAlignCenter)

                        '-------------------------------------搜尋條件
                        strS1 = strS1 & "訂單狀態: " & ComboC45.Text & ChrW(12288)
                        ' The quantity-filter text appears only when the filter itself was
                        ' applied, which means the status is not "3".
                        If ComboC45.SelectedValue <> "3" Then

                            If ComboQty.SelectedValue <> "" Then
                                strS1 = strS1 & "，" & ComboQty.Text & ChrW(12288)
                            End If
                        End If

                        If Fun_App10.Trim(ComboC44.SelectedValue) <> "" Then
                            strS1 = strS1 & "印單: " & ComboC44.Text & ChrW(12288)
                        End If

                        If PuC109 <> "B" Then
                            strS1 = strS1 & "據點: " & ComboC63.Text & ChrW(12288)
                        End If

                        ' strS1 always begins with the status label, so this condition is met and
                        ' the criteria line is always printed.
                        If strS1 <> "" Then
                            inX += 1
                            n11 += 1

                            Fun_Excel.Dsp_cell(X1, 1, inX, inY, inX, Fun_frmAuto.fw(strS1), "L", 0, "", 10, False, True, 0, False, "", False, XlHAlign.xlHAlignCenter)
                        End If


                        '----------------------抬頭-服務員
                        If Fun_App10.Trim(ComboEmp.SelectedValue) <> "" Then

                            If strS2.Trim = "" Then
                                strS2 = strS2 & "服務員：" & ComboEmp.Text
                            Else
                                strS2 = strS2 & "，服務員：" & ComboEmp.Text
                            End If
                        End If

                        ' The customer label LabC takes priority, and the typed TxtC text is used
                        ' only when LabC is blank. Entries are separated by "，" only when strS2
                        ' already holds the employee text.
                        If Fun_App10.Trim(LabC.Text) <> "" Then

                            If strS2.Trim = "" Then
                                strS2 = strS2 & "顧客：" & LabC.Text
                            Else
                                strS2 = strS2 & "，顧客：" & LabC.Text
                            End If
                        ElseIf Fun_App10.Trim(TxtC.Text) <> "" Then
                            If strS2.Trim = "" Then
                                strS2 = strS2 & "顧客：" & TxtC.Text
                            Else
                                strS2 = strS2 & "，顧客：" & TxtC.Text
                            End If
                        End If

                        If strS2 <> "" Then
                            inX += 1
                            n11 += 1
                            Fun_Excel.Dsp_cell(X1, 1, inX, inY, inX, Fun_frmAuto.fw(strS2), "L", 0, "", 10, False, True, 0, False, "", False, XlHAlign.xlHAlignCenter)
                        End If

                        ' A double bottom border closes the criteria block across columns A to
                        ' strChk.
                        Fun_Excel.Excel_boder_line(X1, "A", inX, strChk, inX, XlLineStyle.xlDouble, XlBorderWeight.xlMedium, XlBordersIndex.xlEdgeBottom)

                        inX += 1
                        n11 += 1

                        '----------------------------------欄位標題
                        X1.Cells(inX, 1) = Fun_frmAuto.fw("條碼")
                        X1.Cells(inX, 2) = Fun_frmAuto.fw("商品名稱")
                        X1.Range("D" & inX & ":Z" & inX).HorizontalAlignment = XlHAlign.xlHAlignLeft
                        X1.Cells(inX, 3) = Fun_frmAuto.fw("單價")
                        X1.Cells(inX, 4) = Fun_frmAuto.fw("訂單量")
                        X1.Cells(inX, 5) = Fun_frmAuto.fw("折扣")
                        X1.Cells(inX, 6) = Fun_frmAuto.fw("金額")
                        X1.Cells(inX, 7) = Fun_frmAuto.fw("庫存量")
                        ' The column headers follow the same layout as inY: 量差 is in column 8
                        ' unless the status is "3". 採購未到 then goes in column 9, or in column 8
                        ' when 量差 is absent.
                        If ComboC45.SelectedValue <> "3" Then
                            X1.Cells(inX, 8) = Fun_frmAuto.fw("量差")
                            If ckBuy.Checked = True Then
                                X1.Cells(inX, 9) = Fun_frmAuto.fw("採購未到")
                            End If
                        ElseIf ckBuy.Checked = True Then
                            X1.Cells(inX, 8) = Fun_frmAuto.fw("採購未到")
                        End If
                        X1.Range("C" & inX & ":Z" & inX).HorizontalAlignment = XlHAlign.xlHAlignCenter
                        X1.Range("A" & inX & ":Z" & inX).Font.Size = 10
                        X1.Range("A" & inX & ":Z" & inX).Font.Bold = True

                        Fun_Excel.Excel_boder_line(X1, "A", inX, strChk, inX, XlLineStyle.xlDouble, XlBorderWeight.xlMedium, XlBordersIndex.xlEdgeBottom)

                        inX += 1
                        n11 += 1
                        ' Moves the page number on for the next header and clears myFirst, so the
                        ' following rows are written as data.
                        inI1 += 1

                        myFirst = False
                    End If

                    ' With photo printing turned on, a product whose image file exists gets its
                    ' picture beside the row. A row without an image file, or one whose insert
                    ' fails with an exception, gets only its barcode.
                    If ckPuC55.Checked = True Then '商品增加印照片
                        Try
                            If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & "Item" & myTb.Rows(i).Item("商品代碼").ToString.Trim) Then
                                ' A photo needs five lines of room. If n11+1 fits within
                                ' nMaxLine-5, the picture is inserted and the page budget shrinks
                                ' by 5. For example, with n11=30 and nMaxLine=46, 31<=41 succeeds
                                ' and the budget becomes 41.
                                If n11 + 1 <= nMaxLine - 5 Then
                                    dG = myTb.Rows(i).Item("商品代碼").ToString.Trim
                                    If Fun_Print.ExcelinertPic(inX, myPic, dG, 1, 102) Then
                                        X1.Cells(inX, 1) = myTb.Rows(i).Item("條碼").ToString.Trim & ""

                                        nMaxLine = nMaxLine - 5
                                    Else
                                        Err.Description = myPic : Err.Raise(1)
                                    End If
                                Else

                                    ' When there is no room, inX is moved forward until n11
                                    ' reaches the budget, which leaves the rest of the page blank.
                                    ' Decrementing i and jumping to BB then closes the page, and
                                    ' the same product is retried under a new header.
                                    If n11 + 1 <= nMaxLine Then
                                        Do While n11 + 1 <= nMaxLine
                                            n11 += 1
                                            inX += 1 : Continue Do
                                        Loop
                                        i -= 1 : GoTo BB
                                    Else
                                        i -= 1 : GoTo BB
                                    End If
                                End If
                            Else
                                X1.Cells(inX, 1) = myTb.Rows(i).Item("條碼").ToString.Trim & ""
                            End If
                        Catch ex As Exception
                            X1.Cells(inX, 1) = myTb.Rows(i).Item("條碼").ToString.Trim & ""
                        End Try
                    Else
                        X1.Cells(inX, 1) = myTb.Rows(i).Item("條碼").ToString.Trim & ""
                    End If

                    sCol1 = "" ''排組數量
                    ' A row with no 配組 value gets no group suffix. Otherwise C01 is looked up in
                    ' TBA011 using the 配組 code, with any quote characters doubled, and shown after
                    ' the product name.
                    If Fun_App10.Trim(myTb.Rows(i).Item("配組") & "") = "" Then
                        sCol1 = ""
                    Else
                        sCol1 = Fun_GetData(AdoConn1, " select C01 From TBA011 Where A01='" & Replace(Fun_App10.Trim(myTb.Rows(i).Item("配組") & ""), "'", "''") & "'", False)
                        sCol1 = Fun_frmAuto.fw("_組合：") & sCol1 & ChrW(12288)
                    End If

                    X1.Cells(inX, 2) = "[" & myTb.Rows(i).Item("商品代碼").ToString.Trim & "]" & myTb.Rows(i).Item("商品名稱") & sCol1 '商品名稱

                    X1.Range("C" & inX & ":Z" & inX).HorizontalAlignment = XlHAlign.xlHAlignLeft
                    sCol9 = "" '單位
                    ' The unit is added after both the order quantity and the stock value only
                    ' when PuC101 is "A".
                    If PuC101 = "A" Then

                        sCol9 = " " & myTb.Rows(i).Item("單位")
                    Else
                        sCol9 = ""
                    End If

                    X1.Cells(inX, 3) = myTb.Rows(i).Item("單價") '單價
                    X1.Cells(inX, 4) = myTb.Rows(i).Item("訂單數量") & sCol9 '訂單數量

                    If ComboC45.SelectedValue <> "3" Then

                        ' An order quantity above current stock turns red and sets showmsg1. That
                        ' flag makes the red-text legend appear below the grand total.
                        If Fun_App.CDBL_X(myTb.Rows(i).Item("訂單數量")) > Fun_App.CDBL_X(myTb.Rows(i).Item("目前庫存")) Then
                            X1.Cells(inX, 4).Font.Color = Color.Red
                            showmsg1 = True
                        End If
                    End If
                    X1.Cells(inX, 4).Font.Bold = True

                    X1.Cells(inX, 5) = myTb.Rows(i).Item("折扣").ToString.Trim & "%" '折扣
                    X1.Cells(inX, 6) = myTb.Rows(i).Item("金額") '金額
                    X1.Cells(inX, 7) = myTb.Rows(i).Item("目前庫存") & sCol9 '目前庫存

                    ' Stock of zero or less is shown in red.
                    If Fun_App.CDBL_X(myTb.Rows(i).Item("目前庫存")) <= 0 Then
                        X1.Cells(inX, 7).Font.Color = Color.Red
                    End If

                    If ComboC45.SelectedValue <> "3" Then

                        X1.Cells(inX, 8) = myTb.Rows(i).Item("差額") '差額
                        ' Only a negative 差額 is kept, and it is shown in red. Any other value is
                        ' overwritten with 0, so a 差額 of 3 prints as 0.
                        If myTb.Rows(i).Item("差額") < 0 Then
                            X1.Cells(inX, 8).Font.Color = Color.Red
                        Else
                            X1.Cells(inX, 8) = 0
                        End If

                        If ckBuy.Checked = True Then

                            X1.Cells(inX, 9) = myTb.Rows(i).Item("採購未到") '採購未到
                        End If

                    Else

                        If ckBuy.Checked = True Then

                            X1.Cells(inX, 8) = myTb.Rows(i).Item("採購未到") '採購未到
                        End If
                    End If

                    Fun_Excel.Excel_boder_line(X1, "A", inX, strChk, inX, 3, XlBorderWeight.xlThin, XlBordersIndex.xlEdgeBottom)

                    X1.Range("A" & inX & ":Z" & inX).Font.Size = 10
                    X1.Range("C" & inX & ":Z" & inX).HorizontalAlignment = XlHAlign.xlHAlignRight

                    ' The grand totals n1 and n3 run across every page, while tQty1 and n4 hold
                    ' only the current page's totals for its subtotal row.
                    n1 = n1 + myTb.Rows(i).Item("訂單數量")
                    tQty1 = tQty1 + myTb.Rows(i).Item("訂單數量")

                    n3 = n3 + myTb.Rows(i).Item("金額")
                    n4 = n4 + myTb.Rows(i).Item("金額")

                    n11 += 1
                    inX += 1
                    ProgressBar1.Value += 1
                    ' While the page still has room, processing continues with the next row. On
                    ' the last row, inX skips the unused lines so that the final subtotal sits at
                    ' the foot of the page. For example, n11=40 with nMaxLine=46 skips 6 rows.
                    If n11 < nMaxLine Then
                        If i = myTb.Rows.Count - 1 Then
                            If nMaxLine - n11 > 0 Then
                                inX += nMaxLine - n11
                                X1.Cells(inX, 1) = Fun_frmAuto.fw("小  計:")
                                X1.Cells(inX, 4) = tQty1
                                X1.Cells(inX, 6) = n4

                                X1.Range("A" & inX & ":Z" & inX).Font.Size = 10
                                X1.Range("C" & inX & ":Z" & inX).HorizontalAlignment = XlHAlign.xlHAlignRight
                                Fun_Excel.Excel_boder_line(X1, "A", inX, strChk, inX, XlLineStyle.xlContinuous, XlBorderWeight.xlThin, XlBordersIndex.xlEdgeTop)
                                inX += 1
                            Else
                                X1.Cells(inX, 1) = Fun_frmAuto.fw("小  計:")
                                X1.Cells(inX, 4) = tQty1
                                X1.Cells(inX, 6) = n4

                                X1.Range("A" & inX & ":Z" & inX).Font.Size = 10
                                X1.Range("C" & inX & ":Z" & inX).HorizontalAlignment = XlHAlign.xlHAlignRight
                                Fun_Excel.Excel_boder_line(X1, "A", inX, strChk, inX, XlLineStyle.xlContinuous, XlBorderWeight.xlThin, XlBordersIndex.xlEdgeTop)
                                inX += 1
                            End If
                        End If
                        Continue For
                    End If
' Reached when the page is full, or from a deferred photo row. It draws the page's closing border
' and sets myFirst, so the next row starts a new header.
BB:

                    Fun_Excel.Excel_boder_line(X1, "A", inX, strChk, inX, XlLineStyle.xlContinuous, XlBorderWeight.xlThin, XlBordersIndex.xlEdgeTop)

                    myFirst = True

                    ' After a page that is not the last, the subtotal is followed by one blank row
                    ' before the next header. After the last row, the grand total follows
                    ' directly.
                    If i <> myTb.Rows.Count - 1 Then

                        X1.Cells(inX, 1) = Fun_frmAuto.fw("小  計:")
                        X1.Cells(inX, 4) = tQty1
                        X1.Cells(inX, 6) = n4

                        X1.Range("A" & inX & ":Z" & inX).Font.Size = 10
                        X1.Range("C" & inX & ":Z" & inX).HorizontalAlignment = XlHAlign.xlHAlignRight

                        inX += 2

                        X1.Cells(inX, 1).Select()
                    Else
                        X1.Cells(inX, 1) = Fun_frmAuto.fw("小  計:")
                        X1.Cells(inX, 4) = tQty1
                        X1.Cells(inX, 6) = n4

                        X1.Range("A" & inX & ":Z" & inX).Font.Size = 10
                        X1.Range("C" & inX & ":Z" & inX).HorizontalAlignment = XlHAlign.xlHAlignRight
                        inX += 1
                    End If
                Next

                ' The table is cleared before the summary rows are written. The sums are already
                ' held in n1 and n3.
                myTb.Clear()
                myTb.Reset()

                Fun_Excel.Excel_boder_line(X1, "A", inX, strChk, inX, XlLineStyle.xlContinuous, XlBorderWeight.xlThin, XlBordersIndex.xlEdgeTop)

                ' The grand total goes on the row directly after the last subtotal, with a thin
                ' top border above it.
                X1.Cells(inX, 1) = Fun_frmAuto.fw("合  計 :")
                X1.Cells(inX, 4) = n1
                X1.Cells(inX, 6) = n3
                X1.Range("A" & inX & ":Z" & inX).Font.Size = 10
                X1.Range("C" & inX & ":Z" & inX).HorizontalAlignment = XlHAlign.xlHAlignRight

                X1.Cells(inX + 1, 1).Select()
                inX += 1

                ' The legend goes in column 4, one row below the grand total, and only if some
                ' row's order quantity was higher than its stock.
                If showmsg1 = True Then
                    X1.Cells(inX, 4).Font.Color = Color.Red '訂單量不足變紅
                    X1.Cells(inX, 4) = Fun_frmAuto.fw("( 紅字 = 目前庫存 < 訂單量 )")
                End If

                myFirst = True
                X1.Cells(1, 1).Select() '游標回到最上面

            Catch ex As Exception
                ' The error is raised again with the same description, so the outer Catch shows it
                ' through ShowMsg.
                Err.Description = Err.Description
                Err.Raise(1)
            Finally
                ' Making the workbook visible here hands it to the user whether or not the build
                ' succeeded. X1 is released straight afterwards.
                X1.Visible = True
                System.Runtime.InteropServices.Marshal.ReleaseComObject(X1)
            End Try

        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", True)
        Finally

            ' Drops both temp tables again so that they do not outlive this report.
            SqlDrop = "Drop table " & Ft_Tb("prnItemOrderMoth")
            Call Exec_Sql(AdoConn1, SqlDrop, 0, False, "")
            SqlDrop = "Drop table " & Ft_Tb("prnIOM_170921")
            Call Exec_Sql(AdoConn1, SqlDrop, 0, False, "")

            Button1.Visible = True
            Button2.Visible = True
            ProgressBar1.Visible = False
            myTb.Dispose()
            GC.Collect()
        End Try

        ' Switches back to the default warehouse logo that was replaced at the start.
        Fun_Print.subLogoSet(PuWarehouse, True, True) '預設商店LOGO設定

    End Sub

End Class
