' Code-behind for the receipt form: it tracks field edits, manages the three photo slots, opens
' helper dialogs and refreshes the form from their results. Most actions run only when myDataFlag
' is neither 1 nor 2, and they key everything off the receipt number in TxtA01. The photo helpers
' act only when PuC261 is "A", and they share objPicBox and the path pattern
' Apppath\Image\Received<A01>-n. Lookups for deposits and cost sharing store comma-joined keys in
' link Tags, which the click handlers pass on to other forms. After those forms close, the
' handlers re-run the lookups.
Option Strict Off
Option Explicit On
Imports DorroVia.Fun_App3
Imports DorroVia.Fun_App10
Imports DorroVia.Fun_AppTooL
Imports DorroVia.Fun_Days
Imports DorroVia.Fun_frmAuto
Partial Public Class frmItemReceived
    Inherits System.Windows.Forms.Form

    '進貨單

    Private Function get_EditFlag(ByRef refeditFlag As String) As Boolean
        ' Resetting the out-text and result first means an exception leaves the function returning
        ' False, with whatever text had been appended so far.
        refeditFlag = ""
        get_EditFlag = False
        Try
            ' With no baseline rows or no current position (-1), nothing is compared and the
            ' function returns True with an empty description.
            If mydtdiff.Rows.Count > 0 AndAlso myRS.Position >= 0 Then
                ' mydtdiff is the copy taken at load time, so each check compares the saved value
                ' at the binding position with what the user has now typed.
                If Trim(mydtdiff.Rows(myRS.Position).Item("C11")) <> TxtC11.Text Then
                    refeditFlag &= String.Format(" 進貨人員:{0}(原始:{1})", TxtC11.Text, Trim(mydtdiff.Rows(myRS.Position).Item("C11")))
                End If
                ' Numeric fields are compared through DEC_X rather than as text, and each
                ' difference is reported through FormatRound, as in " label:new(原始:old)".
                If DEC_X(mydtdiff.Rows(myRS.Position).Item("C04")) <> DEC_X(TxtC04.Text) Then
                    refeditFlag &= String.Format(" 商品金額:{0}(原始:{1})", FormatRound(TxtC04.Text, False, False), FormatRound(mydtdiff.Rows(myRS.Position).Item("C04"), False, False))
                End If
                If DEC_X(mydtdiff.Rows(myRS.Position).Item("C25")) <> DEC_X(TxtC25.Text) Then
                    refeditFlag &= String.Format(" 四捨五入差額:{0}(原始:{1})", FormatRound(TxtC25.Text, False, False), FormatRound(mydtdiff.Rows(myRS.Position).Item("C25"), False, False))
                End If
                If DEC_X(mydtdiff.Rows(myRS.Position).Item("C12")) <> DEC_X(TxtC12.Text) Then
                    refeditFlag &= String.Format(" 四捨五入差額:{0}(原始:{1})", FormatRound(TxtC12.Text, False, False), FormatRound(mydtdiff.Rows(myRS.Position).Item("C12"), False, False))
                End If
            End If
            Return True
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Blanking the three paths keeps the next record from reusing the photos of this one.
    ''' </summary>
    Private Sub ClearPicbox()
        If PuC261 = "A" Then
            objPicBox.prtxtPhoto1 = ""
            objPicBox.prtxtPhoto2 = ""
            objPicBox.prtxtPhoto3 = ""
        End If
    End Sub

    Private Sub ShowPicbox()
        If PuC261 = "A" Then
            ' Only slot 1 is previewed on the form; slots 2 and 3 are seen only in the photo
            ' dialog.
            load_pic(prtxtPhoto, PictureBox1, Apppath & "\Image\Received" & TxtA01.Text.Trim & "-1")
        End If
    End Sub

    Private Sub SetPicbox()
        If PuC261 = "A" Then
            ' The paths are built from the trimmed receipt number without a file extension, so
            ' each receipt owns exactly three fixed slot names.
            objPicBox.prtxtPhoto1 = Apppath & "\Image\Received" & TxtA01.Text.Trim & "-1"
            objPicBox.prtxtPhoto2 = Apppath & "\Image\Received" & TxtA01.Text.Trim & "-2"
            objPicBox.prtxtPhoto3 = Apppath & "\Image\Received" & TxtA01.Text.Trim & "-3"
        End If
    End Sub


    Private Sub LinkLabel2_LinkClicked_2(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' The batch dialog is blocked while myDataFlag is 1 or 2.
        If Not (myDataFlag = 1 Or myDataFlag = 2) Then

            Dim objfrm As New frmItemReceivedBatch
            objfrm.ShowDialog()
            objfrm.Close()
            objfrm.Dispose()

            If TxtA01.Text.Trim <> "" Then
                ' After the batch dialog the master query mycnStr is run again, so rows it added
                ' or changed appear in mydt1.
                AdoConn1.objCmd.CommandText = mycnStr
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(mydt1)
                mydtdiff.Clear()
                ' The baseline is re-copied so get_EditFlag compares against the reloaded data and
                ' not the older values.
                mydtdiff = mydt1.Copy()
                myRS.DataSource = mydt1
                myRS.ResetBindings(False)
                ' Find uses the table's two-part key (receipt number, ComboA02 value); if no row
                ' matches, IndexOf yields -1 and the binding has no current row.
                myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {TxtA01.Text, ComboA02.SelectedValue}))
                subShowData(True, False)
            End If

        End If
    End Sub

    Private Sub SavePicBox()
        If PuC261 = "A" Then
            Try
                ' Each slot is saved from its picture control, using its current path, to the
                ' fixed target path and name. Afterwards the paths are cleared, so a failure in
                ' any slot skips ClearPicbox.
                SavePic(objPicBox.pic1, objPicBox.prtxtPhoto1, Apppath & "\Image\Received" & TxtA01.Text.Trim & "-1", "Received" & TxtA01.Text.Trim & "-1")
                SavePic(objPicBox.pic2, objPicBox.prtxtPhoto2, Apppath & "\Image\Received" & TxtA01.Text.Trim & "-2", "Received" & TxtA01.Text.Trim & "-2")
                SavePic(objPicBox.pic3, objPicBox.prtxtPhoto3, Apppath & "\Image\Received" & TxtA01.Text.Trim & "-3", "Received" & TxtA01.Text.Trim & "-3")
                ClearPicbox()
            Catch ex As Exception
                ShowMsg(Me, ex, Err, "", False)
            End Try
        End If
    End Sub

    Private Sub LinkLabelC36_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelC36.LinkClicked
        MsgBox(fw("若您想將【外加稅額】，" & vbCrLf2 & _
               "分攤到每個商品的平均成本，" & vbCrLf2 & _
               "降低毛利，可將此處打勾"))
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' The timer is disabled before anything else, so this start-up work runs only once per
        ' opening.
        Timer2.Enabled = False
        If Not Me.Owner Is Nothing Then
            ' The import runs only when the owner form is named frmPurchase.
            If Me.Owner.Name = "frmPurchase" Then
                Dim FlagOK As Boolean = False '傳送與接受資料
                Dim s1 As String = ""
                Dim s2 As String = ""

                ' In mode 0 a new record is started first, and the purchase location is preset so
                ' the dialog filters by it.
                If myDataFlag = 0 Then
                    add1()
                    ComboC18.SelectedValue = my_s採購據點
                End If
                Dim objfrm As New frmItemRecPur
                objfrm.Owner = Me
                ' gHelp1 fills mydt2 with the checked lines and returns two header values through
                ' s1 and s2; False means nothing was checked and the form is left as it was.
                FlagOK = objfrm.gHelp1(mydt2, TxtC02.Text, LKC02.Text, ComboC18.SelectedValue & "", s1, s2, my_s採購單號, my_s採購日期)
                objfrm.Close()
                objfrm.Dispose()
                If FlagOK Then '有勾選
                    With DataGridView1
                        If PubItemImageShow Then
                            .Columns(ColImage).Visible = True
                            ' A grid positioned at Y=55 is in the enlarged layout, so the image
                            ' column takes PuBigImageHight; otherwise it is 60 wide.
                            If Me.DataGridView1.Location.Y = 55 Then
                                .Columns(ColImage).Width = PuBigImageHight
                            Else
                                .Columns(ColImage).Width = 60
                            End If
                            ' This assumes grid row i shows mydt2 row i. Each item image is read
                            ' as Apppath\Image\Item<C01>, with a resource placeholder when the
                            ' file is absent.
                            For i As Integer = 0 To mydt2.Rows.Count - 1
                                Dim filePatString = Apppath & "\Image\Item" & mydt2.Rows(i).Item("C01")
                                If My.Computer.FileSystem.FileExists(filePatString) Then
                                    Dim fs As Byte() = My.Computer.FileSystem.ReadAllBytes(filePatString) '讀取圖片
                                    Dim stream As New IO.MemoryStream(fs)
                                    DataGridView1.Rows(i).Cells(ColImage).Value = Image.FromStream(stream)
                                Else
                                    DataGridView1.Rows(i).Cells(ColImage).Value = My.Resources.NotImages

                                End If
                            Next
                        End If
                    End With
                    ' Header totals are recalculated before clstable and the first-cell focus
                    ' call, and the money totals come last so they reflect the imported lines.
                    Call getGVHeadSum(DataGridView1, mydt2, True, ColC01, ColC01Name, ColC04, False, Nothing, False)


                    clstable(mydt2, "C01")
                    Call set_salegrid_first_into(DataGridView1, "C01Name")

                    TxtC02.Text = s1 & ""
                    LKC02.Text = s2 & ""

                    SamMoney(prosum, allsum)
                End If
            End If
        End If

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If TxtA01.Text <> "" Then
            ' In mode 0 with no photo loaded there is nothing to view, so the click is ignored.
            If myDataFlag = 0 And PictureBox1.Image Is Nothing Then

            Else
                ' Mode 0 opens the dialog read-only on the receipt's fixed paths. Other modes
                ' enable the slots for editing and keep whatever paths objPicBox already holds.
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
                ' The form's preview is reloaded from slot 1 after the dialog closes, so it shows
                ' any replacement.
                load_pic(prtxtPhoto, PictureBox1, objPicBox.prtxtPhoto1)
            End If

        End If
    End Sub


    Private Sub LinkLabC23_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabC23.LinkClicked
        If Not (myDataFlag = 1 Or myDataFlag = 2) Then
            If TxtA01.Text.Trim <> "" Then
                Try
                    Dim s As String = TxtC23.Text
                    Dim objfrm As New frmItemReceivedInv
                    objfrm.Owner = Me
                    ' gHelp edits s in place and returns True only when the value should be kept.
                    ' It is then written both to the bound row and to the text box, and the
                    ' last-editor label is refreshed under code "7".
                    If objfrm.gHelp(TxtA01.Text, s) Then
                        myRS.Current("C23") = s
                        TxtC23.Text = s
                        LabEditEND.Text = fun_User最後修改者資訊(AdoConn1, "7", TxtA01.Text.Trim, "")
                    End If
                    objfrm.Close()
                    objfrm.Dispose()
                Catch ex As Exception

                End Try

            End If
        End If
    End Sub

    Private Sub CprnLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CprnLabel.Click
        ' Printing needs at least one detail line.
        If mydt2.Rows.Count >= 1 Then
            If TxtA01.Text <> "" Then
                ' With a receipt number, labels are printed straight from the grid data: item C01,
                ' name C01Name and quantity C04 for the selected location.
                pri_datatable_item_itemname_qty(mydt2, "C01", "C01Name", "C04", ComboC18.SelectedValue & "")
            Else
                Dim objfrmLabel As New frmLabel
                objfrmLabel.gHelp1(Trim(TxtA01.Text))
                objfrmLabel.Close()
                objfrmLabel.Dispose()
            End If
        End If
    End Sub

    Private Sub cmdInput1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInput1.Click
        Dim MyTBB006T() As String = Nothing

        Dim s據點 As String = ""
        Dim FlagOK As Boolean = False
        Dim dt2 As New DataTable

        Dim objfrm As New frmItemReceivedInput
        objfrm.Owner = Me
        ' The input dialog returns the rows to import in dt2 and the location in s據點; MyTBB006T is
        ' passed but not used afterwards.
        FlagOK = objfrm.gHelp(MyTBB006T, dt2, s據點)
        objfrm.Close()
        objfrm.Dispose()

        If FlagOK Then '有勾選
            ' The form is disabled and the grid hidden during the bulk import to stop user input
            ' and row-by-row repainting.
            Me.Enabled = False
            DataGridView1.Visible = False
            Try
                ' A new record is started through the Add button handler before the lines are
                ' imported, then the location is fixed and locked to the one chosen in the dialog.
                cmdAdd_Click(cmdAdd, System.EventArgs.Empty)

                SaleCodeAdd_ImRe_Import(dt2)

                ComboC18.SelectedValue = s據點
                ComboC18.Enabled = False
                reGVHight(DataGridView1, PuBigImageHight, 55, ColC01Name)
                getGVHeadSum(DataGridView1, mydt2, True, ColC01, ColC01Name, ColC04, False, Nothing, False)

            Catch ex As Exception
                MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
                ' Exit Sub still runs the Finally block, so the grid and form are restored on
                ' failure too.
                Exit Sub
            Finally
                DataGridView1.Visible = True
                DataGridView1.Refresh()
                Me.Enabled = True
            End Try

        End If
    End Sub

    Private Sub Linksummons_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Linksummons.LinkClicked
        ' The Tag holds the key that is passed to frmSummons; an empty Tag means there is nothing
        ' to open.
        If Linksummons.Tag <> "" Then
            Dim objfrm As New frmSummons
            objfrm.gHelp(Linksummons.Tag, "", "")
            objfrm.Close()
            objfrm.Dispose()
        End If
    End Sub

    Private Sub sub_進貨訂金支付()
        Dim sql As String = ""
        Dim mydt As New DataTable
        Dim ref As String = ""

        ' The link is reset to hidden with the "unpaid" text first, so a failed query leaves no
        ' stale state from the previous record.
        LinkLab採購訂金.Visible = False
        LinkLab採購訂金.Tag = ""
        LinkLab採購訂金.Text = fw("訂金未付") '訂金支付

        Try
            sql = " select a.A01,a.C01,b.C25,b.C29 from TBB014Dep a"
            sql &= " inner join TBB022 b on a.C01=b.A01"
            sql &= String.Format(" where a.A01={0}", SqlInsert(TxtA01.Text, False))
            ' Only linked deposit records whose C25 still exceeds C29 count, meaning a balance
            ' remains.
            sql &= " and (b.C25-b.C29)>0"
            mydt = AdoConn1.GetDataTable(AdoConn1, sql, ref)
            If mydt.Rows.Count > 0 Then
                LinkLab採購訂金.Visible = True
                Dim TagString As String = ""
                ' The Tag collects each C01 through SqlInsert, joined by commas, so the purchase
                ' form gets every linked key in one value.
                For i As Integer = 0 To mydt.Rows.Count - 1
                    If TagString.Trim = "" Then
                        TagString &= String.Format("{0}", SqlInsert(mydt.Rows(i).Item("C01"), False))
                    Else
                        TagString &= String.Format(",{0}", SqlInsert(mydt.Rows(i).Item("C01"), False))
                    End If

                    LinkLab採購訂金.Tag = TagString

                    ' Any row with a non-zero C29 means the deposit has been partly paid, so the
                    ' text changes to "not fully paid" and stays that way.
                    If CDBL_X(mydt.Rows(i).Item("C29")) <> 0 Then
                        LinkLab採購訂金.Text = fw("訂金未付完")
                    End If
                Next
            Else
                LinkLab採購訂金.Visible = False
                LinkLab採購訂金.Tag = ""
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub sub_進貨費用分攤_非進貨商()
        Dim sql As String = ""
        Dim mydt As New DataTable
        Dim ref As String = ""

        LinkLab非廠費用分攤.Visible = False
        LinkLab非廠費用分攤.Tag = ""
        ' The lookup is skipped when PuC836 is "B", which leaves the link hidden with an empty
        ' Tag.
        If PuC836 <> "B" Then
            Try
                sql = " select a.A01,a.C01 from TBB014T a"
                sql &= String.Format(" where a.A01={0}", SqlInsert(TxtA01.Text, False))
                mydt = AdoConn1.GetDataTable(AdoConn1, sql, ref)
                If mydt.Rows.Count > 0 Then
                    Dim TagString As String = ""
                    For i As Integer = 0 To mydt.Rows.Count - 1
                        If TagString.Trim = "" Then
                            TagString &= String.Format("{0}", SqlInsert(mydt.Rows(i).Item("C01"), False))
                        Else
                            TagString &= String.Format(",{0}", SqlInsert(mydt.Rows(i).Item("C01"), False))
                        End If

                        LinkLab非廠費用分攤.Tag = TagString

                    Next
                Else
                    LinkLab非廠費用分攤.Visible = False
                    LinkLab非廠費用分攤.Tag = ""
                End If
            Catch ex As Exception
            End Try

        End If
    End Sub

    Private Sub LinkLab採購訂金_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLab採購訂金.LinkClicked


        Dim objfrm As New frmPurchase
        objfrm.gHelp(LinkLab採購訂金.Tag, False, LinkLab採購訂金.Tag)
        objfrm.Close()
        objfrm.Dispose()

        ' The deposit state is re-read after the purchase form closes, since a payment there may
        ' change the balance.
        sub_進貨訂金支付()

    End Sub

    Private Sub SamMoney()
        TxtC12.Text = "0"
        ' C12 is the sum of SC02 over the rows of mydt3 whose C01 is non-blank. For example, rows
        ' with SC02 100 and 50.5, plus a blank-C01 row of 30, give 150.5.
        For Each Row As DataRow In mydt3.Rows
            If Trim(Row("C01") & "") <> "" Then
                ' The running total is converted back from the formatted text on every row, so
                ' each step is rounded by FormatRound.
                TxtC12.Text = FormatRound(Convert.ToDecimal(TxtC12.Text) + Convert.ToDecimal(Row("SC02")), False, False)
            End If
        Next
    End Sub

    Private Sub LinkLab非廠費用分攤_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabC34.LinkClicked
        Dim mySb As New System.Text.StringBuilder
        Try

            Dim objfrm As New frmOtherData
            ' A read-only TxtC01 means view mode: the cost dialog opens read-only, and only when
            ' there are cost rows. In edit mode it is always editable, and the C34 total is
            ' recalculated after it closes.
            If TxtC01.ReadOnly Then
                If mydtTBB014T.Rows.Count > 0 Then
                    objfrm.gHelp(mydtTBB014T, TxtA01.Text, ComboC18.SelectedValue & "", True)
                    objfrm.Close()
                    objfrm.Dispose()
                End If
            Else
                objfrm.gHelp(mydtTBB014T, TxtA01.Text, ComboC18.SelectedValue & "", False)
                objfrm.Close()
                objfrm.Dispose()
                SamMoney_C34()
            End If

        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
            Exit Sub
        End Try
    End Sub

    Private Sub LinkLab非廠費用分攤_LinkClicked_1(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLab非廠費用分攤.LinkClicked
        Dim objfrmPayment As New frmPayment
        objfrmPayment.gHelp(LinkLab非廠費用分攤.Tag, False, LinkLab非廠費用分攤.Tag, False)
        objfrmPayment.Close()
        objfrmPayment.Dispose()

        ' The payment form may change the cost records, so the lookup runs again to rebuild the
        ' Tag.
        sub_進貨費用分攤_非進貨商()

    End Sub

    Private Sub sub_攤入平均成本_VS()
        ' When TxtC13 is hidden, the checkbox and its help link keep their current visibility;
        ' otherwise they show only for a positive TxtC13.
        If TxtC13.Visible Then
            If CDBL_X(TxtC13.Text) > 0 Then
                ckC36.Visible = True
                LinkLabelC36.Visible = True
            Else
                ckC36.Visible = False
                LinkLabelC36.Visible = False
            End If
        End If
    End Sub

    Private Function pri_One_Edit_In(ByRef referrmsg As String) As Boolean
        Dim sql As String = ""
        Dim s廠商 As String = ""
        Dim ref As String = ""

        referrmsg = ""
        Try
            sql = " select C18 from TBB014"
            sql &= String.Format(" where A01={0}", SqlInsert(TxtA01.Text, False))
            ' The vendor is read from the saved header and not from the form, so the check uses
            ' the stored C18.
            s廠商 = AdoConn1.GetData(AdoConn1, sql, False)
            Dim mydt As New DataTable
            ' This selects the receipt's lines whose item joins a TBB005 row for that vendor with
            ' C01=0.
            sql = " select b.A01,b.C01 from (TBB015 b "
            sql &= String.Format(" inner join (select A01,C01 from TBB005 where A03={0}) c on b.C01=c.A01)", SqlInsert(s廠商, False))
            sql &= " where c.C01=0"
            sql &= String.Format(" and b.A01={0}", SqlInsert(TxtA01.Text, False))
            mydt = AdoConn1.GetDataTable(AdoConn1, sql, ref)
            For i As Integer = 0 To mydt.Rows.Count - 1
                sql = " select A01 from TBB015"
                sql &= String.Format(" where C01={0}", SqlInsert(mydt.Rows(i).Item("C01") & "", False))
                sql &= String.Format(" and A01<>{0}", SqlInsert(TxtA01.Text, False))
                ' A blank result means no other receipt uses the item, and only then is its TBA011
                ' C35 set to a fixed date literal. Each update runs as soon as its check passes.
                If AdoConn1.GetData(AdoConn1, sql, False).Trim = "" Then '第二筆無資料
                    sql = " update TBA011 set C35='2000/01/01' "
                    sql &= String.Format(" where A01={0}", SqlInsert(mydt.Rows(i).Item("C01") & "", False))
                    AdoConn1.objCmd.CommandText = sql
                    AdoConn1.objCmd.ExecuteNonQuery()
                End If
            Next

        Catch ex As Exception
            ' The caller gets the error text from the last GetDataTable call, and not the
            ' exception message, together with False.
            referrmsg = ref
            Return False
        End Try
        Return True
    End Function


End Class
