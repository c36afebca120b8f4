' Code behind a processing-order form, keyed by the order number in TxtA01. It checks whether an
' order can be printed, handles clicks on the detail grid (DataGridView1) and the expense grid
' (DataGridView2), manages three attached pictures, looks up suppliers, and opens related dialogs.
' The header rows live in mydt1, which myRS binds to, and the detail rows live in mydt2.
' myDataFlag gates editing: when it is 0, date picking and picture editing are blocked. After
' printing, after loading from a purchase order and after editing a memo, the order is reloaded
' through myRS and shown again with subShowData.
Imports System.Text.RegularExpressions
Imports MessagingToolkit.QRCode.Codec
Partial Public Class frmBOM
    Inherits System.Windows.Forms.Form
#Region "Sub"
    ''' <summary>
    ''' Printing is blocked while any product of the order in TBB164 has no row in TBA167, found by
    ''' the left join with b.C01 null. Grouping lists each such product once. If none is found,
    ''' subSendMail opens the print dialog.
    ''' </summary>
    Private Sub cmdPrn_Click(sender As Object, e As System.EventArgs) Handles cmdPrn.Click


        Dim sql As String
        Dim dt As New DataTable
        Dim msg As String
        Dim rowsSel As Object
        ' With no order number there is nothing to check, so the handler returns without a
        ' message.
        If TxtA01.Text.Trim = "" Then
            '尚未有資料
            Exit Sub
        End If


        sql = ""
        dt = New DataTable
        msg = ""
        Try
            sql = " select a.C01 as 產品代號,c.C01 as 產品名稱 from ((TBB164 a "
            sql = sql & " left join TBA167 b on a.C01=b.A01)"
            sql = sql & " left join TBA011 c on a.C01=c.A01)"
            sql = sql & String.Format(" where a.A01={0}", SqlInsert(TxtA01.Text))
            sql = sql & " and b.C01 is null"
            sql = sql & " group by a.C01,c.C01"

            dt = AdoConn1.GetDataTable(AdoConn1, sql, msg)
            ' A query error in msg is raised through Err.Raise so the Catch shows it. Err.Raise
            ' throws, so the Exit Try after it is not reached.
            If msg <> "" Then
                Err.Description = msg
                Err.Raise(1)
                Exit Try

            End If

            msg = ""
            ' Each returned row rebuilds msg from the order number and that product's name. msg is
            ' therefore non-empty whenever at least one product lacks settings.
            For Each rowsSel In dt.Rows
                msg = "加工單號:" & Trim(TxtA01.Text)
                msg = msg & "【" & Trim(rowsSel("產品名稱")) & "】無設定相關子料設定,無法加工列印" & vbCrLf
            Next

            If msg.Trim <> "" Then
                Err.Description = msg
                Err.Raise(1)
                Exit Try
            Else

                subSendMail()
            End If


        Catch ex As Exception
            ' The Catch shows msg, which holds either the query error text or the missing-settings
            ' text built above.
            MsgBox_fw(msg)

        End Try
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs)


        If CheckBox2.Tag = "A" Then
            CheckBox2.Tag = "B"
            CheckBox2.Text = fw("商品代碼")
        Else
            CheckBox2.Tag = "A"
            CheckBox2.Text = fw("商品條碼")
        End If
    End Sub

    Private Sub cmdPAdd_Click(sender As Object, e As System.EventArgs) Handles cmdPAdd.Click
        Dim f As New frmItem()
        f.Owner = Me
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' The empty handler handles DataError, so DataGridView does not show its default error dialog
    ''' for bad cell values.
    ''' </summary>
    Private Sub DataGridView1_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

    End Sub
    ''' <summary>
    ''' Clicking the header of column 0 shows a usage hint. On data rows, column 2 opens the item
    ''' BOM helper, and column 15 opens a date picker when myDataFlag is not 0.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Dim intX As Integer = e.ColumnIndex

        If intX = 0 AndAlso e.RowIndex < 0 Then
            MsgBox_fw("商品名稱任意列點擊2下，即可新增多筆商品。")
            Exit Sub
        End If

        ' Header clicks, an empty grid or no current row leave nothing to act on.
        If e.RowIndex < 0 OrElse DataGridView1.RowCount <= 0 OrElse DataGridView1.CurrentCell.RowIndex < 0 Then
            Exit Sub
        End If

        ' mydt2 is indexed by the grid's current row, so this relies on grid rows matching mydt2
        ' rows in order. A lone row with an empty column 2 is ignored.
        If mydt2.Rows.Count = 1 And mydt2.Rows(DataGridView1.CurrentRow.Index).Item(2).ToString.Trim = "" Then
            Exit Sub
        End If

        ' Rows whose column 3 is empty are also ignored.
        If mydt2.Rows(DataGridView1.CurrentRow.Index).Item(3).ToString.Trim = "" Then
            Exit Sub
        End If

        Select Case e.ColumnIndex
            Case 2
                Dim fCP As New prnItemList
                fCP.Owner = Me
                ' Passes the row's column 2 code, the selected currency in ComboC09 and the row's
                ' column 9 value to the helper.
                fCP.gHelp_Bom(mydt2.Rows(DataGridView1.CurrentRow.Index).Item(2).ToString.Trim, ComboC09.SelectedValue, mydt2.Rows(DataGridView1.CurrentRow.Index).Item(9).ToString.Trim)
            Case 15
                If myDataFlag = 0 Then Return

                ' The current effective date, trimmed, is the picker's starting value, and
                ' whatever SelectDate returns replaces it in mydt2.
                mydt2.Rows(DataGridView1.CurrentRow.Index).Item(Col有效日) = _
                ShowHelp.SelectDate(Trim(mydt2.Rows(DataGridView1.CurrentRow.Index).Item(Col有效日)))
        End Select

    End Sub


    ''' <summary>
    ''' ShowDialog does not dispose the form on close, so Close and Dispose release it here.
    ''' </summary>
    Private Sub cmdinout_Click(sender As System.Object, e As System.EventArgs) Handles cmdinout.Click
        Dim f As New prnBOM
        f.Owner = Me
        f.ShowDialog()
        f.Close()
        f.Dispose()


    End Sub

    ''' <summary>
    ''' Returns an error text when the order's TBB163 row has C06 set (finished) or C35 set
    ''' (transferred by the system). An empty string means the order may be changed. Only the first
    ''' returned row is checked.
    ''' </summary>
    Private Function ChackDataDelete(Optional byDEL As Boolean = False) As String
        Dim msg As String
        Dim Sql As String
        Dim dt As New DataTable
        Dim msgError As String = ""

        Sql = " select A01,C06,C35 From TBB163 where A01=" & SqlInsert(TxtA01.Text) & ""

        dt = AdoConn1.GetDataTable(AdoConn1, Sql, msgError)
        If dt.Rows.Count >= 1 Then
            ' C06 is checked before C35, so a finished order reports the completion message even
            ' if it is also marked as transferred.
            If Trim(dt.Rows(0).Item("C06")) <> "" Then
                msg = "錯誤!!加工單已加工完成,無法變更."
                Return msg
            End If
            If Trim(dt.Rows(0).Item("C35") & "") <> "" Then
                msg = "這張加工單是【系統拋轉】無法編輯或刪除與取消加工"
                Return msg
            End If
        End If
        dt.Clear()
        dt.Reset()
        msg = ""
        Return msg
    End Function

    ''' <summary>
    ''' When item images are shown, column 1 width follows the grid's top position. At 55, the
    ''' offset cmdInput1_Click passes to reGVHight, the column uses PuBigImageHight; otherwise it is
    ''' 60.
    ''' </summary>
    Private Sub DataGridView1_Scroll(sender As Object, e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView1.Scroll
        If PubItemImageShow = True Then
            If DataGridView1.Location.Y = 55 Then
                DataGridView1.Columns(1).Width = PuBigImageHight
            Else
                DataGridView1.Columns(1).Width = 60
            End If

            ' load_pic_x works as a once-flag. The first scroll loads the images and increments
            ' it, and later scrolls skip loading until it is reset to 0 elsewhere.
            If load_pic_x = 0 Then
                ' Loading blocks the UI thread, so Refresh forces lblimg to paint before and after
                ' the load.
                Me.lblimg.Visible = True
                Me.lblimg.Refresh()
                grid_load_pic(Me.DataGridView1, mydt2, 1, 0, "C01")
                Me.lblimg.Visible = False
                Me.lblimg.Refresh()
                load_pic_x += 1
            End If
        End If
    End Sub
    Private Sub cmdZero_Click(sender As Object, e As EventArgs) Handles cmdZero.Click
        Dim F As New frmBOMPurchase1
        F.ShowDialog()
        F.Close()
        F.Dispose()
    End Sub

    ''' <summary>
    ''' The logo is switched to the order's ComboC09 value while printing and restored to
    ''' PuWarehouse afterwards, whether or not the dialog confirms. On confirmation the order is
    ''' reloaded and re-shown.
    ''' </summary>
    Private Sub subSendMail(Optional bolSendMail As Boolean = False)
        subLogoSet(Me.ComboC09.SelectedValue)
        Dim f As New frmBOMPrn
        f.Owner = Me
        If f.gHelp(TxtA01.Text) Then
            mycnStr = fun_FormSQL_formLoad(Me, TxtA01.Text, "A")
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd

            ' Fill runs without clearing mydt1 first. myRS is then moved to the row whose key is
            ' (order number, "A"), which requires a primary key on mydt1 for Rows.Find.
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            myRS.ResetBindings(False)
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {TxtA01.Text, "A"}))
            Call subShowData(True)

        End If
        subLogoSet(PuWarehouse)
    End Sub

    ''' <summary>
    ''' For each detail row, non-numeric values in column 9 and ColC04 are first set to 0. Then C03
    ''' and UnitQty go to fun_單位換算, and the P1 and P2 it returns are stored in PurQty and PurQtyMod.
    ''' </summary>
    Private Sub SubUnitPurToUnit()
        Dim P1 As String = "" 'Puchase 計量
        Dim P2 As String  '計量小數
        P1 = ""
        P2 = ""
        For ADM As Integer = 0 To mydt2.Rows.Count - 1
            If IsNumeric(mydt2.Rows(ADM).Item(9)) = False Then
                mydt2.Rows(ADM).Item(9) = 0
            End If
            If IsNumeric(mydt2.Rows(ADM).Item(ColC04)) = False Then
                mydt2.Rows(ADM).Item(ColC04) = 0
            End If

            fun_單位換算(mydt2.Rows(ADM).Item("C03"), mydt2.Rows(ADM).Item("UnitQty"), , , P1, P2)

            mydt2.Rows(ADM).Item("PurQty") = P1
            mydt2.Rows(ADM).Item("PurQtyMod") = P2
        Next
    End Sub

    ''' <summary>
    ''' Nothing happens without an order number, or when myDataFlag is 0 and there is no picture.
    ''' When myDataFlag is 0, the three slots are disabled and pointed at this order's files;
    ''' otherwise they are enabled for editing. After the dialog closes, PictureBox1 reloads the
    ''' first photo path.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As System.EventArgs) Handles PictureBox1.Click
        If TxtA01.Text = "" Then
            Exit Sub
        End If
        If myDataFlag = 0 And PictureBox1.Image Is Nothing Then
            Exit Sub
        End If

        If myDataFlag = 0 Then
            objPicBox.pic1.Enabled = False
            objPicBox.pic2.Enabled = False
            objPicBox.pic3.Enabled = False
            SetPicbox()
        Else
            objPicBox.pic1.Enabled = True
            objPicBox.pic2.Enabled = True
            objPicBox.pic3.Enabled = True
        End If
        objPicBox.Owner = Me
        objPicBox.ShowDialog()
        load_pic(prtxtPhoto, Me.PictureBox1, objPicBox.prtxtPhoto1)

    End Sub
    ''' <summary>
    ''' All four picture helpers act only when PuC772 is "A". They share the path scheme
    ''' Apppath\Image\BOM&lt;order&gt;-1 to -3, so an order with number X12 uses BOMX12-1, BOMX12-2
    ''' and BOMX12-3.
    ''' </summary>
    Private Sub ClearPicbox()
        If PuC772 = "A" Then
            objPicBox.prtxtPhoto1 = ""
            objPicBox.prtxtPhoto2 = ""
            objPicBox.prtxtPhoto3 = ""
        End If
    End Sub
    Private Sub ShowPicbox()
        If PuC772 = "A" Then
            load_pic(prtxtPhoto, Me.PictureBox1, Apppath & "\Image\BOM" & TxtA01.Text.Trim & "-1")
        End If
    End Sub
    Private Sub SetPicbox()
        If PuC772 = "A" Then
            objPicBox.prtxtPhoto1 = Apppath & "\Image\BOM" & TxtA01.Text.Trim & "-1"
            objPicBox.prtxtPhoto2 = Apppath & "\Image\BOM" & TxtA01.Text.Trim & "-2"
            objPicBox.prtxtPhoto3 = Apppath & "\Image\BOM" & TxtA01.Text.Trim & "-3"
        End If
    End Sub
    Private Sub SavePicBox()
        If PuC772 = "A" Then
            Try
                ' The three slots are saved in order. If one throws, the Catch skips the remaining
                ' saves and ClearPicbox.
                SavePic(objPicBox.pic1, objPicBox.prtxtPhoto1, Apppath & "\Image\BOM" & TxtA01.Text.Trim & "-1", "BOM" & TxtA01.Text.Trim & "-1")
                SavePic(objPicBox.pic2, objPicBox.prtxtPhoto2, Apppath & "\Image\BOM" & TxtA01.Text.Trim & "-2", "BOM" & TxtA01.Text.Trim & "-2")
                SavePic(objPicBox.pic3, objPicBox.prtxtPhoto3, Apppath & "\Image\BOM" & TxtA01.Text.Trim & "-3", "BOM" & TxtA01.Text.Trim & "-3")
                ' Clearing the paths after saving keeps them from carrying over to the next order.
                ClearPicbox()
            Catch ex As Exception
                ShowMsg(Me, ex, Err)
            End Try
        End If
    End Sub



    ''' <summary>
    ''' Memo editing is refused when myDataFlag is 1 or 2, or when no order is loaded.
    ''' </summary>
    Private Sub LKC05_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC05.LinkClicked

        If myDataFlag = 1 Or myDataFlag = 2 Then Return
        If TxtA01.Text.Trim = "" Then Return

        ' C05, C30 and C31 travel to the dialog as one "|"-joined string. For example, "a|b|c"
        ' comes back and splits into indexes 0 to 2, so the returned msg must still contain at
        ' least two "|".
        Dim msg As String = TxtC05.Text & "|" & TxtC30.Text & "|" & TxtC31.Text

        Dim f As New frmMessage1
        f.Owner = Me
        If CBool(f.gHelp(TxtA01.Text, msg, "TBB163")) Then
            TxtC05.Text = msg.Split("|")(0)
            TxtC30.Text = msg.Split("|")(1)
            TxtC31.Text = msg.Split("|")(2)
            ' The edited values are written to the current bound row, and the last-modifier label
            ' is refreshed.
            myRS.Current("C05") = TxtC05.Text
            myRS.Current("C30") = TxtC30.Text
            myRS.Current("C31") = TxtC31.Text
            LabEditEND.Text = fun_User最後修改者資訊(AdoConn1, "TBB163", TxtA01.Text.Trim)
        End If
    End Sub

    Private Sub cmdOD_Click(sender As Object, e As EventArgs) Handles cmdOD.Click
        Dim mySQL As String = ""
        Dim msg As String

        If frmPurchaseToPO.gHelp(mySQL) = False Then Exit Sub
        If mySQL.Trim = "" Then Exit Sub
        ' Strips N and quotes from the returned key list and splits it on commas. For example,
        ' N'A1',N'A2' becomes A1 and A2, and the first key selects the order to show.
        Dim MyStr0() As String = mySQL.Replace("N", "").Replace("'", "").Split(",")

        ' mydt1 is cleared before the fill so only the rows from this selection remain. MoveLast
        ' then positions on the last loaded row before the screen is refreshed.
        mydt1.Clear()
        mycnStr = fun_FormSQL_formLoad(Me, MyStr0(0), "A", , mySQL)
        AdoConn1.objCmd.CommandText = mycnStr
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt1)
        myRS.DataSource = mydt1

        ''把資料顯示在畫面上--------------------------------------
        myRS.MoveLast() ''讓指標指到集合中最後
        myRS.ResetBindings(False)
        Call subShowData(True)

    End Sub

    Private Sub TxtC01_TextChanged(sender As Object, e As EventArgs) Handles TxtC01.TextChanged

    End Sub
    ''' <summary>
    ''' For each row whose column 9 value exceeds its ColC06 value, the ColC06 cell is set to bold
    ''' 12-point Arial. Any exception ends the pass silently.
    ''' </summary>
    Private Sub sub_gridfontMax()
        Try
            Dim gridfont As String = "Arial"
            For i As Integer = 0 To DataGridView1.RowCount - 1
                '數量對總數。
                Dim the_font_bold As Boolean = False
                If DEC_X(DataGridView1.Rows(i).Cells(9).Value & "") > DEC_X(DataGridView1.Rows(i).Cells(ColC06).Value & "") Then
                    DataGridView1.Rows(i).Cells(ColC06).Style.Font = New Font(gridfont, 12, FontStyle.Bold, GraphicsUnit.Point, 0)
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The bold-marking pass runs from the BackgroundWorker's DoWork.
    ''' </summary>
    Private Sub BackgroundWorkerBKCk_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerBKCk.DoWork
        sub_gridfontMax()
    End Sub

    ''' <summary>
    ''' Tag flips between "A" and "B" on each change, and the caption follows it: after the flip,
    ''' "B" shows 商品代碼 and "A" shows 商品條碼. A Tag other than "A", including an empty one, takes the
    ''' Else branch and becomes "A".
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged_1(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Tag = "A" Then
            CheckBox2.Tag = "B"
            CheckBox2.Text = fw("商品代碼")
        Else
            CheckBox2.Tag = "A"
            CheckBox2.Text = fw("商品條碼")
        End If
    End Sub
    ''' <summary>
    ''' Runs after every data binding, so the Flag column is turned back into buttons each time the
    ''' grid is rebound.
    ''' </summary>
    Private Sub DataGridView1_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        '轉換成按鈕
        dg_type_to_btn(DataGridView1, "Flag", True)
        '請於dataload 期間使用,不然就變唯讀模式()
        Dim imaxlog As Integer = 0
        imaxlog = DataGridView1.RowCount

    End Sub
    ''' <summary>
    ''' frmBOMInput1 collects import rows into muDt3, together with a currency and a department. On
    ''' confirmation the form is disabled and the grid hidden while a new order is created and
    ''' filled. Finally re-enables both even when the import fails.
    ''' </summary>
    Private Sub cmdInput1_Click(sender As System.Object, e As System.EventArgs) Handles cmdInput1.Click
        Dim bsErr() As String = Nothing
        Dim C09 As String = "" '幣別代號TBA004
        Dim C32 As String = "" '部門代號TBA003
        Dim Checked As Boolean = False
        Dim muDt3 As New DataTable
        C09 = ComboC09.SelectedValue
        C32 = ComboC32.SelectedValue
        Dim f As New frmBOMInput1
        f.Owner = Me
        Checked = f.gHelp(bsErr, muDt3, C09, C32)
        f.Close()
        f.Dispose()
        If Checked = True Then
            Me.Enabled = False
            DataGridView1.Visible = False

            Try
                ' cmdAdd_Click runs first so the imported rows land in a new order. The combos are
                ' set afterwards so the dialog's choices are what remain, and they are then
                ' locked.
                cmdAdd_Click(cmdAdd, System.EventArgs.Empty)
                SaleCodeAdd_Bom_Import(muDt3)

                ComboC09.SelectedValue = C09
                ComboC09.Enabled = False  '幣別代號,只顯示不可修改
                ComboC32.SelectedValue = C32
                ComboC32.Enabled = False  '部門代號,只顯示不可修改
                reGVHight(DataGridView1, PuBigImageHight, 55, 3)
                getGVHeadSum(DataGridView1, mydt2, True, 2, 3, 9, False, Nothing, False)
            Catch ex As Exception
                ' Shows Err.Description, which the VB Err object takes from the caught exception.
                MsgBox_fw(Err.Description)
            Finally
                DataGridView1.Visible = True
                DataGridView1.Refresh()
                Me.Enabled = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' With bolbtn True, every row's C01Name cell is replaced by a button cell unless the column's
    ''' template is already a button cell. Errors, such as a missing column, are ignored, and with
    ''' bolbtn False nothing changes.
    ''' </summary>
    Private Sub pri_dg_type_btn(ByRef dg As DataGridView, Optional ByVal bolbtn As Boolean = True)

        For i As Integer = 0 To dg.Rows.Count - 1

            Dim dgr As DataGridViewRow = dg.Rows(i)

            If bolbtn Then
                Try
                    If dg.Columns("C01Name").CellType.Name <> "DataGridViewButtonCell" Then
                        dg("C01Name", i) = New DataGridViewButtonCell()
                    End If
                Catch ex As Exception

                End Try
            End If

        Next

    End Sub

    ''' <summary>
    ''' Double-click runs the supplier search only when puC9001 is not "A"; TxtC02_Click covers the
    ''' "A" case with the same query. Only TBA006 rows with C19='A' are listed. Cancelling clears
    ''' both the code and the name.
    ''' </summary>
    Private Sub TxtC02_DoubleClick(sender As Object, e As EventArgs) Handles TxtC02.DoubleClick
        If TxtC02.ReadOnly = True Then Exit Sub
        If puC9001 = "A" Then Exit Sub
        Dim title() As String = Nothing  'title[0] 不用使用 ,此欄位要產生別名用 
        Dim width() As Double = Nothing
        Dim str() As String = Nothing
        Dim Str2() As String = Nothing
        Dim myTitle As String = ""
        Dim strSQL As String = ""

        myTitle = MBastIn.LanguageText("1298", "")

        ReDim title(3)
        ReDim width(3)

        ReDim str(3)
        ReDim Str2(3)


        title(1) = fw("代碼")
        width(1) = 1
        title(2) = fw("名稱")
        width(2) = 1
        title(3) = fw("簡稱")
        width(3) = 1

        strSQL = " Select  a.A01,a.C01,a.C02 "
        strSQL = strSQL & " From TBA006 a Where 1=1  and a.C19='A' "
        strSQL = strSQL & " order by a.A01  "

        If frmSupplierQuest.gHelp(myTitle, strSQL, title, width, str, Str2, "A") = True Then
            ' str(1) holds the chosen code (A01) and str(3) the short name (C02), matching the
            ' title slots; slot 0 is unused.
            TxtC02.Text = str(1)
            LKC02.Text = str(3)
        Else
            TxtC02.Text = ""
            LKC02.Text = ""
        End If
    End Sub

    Private Sub TxtC02_Click(sender As Object, e As EventArgs) Handles TxtC02.Click
        If TxtC02.ReadOnly = True Then Exit Sub
        If puC9001 <> "A" Then Exit Sub

        Dim title() As String = Nothing  'title[0] 不用使用 ,此欄位要產生別名用 
        Dim width() As Double = Nothing
        Dim str() As String = Nothing
        Dim Str2() As String = Nothing
        Dim myTitle As String = ""
        Dim strSQL As String = ""

        myTitle = MBastIn.LanguageText("1298", "")

        ReDim title(3)
        ReDim width(3)

        ReDim str(3)
        ReDim Str2(3)


        title(1) = fw("代碼")
        width(1) = 1
        title(2) = fw("名稱")
        width(2) = 1
        title(3) = fw("簡稱")
        width(3) = 1

        strSQL = " Select  a.A01,a.C01,a.C02 "
        strSQL = strSQL & " From TBA006 a Where 1=1  and a.C19='A' "
        strSQL = strSQL & " order by a.A01  "
        If frmSupplierQuest.gHelp(myTitle, strSQL, title, width, str, Str2, "A") = True Then
            TxtC02.Text = str(1)
            LKC02.Text = str(3)
        Else
            TxtC02.Text = ""
            LKC02.Text = ""
        End If
    End Sub
    Private Sub TxtC02_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtC02.KeyPress
        ' Enter (character code 13) triggers a direct lookup of the typed keyword.
        If Asc(e.KeyChar) = 13 Then
            getC02Data(TxtC02.Text.Trim)
        End If
    End Sub
    ''' <summary>
    ''' Matches the keyword against A01, C01 or C02 through Ft_Like conditions joined by or, and
    ''' takes one row. There is no order by, so the database decides which match is returned. With
    ''' no match only LKC02 is cleared, and the typed text stays.
    ''' </summary>
    Private Sub getC02Data(ByVal strKW As String)
        Dim dt As New DataTable
        Dim Sql As String = ""
        Sql = "select top 1 a.A01,a.C02 from  TBA006 a " & " where "
        Sql = Sql & Ft_Like("", "a.A01", strKW)
        Sql = Sql & Ft_Like("or", "a.C01", strKW)
        Sql = Sql & Ft_Like("or", "a.C02", strKW)

        If Fun_GetData(AdoConn1, Sql, dt) Then
            If dt Is Nothing = False Then
                If dt.Rows.Count > 0 Then
                    TxtC02.Text = dt.Rows(0).Item(0).ToString
                    LKC02.Text = dt.Rows(0).Item(1).ToString
                Else
                    LKC02.Text = ""
                End If
            End If
        End If
    End Sub
    Private Sub LKC02_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LKC02.LinkClicked
        Dim f As New frmSupplier
        f.Owner = Me
        f.ShowDialog()
    End Sub

    Private Sub LinkLab廠商加工費用_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLab廠商加工費用.LinkClicked
        Dim f As New frmPayment
        ' The link's Tag is passed in both key positions, and the form is closed after gHelp
        ' returns.
        f.gHelp(LinkLab廠商加工費用.Tag, False, LinkLab廠商加工費用.Tag, False)
        f.Close()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles cmdout.Click
        ' Each toolbar dialog is shown modally, then closed and disposed, since ShowDialog does
        ' not dispose it.
        Dim f As New frmBOMMaterialOut
        f.ShowDialog()
        f.Close()
        f.Dispose()

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles cmdin.Click
        Dim f As New frmBOMItemReceived
        f.ShowDialog()
        f.Close()
        f.Dispose()
    End Sub

    Private Sub LabType_Click(sender As Object, e As EventArgs) Handles LabType.Click

    End Sub

    ''' <summary>
    ''' A header click on column 0 shows a hint. For the account columns, selection happens only
    ''' when myDataFlag is not 0 and puC9001 is "A". PuC836 "B" picks from frmACCodeSelect; other
    ''' values search the accounting file with an empty filter.
    ''' </summary>
    Private Sub DataGridView2_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        Dim myy = e.ColumnIndex
        Select Case myy
            Case Is = 0
                If e.RowIndex < 0 Then
                    MsgBox_fw("【項目代碼】任意列點擊2下，即可選擇其他支出的折抵項目。")
                    Exit Sub
                End If
            Case Is = G2ColSC01, G2ColC01
                If myDataFlag <> 0 Then
                    If e.RowIndex < 0 Then Exit Sub
                    Dim myACS2() As String = Nothing
                    If puC9001 <> "A" Then Exit Sub
                    If PuC836 = "B" Then
                        'SC 傳票分錄設定檔006 科目代號
                        If frmACCodeSelect.gHelp(myACS2, "0") Then
                            SaleCodeAdd_整批收款用(myACS2)
                        End If
                    Else
                        '搜尋會計檔
                        If frmACCodeSEL2.gHelp(myACS2, "") Then
                            SaleCodeAdd_整批收款用_會計(myACS2)
                        End If
                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' The double-click mirrors the click handler for the opposite puC9001 case, and it passes "11"
    ''' to frmACCodeSEL2. On every double-click of a data row while myDataFlag is not 0, it ends by
    ''' recoloring the SC01 column.
    ''' </summary>
    Private Sub DataGridView2_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        If myDataFlag = 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        Dim myACS2() As String = Nothing
        Dim myy = e.ColumnIndex
        Select Case myy
            Case Is = G2ColSC01, G2ColC01
                If puC9001 <> "A" Then   '檢視模式
                    If PuC836 = "B" Then
                        'SC 傳票分錄設定檔006 科目代號
                        If frmACCodeSelect.gHelp(myACS2, "0") Then
                            SaleCodeAdd_整批收款用(myACS2)
                        End If
                    Else
                        '搜尋會計檔
                        If frmACCodeSEL2.gHelp(myACS2, "11") Then
                            SaleCodeAdd_整批收款用_會計(myACS2)
                        End If
                    End If
                End If
        End Select

        grid_chcolor(DataGridView2, "SC01")
    End Sub
#End Region


End Class
