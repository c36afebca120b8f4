' Drives a three-level drill-down in which the record selected in DataRepeater1 fills
' DataRepeater2 with its matching mydt2 rows (one per 倉庫代號) and DataRepeater3 with its mydt3 rows,
' and a click on a DataRepeater2 row narrows DataRepeater3 to that warehouse id. The form-level
' flag all_hw records which scope DataRepeater3 shows: True for all warehouses and False for one.
' The sort, filter and report handlers read all_hw to rebuild the same view or to pass the same
' scope on. DrawItem handlers highlight the current item and load pictures from files under
' Apppath\Image. When reload1 is set, btnQry_Click reruns and main_index puts the DataRepeater1
' position back.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Data.OleDb
Imports System.Data.Sql
Imports System.Data.SqlClient
Partial Public Class frmCustMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Filters mydt2 on 顧客代號 equal to the trimmed key, sorted by 倉庫代號, and binds a snapshot of
    ''' those rows to DataRepeater2. An empty result leaves DataRepeater2 with no items.
    ''' </summary>
    Private Sub subShowRP2(ByVal strAname As String)
        Dim mydtAcb As New DataTable

        ' The filter is set on the shared DefaultView and cleared again below, so other readers of
        ' mydt2.DefaultView see every row once this method returns.
        mydt2.DefaultView.RowFilter = "顧客代號='" & strAname.Trim & "'"
        mydt2.DefaultView.Sort = "倉庫代號"
        ' ToTable builds a new table from the filtered, sorted view. Later changes to mydt2
        ' therefore do not reach DataRepeater2 until this method runs again.
        mydtAcb = mydt2.DefaultView.ToTable
        mydt2.DefaultView.RowFilter = ""

        DataRepeater2.DataSource = Nothing
        'first time
        If bolRP2dBind = True Then
            ' These template bindings are added only on the first call, after which bolRP2dBind is
            ' cleared. Adding a second Text binding to the same label would throw, because a
            ' property can hold only one binding.
            lblWHN_ID.DataBindings.Add("Text", mydtAcb, "倉庫代號")
            lblWHN.DataBindings.Add("Text", mydtAcb, "倉庫名稱")
            lblB1.DataBindings.Add("Text", mydtAcb, "上次消費額")
            lblB2.DataBindings.Add("Text", mydtAcb, "消費次數")
            lblB3.DataBindings.Add("Text", mydtAcb, "平均消費額")
            lblB4.DataBindings.Add("Text", mydtAcb, "累計消費")
            lblB5.DataBindings.Add("Text", mydtAcb, "多久未消費")

            bolRP2dBind = False
        End If
        DataRepeater2.DataSource = mydtAcb
    End Sub


    ''' <summary>
    ''' Passing an empty warehouse id selects every mydt3 row for the key (the all_hw case), and a
    ''' non-empty id also matches whid. The rows are then sorted by the ComboC137 choice in the
    ''' direction held in lkC137.Tag. Unlike subShowRP2, this method leaves its filter on
    ''' mydt3.DefaultView.
    ''' </summary>
    Private Sub subShowRP3(ByVal strAname As String, ByVal by_s倉庫代號 As String)
        Dim mydtAcb As New DataTable

        If by_s倉庫代號.Trim = "" Then
            mydt3.DefaultView.RowFilter = "cuid='" & strAname.Trim() & "'"
            mydtAcb = mydt3.DefaultView.ToTable
        Else
            mydt3.DefaultView.RowFilter = "cuid='" & strAname.Trim() & "' and whid='" & by_s倉庫代號 & "'"
            mydtAcb = mydt3.DefaultView.ToTable
        End If
        ' lkC137.Tag is either "" or " Desc", so choice "B" with Tag " Desc" gives the sort "服務小計
        ' Desc". Choice "D" sorts by 處理序 and breaks ties by newest 銷售日期. Any other value leaves
        ' the rows in filter order.
        Select Case ComboC137.SelectedValue
            Case "A"
                mydtAcb.DefaultView.Sort = "銷售日期" & lkC137.Tag
            Case "B"
                mydtAcb.DefaultView.Sort = "服務小計" & lkC137.Tag
            Case "C"
                mydtAcb.DefaultView.Sort = "商品小計" & lkC137.Tag
            Case "D"
                mydtAcb.DefaultView.Sort = "處理序" & lkC137.Tag & ",銷售日期 DESC"
        End Select
        ' Materialising the sorted view gives the repeater a table whose row order already follows
        ' the chosen sort.
        mydtAcb = mydtAcb.DefaultView.ToTable.Copy
        DataRepeater3.DataSource = Nothing

        ' Unlike DataRepeater2, these bindings are cleared and re-added on every call, so each one
        ' points at the freshly built table. lblPname_A also shows 銷售單號.
        LKPID_A.DataBindings.Clear()
        LKPID_A.DataBindings.Add("Text", mydtAcb, "銷售單號")
        lblPname_A.DataBindings.Clear()
        lblPname_A.DataBindings.Add("Text", mydtAcb, "銷售單號")
        lblC1.DataBindings.Clear()
        lblC2.DataBindings.Clear()
        lblC3.DataBindings.Clear()
        LinkLabC4.DataBindings.Clear()
        lblC6.DataBindings.Clear()
        lblC1.DataBindings.Add("Text", mydtAcb, "銷售日期")
        lblC2.DataBindings.Add("Text", mydtAcb, "服務小計")
        lblC3.DataBindings.Add("Text", mydtAcb, "商品小計")
        LinkLabC4.DataBindings.Add("Text", mydtAcb, "售後處理")
        lblC6.DataBindings.Add("Text", mydtAcb, "s備註")

        DataRepeater3.DataSource = mydtAcb
    End Sub

    ''' <summary>
    ''' The picture file name is "Cusomer" followed directly by the current item's LKPID text, with
    ''' no extension. The viewer opens only if that file exists.
    ''' </summary>
    Private Sub PicItem_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim myFile1 As String
        myFile1 = Apppath & "\Image\Cusomer" & CType(DataRepeater1.CurrentItem, Control).Controls(LKPID.Name).Text.Trim()
        If My.Computer.FileSystem.FileExists(myFile1) Then
            frmLoadImage.gHelp(myFile1)
        End If
    End Sub


    Private Sub ComboSales_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Only the "-1" file is checked before the dialog opens. The "-2" and "-3" paths are passed to
    ''' frmDSPicBox whether or not those files exist.
    ''' </summary>
    Private Sub PicItem_A_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim myFile4 As String
        myFile4 = Apppath & "\Image\sale" & CType(DataRepeater3.CurrentItem, Control).Controls(LKPID_A.Name).Text.Trim() & "-1"
        If My.Computer.FileSystem.FileExists(myFile4) Then
            Dim ff As New frmDSPicBox() '傳值 相片檔的完整路徑
            ff.prtxtPhoto1 = Apppath & "\Image\sale" & CType(DataRepeater3.CurrentItem, Control).Controls(LKPID_A.Name).Text.Trim() & "-1"
            ff.prtxtPhoto2 = Apppath & "\Image\sale" & CType(DataRepeater3.CurrentItem, Control).Controls(LKPID_A.Name).Text.Trim() & "-2"
            ff.prtxtPhoto3 = Apppath & "\Image\sale" & CType(DataRepeater3.CurrentItem, Control).Controls(LKPID_A.Name).Text.Trim() & "-3"
            ff.Owner = Me
            ff.ShowDialog()
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds DataRepeater3 for the current DataRepeater1 record limited to the selected
    ''' warehouse, and sets all_hw to False so later re-sorts keep that warehouse scope.
    ''' </summary>
    Private Sub DataRepeater2_CurrentItemIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If DataRepeater2.CurrentItemIndex >= 0 Then
            subShowRP3(CType(DataRepeater1.CurrentItem, Control).Controls(lblPname.Name).Text.Trim(), _
                       CType(DataRepeater2.CurrentItem, Control).Controls(lblWHN_ID.Name).Text.Trim())
            Label_SHOW.Text = CType(DataRepeater1.CurrentItem, Control).Controls(lblPname.Name).Text.Trim + fw(" 在 ") + CType(DataRepeater2.CurrentItem, Control).Controls(lblWHN.Name).Text.Trim + fw(" 的狀況") + vbCrLf2 + _
                "購買日:" & s_msg購買日
            all_hw = False
        End If
    End Sub


    ''' <summary>
    ''' A change of record refreshes both lower repeaters and shows all warehouses, which is why the
    ''' warehouse id passed is empty and all_hw becomes True. CurrentItemIndex is -1 when the
    ''' repeater has no items, and then nothing is refreshed.
    ''' </summary>
    Private Sub DataRepeater1_CurrentItemIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataRepeater1.CurrentItemIndexChanged
        If DataRepeater1.CurrentItemIndex >= 0 Then

            subShowRP2(CType(DataRepeater1.CurrentItem, Control).Controls(LKPID.Name).Text.Trim())
            subShowRP3(CType(DataRepeater1.CurrentItem, Control).Controls(LKPID.Name).Text.Trim(), "")
            Label_SHOW.Text = CType(DataRepeater1.CurrentItem, Control).Controls(lblPname.Name).Text.Trim + fw(" 在 全據點 的狀況") + vbCrLf2 + _
                "購買日:" & s_msg購買日
            CType(DataRepeater1, Control).Focus()
            all_hw = True
        End If
    End Sub


    ''' <summary>
    ''' Clicking a template label may not raise CurrentItemIndexChanged, so the click repeats the
    ''' same refresh. The repeater is focused before the index is read.
    ''' </summary>
    Private Sub PicItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblA1.Click, LabA1.Click, _
                                                                                                  lblA2.Click, LabA2.Click, lblA3.Click, LabA3.Click, lblA4.Click, lblA5.Click, LabA43.Click, _
                                                                                                  DataRepeater1.Click, LKPID.Click, LabA5.Click, lblPname.Click
        CType(DataRepeater1, Control).Focus()
        If DataRepeater1.CurrentItemIndex >= 0 Then
            subShowRP2(CType(DataRepeater1.CurrentItem, Control).Controls(LKPID.Name).Text.Trim())
            subShowRP3(CType(DataRepeater1.CurrentItem, Control).Controls(LKPID.Name).Text.Trim(), "")
            Label_SHOW.Text = CType(DataRepeater1.CurrentItem, Control).Controls(lblPname.Name).Text.Trim + fw(" 在 全據點 的狀況") + vbCrLf2 + _
                "購買日:" & s_msg購買日
            all_hw = True
        End If
    End Sub

    ''' <summary>
    ''' Shows the selected warehouse's rows and records its id in Label_SHOW_ID. It leaves all_hw
    ''' False so sorting keeps this scope.
    ''' </summary>
    Private Sub lblWHN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblB2.Click, lblB4.Click
        CType(DataRepeater2, Control).Focus()
        If DataRepeater2.CurrentItemIndex >= 0 Then
            subShowRP3(CType(DataRepeater1.CurrentItem, Control).Controls(LKPID.Name).Text.Trim(), _
                       CType(DataRepeater2.CurrentItem, Control).Controls(lblWHN_ID.Name).Text.Trim())
            Label_SHOW.Text = CType(DataRepeater1.CurrentItem, Control).Controls(lblPname.Name).Text.Trim + fw(" 在 ") + CType(DataRepeater2.CurrentItem, Control).Controls(lblWHN.Name).Text.Trim + fw(" 的狀況") + vbCrLf2 + _
               "購買日:" & s_msg購買日
            Label_SHOW_ID.Text = CType(DataRepeater2.CurrentItem, Control).Controls(lblWHN_ID.Name).Text.Trim

            all_hw = False
        End If
    End Sub
    ''' <summary>
    ''' Re-sorts without changing scope: all_hw decides whether the current warehouse id is passed
    ''' or an empty one.
    ''' </summary>
    Private Sub ComboC137_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC137.SelectionChangeCommitted
        If all_hw = True Then
            subShowRP3(CType(DataRepeater1.CurrentItem, Control).Controls(LKPID.Name).Text.Trim(), "")
        Else
            subShowRP3(CType(DataRepeater1.CurrentItem, Control).Controls(LKPID.Name).Text.Trim(), _
                       CType(DataRepeater2.CurrentItem, Control).Controls(lblWHN_ID.Name).Text.Trim())
        End If
    End Sub

    ''' <summary>
    ''' subShowRP3 does not read ComboSaleType, so this call rebuilds DataRepeater3 with its current
    ''' filter and sort.
    ''' </summary>
    Private Sub ComboSaleType_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSaleType.SelectionChangeCommitted
        If all_hw = True Then
            subShowRP3(CType(DataRepeater1.CurrentItem, Control).Controls(LKPID.Name).Text.Trim(), "")
        Else
            subShowRP3(CType(DataRepeater1.CurrentItem, Control).Controls(LKPID.Name).Text.Trim(), _
                       CType(DataRepeater2.CurrentItem, Control).Controls(lblWHN_ID.Name).Text.Trim())
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the three repeaters and their companion controls together, so they never
    ''' appear partly.
    ''' </summary>
    Private Sub show_rp(ByVal show1 As Boolean)
        If show1 = True Then
            DataRepeater1.Visible = True
            DataRepeater2.Visible = True
            DataRepeater3.Visible = True
            Label_SHOW.Visible = True
            ComboC137.Visible = True
            lkC137.Visible = True
            Label1.Visible = True

            Label8.Visible = True
            TxtC01L.Visible = True
            TxtC01R.Visible = True
        Else

            DataRepeater1.Visible = False
            DataRepeater2.Visible = False
            DataRepeater3.Visible = False
            Label_SHOW.Visible = False
            ComboC137.Visible = False
            lkC137.Visible = False
            Label1.Visible = False

            Label8.Visible = False
            TxtC01L.Visible = False
            TxtC01R.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Every drawn item's lblPname is painted silver and then the current item's is repainted with
    ''' UnLockColor, so only the selected record stands out.
    ''' </summary>
    Private Sub DataRepeater1_DrawItem(ByVal sender As System.Object, ByVal e As Microsoft.VisualBasic.PowerPacks.DataRepeaterItemEventArgs) Handles DataRepeater1.DrawItem
        If Not IsNothing(CType(e.DataRepeaterItem, Control).Controls(LKPID.Name).Text.Trim()) Then
            CType(e.DataRepeaterItem, Control).Controls(lblPname.Name).BackColor = Color.Silver
            CType(DataRepeater1.CurrentItem, Control).Controls(lblPname.Name).BackColor = UnLockColor
            If CType(e.DataRepeaterItem, Control).Controls(LKPID.Name).Text.Trim() <> "" Then
                Dim myFile2 As String
                myFile2 = Apppath & "\Image\Cusomer" & CType(e.DataRepeaterItem, Control).Controls(LKPID.Name).Text.Trim()
                ' When the file is missing the picture box is cleared, so a picture from a
                ' previously drawn record is not left showing.
                If My.Computer.FileSystem.FileExists(myFile2) = False Then
                    CType(CType(e.DataRepeaterItem, Control).Controls(PicItem.Name), PictureBox).Image = Nothing
                    Exit Sub
                End If

                Try
                    Dim TmpPicBox1 As PictureBox = CType(CType(e.DataRepeaterItem, Control).Controls.Item(PicItem.Name), PictureBox)
                    ' Reading the bytes into a MemoryStream, rather than opening the image from
                    ' the file, means the file is not kept open by the Image. The stream must
                    ' remain open for as long as the Image is in use.
                    Dim bytes1() As Byte = My.Computer.FileSystem.ReadAllBytes(Apppath & "\Image\Cusomer" & Trim(CType(e.DataRepeaterItem, Control).Controls(LKPID.Name).Text))
                    Dim stream1 As MemoryStream = New MemoryStream(bytes1)
                    TmpPicBox1.Image = Image.FromStream(stream1)
                Catch ex As Exception
                    CType(CType(e.DataRepeaterItem, Control).Controls(PicItem.Name), PictureBox).Image = Nothing
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same highlight scheme as DataRepeater1, applied to lblWHN.
    ''' </summary>
    Private Sub DataRepeater2_DrawItem(ByVal sender As System.Object, ByVal e As Microsoft.VisualBasic.PowerPacks.DataRepeaterItemEventArgs)

        If Not IsNothing(CType(e.DataRepeaterItem, Control).Controls(lblWHN.Name).Text.Trim()) Then
            CType(e.DataRepeaterItem, Control).Controls(lblWHN.Name).BackColor = Color.Silver
            CType(DataRepeater2.CurrentItem, Control).Controls(lblWHN.Name).BackColor = UnLockColor
        End If

    End Sub

    ''' <summary>
    ''' Sale pictures use the sale number plus "-1", the same first file that PicItem_A_DoubleClick
    ''' checks. Items with a blank sale number are skipped.
    ''' </summary>
    Private Sub DataRepeater3_DrawItem(ByVal sender As System.Object, ByVal e As Microsoft.VisualBasic.PowerPacks.DataRepeaterItemEventArgs)
        If Not IsNothing(CType(e.DataRepeaterItem, Control).Controls(LKPID_A.Name).Text.Trim()) AndAlso _
           CType(e.DataRepeaterItem, Control).Controls(LKPID_A.Name).Text.Trim() <> "" Then

            Dim myFile4 As String
            myFile4 = Apppath & "\Image\sale" & CType(e.DataRepeaterItem, Control).Controls(LKPID_A.Name).Text.Trim() & "-1"
            If My.Computer.FileSystem.FileExists(myFile4) = False Then
                CType(CType(e.DataRepeaterItem, Control).Controls(PicItem_A.Name), PictureBox).Image = Nothing
                Exit Sub
            End If
            Try
                Dim TmpPicBox1 As PictureBox = CType(CType(e.DataRepeaterItem, Control).Controls.Item(PicItem_A.Name), PictureBox)
                Dim bytes1() As Byte = My.Computer.FileSystem.ReadAllBytes(Apppath & "\Image\sale" & Trim(CType(e.DataRepeaterItem, Control).Controls(LKPID_A.Name).Text.Trim() & "-1"))
                Dim stream1 As MemoryStream = New MemoryStream(bytes1)
                TmpPicBox1.Image = Image.FromStream(stream1)
            Catch ex As Exception
                CType(CType(e.DataRepeaterItem, Control).Controls(PicItem_A.Name), PictureBox).Image = Nothing
            End Try
        End If
    End Sub

    ''' <summary>
    ''' DataRepeater3 is disabled while frmDailySaleLogData.gHelp runs for the sale number and
    ''' re-enabled in Finally, including on error. Afterwards the sale's TBB009S row is read again.
    ''' If C02 is "Y", the current item and the matching mydt3 rows receive "已處理 " plus C01 and the
    ''' note C03, so the next subShowRP3 rebuild shows the same result.
    ''' </summary>
    Private Sub LinkLabC4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CType(DataRepeater3.CurrentItem, Control).Controls(LKPID_A.Name).Text.Trim() <> "" Then
            DataRepeater3.Enabled = False
            Try
                Dim fs1 As New frmDailySaleLogData()
                fs1.gHelp(CType(DataRepeater3.CurrentItem, Control).Controls(LKPID_A.Name).Text.Trim(), Me.Top, Me.Left + 140)
                fs1.Close()
                fs1.Dispose()

                Dim mydt As New DataTable
                Dim strSql, strA0 As String
                ' Single quotes in the sale number are doubled so they cannot end the SQL string
                ' literal early.
                strSql = "select * from TBB009S where A01='" & Replace(CType(DataRepeater3.CurrentItem, Control).Controls(LKPID_A.Name).Text, "'", "''") & "'"
                AdoConn1.objCmd.CommandText = strSql
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(mydt)
                If mydt.Rows.Count > 0 Then
                    If Trim(mydt.Rows(0).Item("C02")) = "Y" Then
                        strA0 = "已處理 " & Trim(mydt.Rows(0).Item("C01"))
                        CType(DataRepeater3.CurrentItem, Control).Controls(LinkLabC4.Name).Text = strA0
                        CType(DataRepeater3.CurrentItem, Control).Controls(lblC6.Name).Text = Trim(mydt.Rows(0).Item("C03"))
                        Dim row As DataRow
                        Dim drExists() As DataRow
                        drExists = mydt3.Select("銷售單號='" & CType(DataRepeater3.CurrentItem, Control).Controls(LKPID_A.Name).Text + "'")
                        For Each row In drExists
                            Dim i As Integer = 0
                            ' Select returns rows of mydt3 itself, so IndexOf gives each row's
                            ' position in mydt3.Rows.
                            i = row.Table.Rows.IndexOf(row) ' i 就是你要的行號
                            mydt3.Rows(i)("s備註") = Trim(mydt.Rows(0).Item("C03"))
                            mydt3.Rows(i)("售後處理") = strA0
                            ' Setting 處理序 to "1" changes where the sale falls when sort choice "D"
                            ' is active.
                            mydt3.Rows(i)("處理序") = "1"
                        Next row
                    End If
                End If
            Catch ex As Exception
                MsgBox(Err.Description)
            Finally
                DataRepeater3.Enabled = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Passes the untrimmed sale number to frmDailySale.gHelp and closes the form once gHelp
    ''' returns.
    ''' </summary>
    Private Sub LKPID_A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CType(DataRepeater3.CurrentItem, Control).Controls(LKPID_A.Name).Text.Trim() <> "" Then
            Dim ff As New frmDailySale()
            ff.Owner = Me
            ff.gHelp(CType(DataRepeater3.CurrentItem, Control).Controls(LKPID_A.Name).Text, False, False, "", "")
            ff.Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens the prnItemList report for the current sale number, passing an empty string and "0" as
    ''' its other arguments.
    ''' </summary>
    Private Sub lblPname_A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPname_A.Click
        If CType(DataRepeater3.CurrentItem, Control).Controls(LKPID_A.Name).Text.Trim() <> "" Then
            Dim rr As New prnItemList()
            rr.Owner = Me
            rr.gHelp(CType(DataRepeater3.CurrentItem, Control).Controls(LKPID_A.Name).Text.Trim(), "", "0")
        End If
    End Sub

    ''' <summary>
    ''' hw1 is empty when DataRepeater3 shows all warehouses; otherwise it carries the selected
    ''' warehouse id, matching the scope on screen.
    ''' </summary>
    Private Sub lblSNum1_A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CType(DataRepeater3.CurrentItem, Control).Controls(LKPID_A.Name).Text.Trim() <> "" Then

            Dim ff As New prnSaleItemList()
            ff.Owner = Me
            If all_hw = True Then
                ff.hw1 = ""
            Else
                ff.hw1 = CType(DataRepeater2.CurrentItem, Control).Controls(lblWHN_ID.Name).Text.Trim
            End If
            ff.ShowDialog()
        End If
    End Sub

    Private Sub lblSOdr_A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CType(DataRepeater3.CurrentItem, Control).Controls(LKPID_A.Name).Text.Trim() <> "" Then
            Dim ff As New prnItemOrderDetial()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same all_hw rule for hw1 as lblSNum1_A_Click before showing prnPurDiff modally.
    ''' </summary>
    Private Sub lblPNum_A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CType(DataRepeater3.CurrentItem, Control).Controls(LKPID_A.Name).Text.Trim() <> "" Then

            Dim ff As New prnPurDiff()
            If all_hw = True Then
                ff.hw1 = ""
            Else
                ff.hw1 = CType(DataRepeater2.CurrentItem, Control).Controls(lblWHN_ID.Name).Text.Trim
            End If
            ff.Owner = Me
            ff.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' The DataRepeater1 position is saved first because btnQry_Click rebuilds the list. Appending
    ''' "|" before Split always yields at least two elements, so "S001" becomes {"S001", ""}.
    ''' </summary>
    Private Sub lblSNum_A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        main_index = DataRepeater1.CurrentItemIndex
        Dim ff As New frmInvtryChange()
        aRets = Split(CType(DataRepeater3.CurrentItem, Control).Controls(LKPID_A.Name).Text.Trim + "|", "|")
        ff.Owner = Me
        ff.ShowDialog()
        ' reload1 is cleared before the requery so the reload runs once. The saved index is then
        ' restored to the same position.
        If reload1 = True Then
            reload1 = False
            btnQry_Click(btnQry, System.EventArgs.Empty)
            DataRepeater1.CurrentItemIndex = main_index
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds the main list with the new sort only while it is visible.
    ''' </summary>
    Private Sub ComboSort_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSort.SelectionChangeCommitted
        If DataRepeater1.Visible = True Then
            subShowRP(False)
        End If
    End Sub


    Private Sub PicItem_A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(DataRepeater3, Control).Focus()
    End Sub

    Private Sub DataRepeater3_CurrentItemIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The timer disables itself first so each enable gives one tick. It runs the same reload and
    ''' position restore as lblSNum_A_Click.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        If reload1 = True Then
            reload1 = False
            btnQry_Click(btnQry, System.EventArgs.Empty)
            DataRepeater1.CurrentItemIndex = main_index
        End If
    End Sub

    ''' <summary>
    ''' Toggles lkSort.Tag between "" and " Desc", updates the link text to match, and rebuilds the
    ''' main list while it is visible.
    ''' </summary>
    Private Sub lkSort_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkSort.LinkClicked
        If DataRepeater1.Visible = True Then
            If lkSort.Tag = "" Then
                lkSort.Tag = " Desc"
                lkSort.Text = fw("排序Z~A")
            Else
                lkSort.Tag = ""
                lkSort.Text = fw("排序A~Z")
            End If
            subShowRP(False)
        End If
    End Sub

    ''' <summary>
    ''' Flips the direction suffix that subShowRP3 appends to its sort column, for example "銷售日期"
    ''' becomes "銷售日期 Desc". It then rebuilds DataRepeater3 in its current all_hw scope.
    ''' </summary>
    Private Sub lkC137_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkC137.LinkClicked
        If lkC137.Tag = "" Then
            lkC137.Tag = " Desc"
            lkC137.Text = fw("排序Z~A")
        Else
            lkC137.Tag = ""
            lkC137.Text = fw("排序A~Z")
        End If
        If all_hw = True Then
            subShowRP3(CType(DataRepeater1.CurrentItem, Control).Controls(LKPID.Name).Text.Trim(), "")
        Else
            subShowRP3(CType(DataRepeater1.CurrentItem, Control).Controls(LKPID.Name).Text.Trim(), _
                       CType(DataRepeater2.CurrentItem, Control).Controls(lblWHN_ID.Name).Text.Trim())
        End If
    End Sub

End Class
