' Drives the order-list form's toggles, result display, batch printing and hand-off to a sender
' form, all around the shared tables mydt (main grid), mydt2 and mydt3 (detail grids) and the
' connection AdoConn1. Several link labels keep a two-state mode in their Tag and rewrite their
' own text when clicked. When the background query finishes, mydt is bound to DataGridView1, rows
' can be auto-ticked, the two detail grids load for the first order, and every control is
' re-enabled. Button5 prints each ticked row in the layout chosen by PuC13; in PDF mode it gathers
' one file per order, merges them into one PDF and prints it. Button6 passes a filtered copy of
' the ticked rows to frmMainprnSender.
Imports System.Management
Imports PrintTools

Partial Public Class frmCustOrderIn2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sort direction lives in the Tag: empty means ascending and " Desc" means descending. The
    ''' label text shows the direction just chosen, and any non-empty Tag flips back to empty.
    ''' </summary>
    Private Sub lkSortX_sub()
        If lkSortX.Tag = "" Then
            lkSortX.Tag = " Desc"
            lkSortX.Text = fw("排序Z~A")
        Else
            lkSortX.Tag = ""
            lkSortX.Text = fw("排序A~Z")
        End If
    End Sub


    ''' <summary>
    ''' Runs on the UI thread after BackgroundWorkerBKCk finishes, so it can bind mydt and touch
    ''' controls directly.
    ''' </summary>
    Private Sub BackgroundWorkerBKCk_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerBKCk.RunWorkerCompleted
        Dim strA As String
        Dim strA1 As String
        Dim strA2 As String
        Dim myNo As Integer

        Dim mystr As String
        Dim bw1 As String
        Dim bw2 As String


        mystr = fw("查詢")
        Try

            Me.DataGridView1.DataSource = mydt
            subItemAllotP3Grid()
            DataGridView1.EndEdit()

            ' Auto-ticking only happens when CheckBox3 is on and the grid has rows. A row gets
            ' CK=1 and navy text unless C14 starts with "3" or intState is "2", "3" or "4". For
            ' example, C14 "120" with intState "1" is ticked, while C14 "305" is skipped whatever
            ' its state.
            If CheckBox3.Checked AndAlso DataGridView1.Rows.Count > 0 Then
                myNo = 0
                ' myNo counts table rows so the same position can be used to colour the matching
                ' grid row.
                For Each oRw In mydt.Rows
                    strA = Strings.Left(CStr(oRw("C14") & ""), 1)
                    strA1 = Trim(oRw("intState") & "")
                    If strA <> "3" Then
                        strA2 = "" & strA1
                        If strA2 <> "2" AndAlso
                           strA2 <> "3" AndAlso
                           strA2 <> "4" Then
                            If myNo <= mydt.Rows.Count - 1 Then
                                oRw("CK") = 1
                                Me.DataGridView1.Rows(myNo).DefaultCellStyle.ForeColor = Color.Navy
                                DataGridView1.Rows(myNo).DefaultCellStyle.SelectionForeColor = Color.Navy
                            End If
                        End If
                    End If
                    myNo = myNo + 1
                Next
            End If

            ' Grids 2 and 3 are filled for the first order's A01 only when their tables already
            ' hold rows. An empty result clears both by passing empty keys.
            If mydt.Rows.Count > 0 Then
                If mydt2.Rows.Count > 0 Then
                    bw1 = mydt.Rows(0).Item("A01") & ""
                    ShowGrid2(bw1, "A", "", False, False)
                End If
                If mydt3.Rows.Count > 0 Then
                    bw2 = mydt.Rows(0).Item("A01") & ""
                    ShowGrid3(bw2, "A", False)
                End If
            Else
                ShowGrid2("", "", "", False, False)
                ShowGrid3("", "", False)
            End If

        Catch ex As Exception

        Finally
            Me.Button3.Text = mystr
            Me.Button3.Enabled = True
            Me.Cancel.Enabled = True
            Me.LinkLabsppAPI.Enabled = True
            Me.CheckBox1.Enabled = True
            Me.LinkLabel3.Enabled = True

            Me.Button3.Refresh()

            Me.DataGridView1.Enabled = True
            Me.DataGridView2.Enabled = True
            Me.DataGridView3.Enabled = True

            Me.DataGridView1.Refresh()
            Me.DataGridView2.Refresh()
            Me.DataGridView3.Refresh()

            lblCount.Text = fw("共 ") & mydt.Rows.Count & fw(" 筆")
            lblCount.Refresh()
            ' Pumps pending messages so the refreshed labels and grids paint before the handler
            ' returns.
            System.Windows.Forms.Application.DoEvents()
        End Try

    End Sub

    Private Sub LinkLabel6_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        Dim mydefault1str As String

        mydefault1str = fw("【配貨順序】" & strNewLine2 &
                         "將數量有限的商品，" & strNewLine2 &
                         "依下拉方塊的排序，依序配貨給訂單")
        MsgBox_fw(mydefault1str, MsgBoxStyle.OkOnly, "")
    End Sub


    Private Sub LinkLabel5_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        LinkLabel5_sub()
    End Sub

    ''' <summary>
    ''' A Tag of "B" means the label reads ship date. Any other Tag, including an initial empty one,
    ''' switches it to order date with Tag "A".
    ''' </summary>
    Private Sub LinkLabel5_sub()
        If Me.LinkLabel5.Tag = "A" Then
            Me.LinkLabel5.Text = fw("出貨日期")
            Me.LinkLabel5.Tag = "B"
        Else
            Me.LinkLabel5.Text = fw("訂單日期")
            Me.LinkLabel5.Tag = "A"
        End If
    End Sub

    ''' <summary>
    ''' Tag "B" unchecks ckDate and captions it by ComboC45: value "1" gives one date caption, any
    ''' other value gives the shipped-date caption. Tag "A" restores the order-date caption on
    ''' ckDateL and checks ckDate.
    ''' </summary>
    Private Sub ckDateL_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ckDateL.LinkClicked
        If ckDateL.Tag = "A" Then
            ckDateL.Tag = "B"
            If Trim(ComboC45.SelectedValue & "") = "1" Then
                ckDate.Text = fw("出貨日期")
            Else
                ckDate.Text = fw("已出貨日")
            End If
            ckDate.Checked = False
        Else
            ckDateL.Tag = "A"
            ckDateL.Text = fw("訂單日期")
            ckDate.Checked = True
        End If
    End Sub

    Private Sub LinkLabel7_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        If LinkLabel7.Tag = "A" Then
            LinkLabel7.Tag = "B"
            LinkLabel7.Text = fw("可出貨選取") & mymsg_一次筆數
        Else
            LinkLabel7.Tag = "A"
            LinkLabel7.Text = fw("全部選取") & mymsg_一次筆數
        End If
        ' Keeps TxtMaxQty 5 pixels right of the label, so the box follows the label's width after
        ' its text changes.
        TxtMaxQty.Left = LinkLabel7.Left + LinkLabel7.Width + 5
    End Sub

    ''' <summary>
    ''' Writes the C69 value for the TBB009L row keyed by A01 and A02 = "A". It uses the shared
    ''' AdoConn1 command with no local error handling, so any database error reaches the caller.
    ''' </summary>
    Private Sub SubSaveC69(ByVal CHK As String, ByVal strA01 As String)
        Dim strSQL As String
        strSQL = String.Format(" Update TBB009L Set C69={0}", SqlInsert(Trim(CHK) & "", False))
        strSQL &= String.Format(" where A01={0} and A02={1}", SqlInsert(strA01, False),
                                                              SqlInsert("A", False))
        With Me
            AdoConn1.objCmd.CommandText = strSQL
            AdoConn1.objCmd.ExecuteNonQuery()
        End With
    End Sub

    Private Sub LinkLabel8_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked
        TxtC01Q.Text = ""
        TxtC01Q.Refresh()
    End Sub

    Private Sub LinkLabel9_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked
        TxtC69.Text = ""
        TxtC69.Refresh()
    End Sub

    Private Sub TxtC69_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC69.DoubleClick
        ' The picker's return value replaces the box text.
        TxtC69.Text = ShowHelp.SelectDate(TxtC69.Text, "", False, False, False)
    End Sub

    Private Sub TxtC59_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC59.DoubleClick
        Dim mm0() As String

        ' A read-only field ignores the lookup entirely.
        If TxtC59.ReadOnly = True Then
            Exit Sub
        End If

        Dim ClsSelTable As New sHelpSEL
        ClsSelTable.Owner = Me
        ' The TBA103 lookup fills mm0 on success. Item 0 goes to C59, item 1 to C62, and items 2
        ' and 3 are joined with a colon into LabC39.
        If ClsSelTable.gHelp("TBA103", Me.Name, mm0, "", "", "", "") Then
            TxtC59.Text = Trim(mm0(0))
            TxtC62.Text = Trim(mm0(1))
            LabC39.Text = Trim(mm0(2)) & ":" & Trim(mm0(3))
        End If
    End Sub

    Private Sub TxtC59_TextChanged(sender As Object, e As System.EventArgs) Handles TxtC59.TextChanged
        ' Clearing C59 also clears the fields derived from it, so they never show values from an
        ' earlier pick.
        If TxtC59.Text = "" Then
            TxtC62.Text = ""
            LabC39.Text = ""
        End If
    End Sub

    Private Sub LinkLabel10_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel10.LinkClicked
        TxtC59.Text = ""
        TxtC59.Refresh()
        TxtC62.Text = ""
        LabC39.Text = ""
        TxtC62.Refresh()
        LabC39.Refresh()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Header double-clicks (row -1) and an empty grid are ignored. EndEdit commits any open
        ' cell edit before values are read.
        If DataGridView1.RowCount = 0 Then Exit Sub
        If e.RowIndex = -1 Then Exit Sub
        Me.DataGridView1.EndEdit()

        ' Only column 29 reacts. Column 29 holds the value sent to the tracking lookup and column
        ' 33 the logistics key, so reordering grid columns changes what is queried.
        If e.ColumnIndex = 29 Then
            If mydt.Rows(e.RowIndex).Item("sendName").ToString.Trim = "" Then
                MsgBox_fw(fw("無物流方式，無法查詢"), MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If
            Dim strU As String
            Dim rU As String

            '查尋網址
            rU = ""
            ' Single quotes in the key are doubled before it is placed in the SQL text. The query
            ' returns the joined C04 and C07 of the carrier, and a blank result means no tracking
            ' address is set.
            strU = "select rtrim(C04)+rtrim(C07) from TBA103 where A01='" & Replace(DataGridView1.Item(33, e.RowIndex).Value & "", "'", "''") & "'"
            If fun_getdata(AdoConn1, strU, False).Trim <> "" Then


                pub_open_Logistics_http(DataGridView1.Item(33, e.RowIndex).Value & "",
                                           DataGridView1.Item(29, e.RowIndex).Value & "",
                                           True, rU)
            Else
                MsgBox_fw(fw("尚未設定物流商的查詢網址，請至【主畫面】【廠商】【貨運物流】設定。"), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        panPRN.Visible = False
        panPRN.Refresh()
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        Dim myC69Open As Boolean
        Dim myerr As String
        Dim myPRN訂單 As New List(Of String)
        Dim myPDF檔名 As String

        If Me.DataGridView1.Rows.Count = 0 Then
            MsgBox_fw(fw("請先查詢"), MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        ' Stays False until the first ticked row is confirmed. It later decides between refreshing
        ' the grid and telling the user nothing was ticked.
        myC69Open = False '需填寫客戶磁片檔案
        TL1.Visible = True
        TL1.Refresh()

        myerr = ""


        For iy As Integer = 0 To Me.DataGridView1.Rows.Count - 1
            TL1.Text = fw("處理中...") & (iy + 1).ToString
            TL1.Refresh()
            ' Column 0 holding 1 marks a ticked row. Column 1 is the order number passed to every
            ' print routine and to sub_Update_prn.
            If Me.DataGridView1.Rows.Item(iy).Cells(0).Value = 1 Then

                If myC69Open = False Then
                    ' The confirmation is asked once per batch and skipped when puStorePrSaDef is
                    ' "Y". Declining stops the whole loop before anything is printed.
                    If Trim(puStorePrSaDef) <> "Y" AndAlso
                        CStr(MsgBox_fw(fw("準備列印訂單!!"), MsgBoxStyle.YesNo, PuMsgHand)) <> MsgBoxResult.Yes Then

                        TL1.Visible = False
                        TL1.Refresh()

                        Exit Sub
                    Else
                        myC69Open = True
                    End If
                End If

                subLogoSet(Me.DataGridView1.Item(3, iy).Value.ToString.Trim, True, True)

                ' PuC13 selects the layout. D and F both print the full A4 form with True and E
                ' with False, and codes not listed print nothing for this row.
                Select Case PuC13
                    Case "A"
                        Sub_PrnA4(Me.DataGridView1.Item(1, iy).Value.ToString.Trim, Me.DataGridView1.Item(22, iy).Value.ToString.Trim)
                    Case "B"
                        Sub_PrnA78(Me.DataGridView1.Item(1, iy).Value.ToString.Trim, Me.DataGridView1.Item(22, iy).Value.ToString.Trim)
                    Case "C"
                        Sub_PrnA58(Me.DataGridView1.Item(1, iy).Value.ToString.Trim, Me.DataGridView1.Item(22, iy).Value.ToString.Trim)
                    Case "D"
                        Sub_PrnA4All(Me.DataGridView1.Item(1, iy).Value.ToString.Trim, Me.DataGridView1.Item(22, iy).Value.ToString.Trim, True)
                    Case "E"
                        Sub_PrnA4All(Me.DataGridView1.Item(1, iy).Value.ToString.Trim, Me.DataGridView1.Item(22, iy).Value.ToString.Trim, False)
                    Case "F"
                        Sub_PrnA4All(Me.DataGridView1.Item(1, iy).Value.ToString.Trim, Me.DataGridView1.Item(22, iy).Value.ToString.Trim, True)

                    ' PDF mode. Rows whose note contains the shopee markers, with PuC365 other
                    ' than "B", get their file from prigetPDF_訂單出貨單_蝦皮API; every other row uses
                    ' the local PDF builder. Each produced path is added to myPRN訂單 for the merge
                    ' after the loop.
                    Case "X"

                        sub_FormLoadMose(True)

                        Dim sA01 As String = Trim(Me.DataGridView1.Item(1, iy).Value)
                        myPDF檔名 = ""
                        Dim sNote As String = Trim(Me.DataGridView1.Item(GC86, iy).Value)
                        Try
                            If sNote.IndexOf("(shopee_)") > -1 Or sNote.IndexOf("(shopee_API)") > -1 Then

                                If PuC365 = "B" Then
                                    If Not fun_prn_出貨單PDF_印出_X(Me.Name, sA01, myerr, False, False, False, "", False, myPDF檔名) Then
                                        Err.Description = myerr
                                        Err.Raise(1)
                                    Else
                                        myPRN訂單.Add(myPDF檔名)
                                    End If

                                Else
                                    If Not prigetPDF_訂單出貨單_蝦皮API(pub_訂單_frmName, sA01, myPDF檔名, myerr) Then
                                        Err.Description = myerr
                                        Err.Raise(1)
                                    Else
                                        myPRN訂單.Add(myPDF檔名)
                                    End If
                                End If
                            Else
                                If Not fun_prn_出貨單PDF_印出_X(Me.Name, sA01, myerr, False, False, False, "", False, myPDF檔名) Then
                                    Err.Description = myerr
                                    Err.Raise(1)
                                Else
                                    myPRN訂單.Add(myPDF檔名)
                                End If

                            End If

                        Catch ex As Exception

                            ShowMsg(Me, ex, Err(), "", False)

                        End Try

                        sub_FormLoadMose(False)

                    ' Excel-template mode. When pub_套印跑法 is True the NPOI printer is used;
                    ' otherwise myPY chooses between the two older printers.
                    Case "Z"
                        Dim strRPTTo As String = ""
                        Dim myVF As String = ""
                        Dim myVCreatTB As Boolean = False
                        sub_FormLoadMose(True)
                        Try
                            Dim myPY = False
                            If pub_套印跑法("TBB009L", myPY) Then
                                If Not fun_Exceldefprn2_Npoi("TBB009L", Me.DataGridView1.Item(1, iy).Value.ToString.Trim,
                                                    True, strRPTTo, myVF, myVCreatTB, myerr) Then
                                    Err.Description = myerr
                                    Err.Raise(1)
                                End If
                            Else
                                If Not myPY Then
                                    If Not fun_Exceldefprn2("TBB009L", Me.DataGridView1.Item(1, iy).Value.ToString.Trim,
                                                    True, strRPTTo, myVF, myVCreatTB, myerr) Then
                                        Err.Description = myerr
                                        Err.Raise(1)
                                    End If
                                Else
                                    If Not fun_Exceldefprn3("TBB009L", Me.DataGridView1.Item(1, iy).Value.ToString.Trim,
                                                    True, strRPTTo, myVF, myVCreatTB, myerr) Then
                                        Err.Description = myerr
                                        Err.Raise(1)
                                    End If
                                End If
                            End If

                        Catch ex As Exception
                            ShowMsg(Me, ex, Err(), "", False)
                        Finally
                            sub_FormLoadMose(False)
                        End Try

                        ' When a template still has to be created, the template editor opens and
                        ' Exit For ends the batch. This row then skips sub_Update_prn, and later
                        ' ticked rows are not printed.
                        If myVCreatTB Then
                            Dim sfrm As New afrmTExcel
                            sfrm.Owner = Me
                            sfrm.gHelp("TBB009L")
                            Exit For
                        End If
                End Select
                ' The only branch is Case Else, so after every printed row the logo is reset to
                ' PuWarehouse and the print update runs for the order.
                Select Case PuWarehouse
                    Case Else
                        subLogoSet(PuWarehouse, True, True)
                        sub_Update_prn(Me.DataGridView1.Item(1, iy).Value.ToString.Trim)
                End Select
            End If
        Next

        Try
            ' The merge runs only if PDF mode produced at least one file. For example, six ticked
            ' orders give six paths, one merged file and fun_prnPDF(6, path).
            If myPRN訂單.Count > 0 Then

                Dim myPDF_Num = myPRN訂單.Count
                Threading.Thread.Sleep(500)
                ' A millisecond timestamp names the merged file under Apppath\TEMP, so consecutive
                ' runs do not overwrite each other.
                Dim myPDF4合1檔名全 = getDayyyyyMMddHHmmssfff() & ".pdf"
                Dim myPDF4合1檔名 = Apppath & "\TEMP\" & myPDF4合1檔名全
                Dim MakeOk As Boolean = False
                Try

                    Dim strm As IO.MemoryStream = Nothing
                    ' PuC265 "A" merges onto A4 pages, and every other value, listed or not, uses
                    ' A5.
                    Select Case PuC265
                        Case "A"
                            strm = New IO.MemoryStream(PrintTools.Core.組合PDF(myPRN訂單, PrintTools.Core.紙張尺寸.A4))
                        Case "C"
                            strm = New IO.MemoryStream(PrintTools.Core.組合PDF(myPRN訂單, PrintTools.Core.紙張尺寸.A5))
                        Case "D"
                            strm = New IO.MemoryStream(PrintTools.Core.組合PDF(myPRN訂單, PrintTools.Core.紙張尺寸.A5))
                        Case Else
                            strm = New IO.MemoryStream(PrintTools.Core.組合PDF(myPRN訂單, PrintTools.Core.紙張尺寸.A5))
                    End Select

                    Dim iLen As Long = strm.Length

                    Dim sourceStream As IO.Stream = strm
                    Dim targetStream As IO.Stream = New IO.FileStream(myPDF4合1檔名, IO.FileMode.Create)
                    Dim currentIndex As Long = 0 '目標檔案寫入到的進度
                    ' Copies the merged bytes in 1 KB chunks, pumping messages between reads and
                    ' writes so the form stays responsive.
                    Dim buffer As Byte() = New Byte(1023) {} 'Stream是一段一段的讀寫的，一段就是一個buffer
                    Dim read As Integer = sourceStream.Read(buffer, 0, buffer.Length)   'read循環讀取buffer中的數據，直到結束(0)
                    While read > 0
                        currentIndex += read
                        Application.DoEvents()
                        targetStream.Write(buffer, 0, read)
                        read = sourceStream.Read(buffer, 0, buffer.Length)
                        Application.DoEvents()
                    End While
                    targetStream.Close()
                    sourceStream.Close()
                    strm.Close()
                    MakeOk = True


                Catch ex As Exception
                    Err.Description = Err.Description
                    Err.Raise(1)
                End Try
                If MakeOk Then
                    Dim xPage As Integer
                    If PuC265.Trim = "B" Then
                        xPage = Math.Ceiling(myPDF_Num / 4)
                    End If
                    If Not fun_prnPDF(myPDF_Num, myPDF4合1檔名, myerr) Then
                        Err.Description = myerr
                        Err.Raise(1)
                    End If
                End If


            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try


        TL1.Visible = False
        TL1.Refresh()

        ' The grid is re-queried and CheckBox1 cleared only when at least one row was confirmed
        ' for printing.
        If myC69Open Then
            Call ShowGrid(True)
            Me.CheckBox1.Checked = False
        Else
            MsgBox_fw(fw("尚未勾選任何資料"), MsgBoxStyle.OkOnly, "")
        End If

    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        Dim x As Integer
        Dim CK As Boolean
        Dim strU As String

        ' Commits a just-clicked checkbox to mydt before column 0 is scanned for ticked rows.
        DataGridView1.EndEdit()

        If Me.DataGridView1.Rows.Count = 0 Then
            MsgBox_fw(fw("請先查詢"), MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        CK = False
        For x = 0 To mydt.Rows.Count - 1
            If mydt.Rows(x).Item(0) = 1 Then
                CK = True
                Exit For
            End If
        Next
        If CK Then
            ' Requests the two named libraries before the sender form is opened.
            Call file_download_One_App("'TuesPechkin.Wkhtmltox.AnyCPU.dll','TuesPechkin.dll'")

            strU = ""
            ' This local table shadows the form's mydt. Working on a copy keeps the grid's bound
            ' table free of the four added shopee columns and the CK filter.
            Dim mydt As New DataTable
            mydt = Me.mydt.Copy
            mydt.Columns.Add("shopee_store_id", GetType(System.String))
            mydt.Columns.Add("shopee_order_id", GetType(System.String))
            mydt.Columns.Add("shopee_order_state", GetType(System.String))
            mydt.Columns.Add("shopee_package_number", GetType(System.String))
            ' The shopee columns must exist before the copy is passed to pri_sppoe_dt同步.
            pri_sppoe_dt同步(mydt, strU)
            mydt.DefaultView.RowFilter = "CK=1"
            ' ToTable turns the CK=1 view into a table holding only the ticked rows.
            mydt = mydt.DefaultView.ToTable
            Dim sfrm = New frmMainprnSender
            sfrm.Owner = Me
            ' ComboC45 value "3" opens the sender in mode "B", and any other value in mode "A".
            If ComboC45.SelectedValue = "3" Then
                sfrm.gHelp1("B")
            Else
                sfrm.gHelp1("A")
            End If

            ' The shared success table is emptied before the hand-off, so it holds only this run's
            ' results. The flag and Timer1 are set after gHelp returns.
            pub_dt_PDF_印出貨單成功.Clear()
            sfrm.gHelp(mydt)
            myle_auto_upgd列印數 = True
            Me.Timer1.Start()

            mydt.DefaultView.RowFilter = ""
        Else
            MsgBox_fw(fw("尚未勾選任何資料"), MsgBoxStyle.OkOnly, "")
        End If
    End Sub


End Class
