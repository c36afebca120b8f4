' Looks up a customer, either by ID or by resolving a card number first, reads one TBA037 row and
' spreads it over the quotation header, the summary labels and the PPC61 flag. PPC61 set here is
' later read by custax to choose between the calculated tax split and no tax. Most amount-box
' handlers normalise their text and then call SamMoney, so edits, discount dialogs and item
' additions all end in that routine. The service grid and item grid share their row tables mydt2
' and mydt3 with the add-item, tax and tooltip code.
Imports DorroVia.Fun_Days, DorroVia.Fun_App, DorroVia.Fun_App2, DorroVia.Fun_App3, DorroVia.Fun_App4, DorroVia.Fun_App5, DorroVia.Fun_App6, DorroVia.Fun_App7, DorroVia.Fun_App8, DorroVia.Fun_App9, DorroVia.Fun_App10
Imports DorroVia.Fun_AppSale
Imports ZLMSSDK
Imports Aspose.Pdf
Imports DorroVia.Fun_Inv


Partial Public Class frmQuotation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the TBA037 row whose A01 equals byCustomerID and copies it to the form. The two ByRef
    ''' strings receive C57 and C65 only when a row is found; otherwise they keep the caller's
    ''' values. cShow decides whether the twelve header boxes are overwritten, while txtPS, txtPS1,
    ''' TxtC24, TxtC04 and PPC61 are set on every found row.
    ''' </summary>
    Private Sub DailyDaleGetCustomerData(byCustomerID As String, Optional ByVal cShow As Boolean = False, Optional ByRef optref_物流方式 As String = "", Optional ByRef optref_付款方式 As String = "")

        Dim mySQL As String
        Dim mydt6 As New DataTable
        Dim myL As String = ""
        Dim myL1 As String = ""
        Dim ToolTipMsg2 As String = ""


        ' Paired with sub_FormLoadMose(False) in the Finally block, so the state set here is reset
        ' even when the query or a field read throws.
        sub_FormLoadMose(True)
        Try
            ' The select passes Ft_IIF the test rtrim(C08)='' with C09 and C08, and names the
            ' result C08, so later reads of "C08" get that expression rather than the raw column.
            mySQL = "select C01,C02,C07," & Ft_IIF("rtrim(C08)=''", "C09", "C08") & " as C08,C14,C15,C24,"
            mySQL = mySQL & "C31,C36,C37,C38,C39," & Ft_IIF_Isnull("C20", "''") & " as C20," & Ft_IIF_Isnull("C40", "''") & " as C40," & Ft_IIF_Isnull("C41", "''") & " as C41," & Ft_IIF_Isnull("C42", "''") & " as C42,"
            mySQL = mySQL & "C43,C44,C19,C57,C61,C65"
            mySQL = mySQL & " from TBA037 "
            mySQL = mySQL & " Where A01={0}"
            ' The ID goes into the {0} slot through SqlInsert instead of being concatenated into
            ' the text.
            mySQL = String.Format(mySQL, SqlInsert(byCustomerID, False))

            AdoConn1.objCmd.CommandText = mySQL
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt6)

            ' With no matching row, PPC61 becomes "B" and the notes are cleared; TxtC04L is also
            ' blanked further down because myL and myL1 stay empty.
            If mydt6.Rows.Count <= 0 Then
                Me.TxtC04L1.Text = ""
                Me.txtPS.Text = ""
                Me.txtPS1.Text = ""
                PPC61 = "B"
            Else


                optref_付款方式 = Fun_App10.Trim((mydt6.Rows(0)("C57") & ""))
                optref_物流方式 = Fun_App10.Trim((mydt6.Rows(0)("C65") & ""))

                If cShow = True Then
                    Me.TxtC49.Text = Fun_App10.Trim((mydt6.Rows(0)("C02") & ""))
                    Me.TxtC37.Text = Fun_App10.Trim((mydt6.Rows(0)("C02") & ""))
                    Me.TxtC40.Text = Fun_App10.Trim((mydt6.Rows(0)("C08") & ""))
                    Me.TxtC50.Text = Fun_App10.Trim((mydt6.Rows(0)("C08") & ""))
                    Me.TxtC51.Text = Fun_App10.Trim((mydt6.Rows(0)("C07") & ""))
                    Me.TxtC41.Text = Fun_App10.Trim((mydt6.Rows(0)("C07") & ""))
                    Me.txtC66.Text = Fun_App10.Trim((mydt6.Rows(0)("C19") & ""))
                    Me.TxtC38.Text = Fun_App10.Trim((mydt6.Rows(0)("C31") & ""))
                    Me.TxtC39.Text = Fun_App10.Trim((mydt6.Rows(0)("C15") & ""))
                    Me.txtC42.Text = Fun_App10.Trim((mydt6.Rows(0)("C14") & ""))
                    Me.TxtC55.Text = Fun_App10.Trim((mydt6.Rows(0)("C43") & ""))
                    Me.TxtC56.Text = Fun_App10.Trim((mydt6.Rows(0)("C44") & ""))
                End If

                PPC61 = Fun_App10.Trim((mydt6.Rows(0)("C61") & ""))

                Me.txtPS.Text = Fun_App10.Trim((mydt6.Rows(0)("C20") & ""))
                Me.txtPS1.Text = Fun_App10.Trim((mydt6.Rows(0)("C40") & ""))
                Me.TxtC24.Text = Fun_App10.Trim((mydt6.Rows(0)("C01") & ""))
                Me.TxtC04.Text = byCustomerID

                ' Builds the label text from C02, C08 and C07, each followed by two spaces, for
                ' example "A  B  C  ".
                myL = mydt6.Rows(0)("C02").ToString.Trim & Space(2) & mydt6.Rows(0)("C08").ToString.Trim & Space(2) & mydt6.Rows(0)("C07").ToString.Trim & Space(2)
                vip_show(ToolTipMsg2, Me.lblLate, mydt6, Me.TxtC04, Me)
                ' The bracketed suffix is added only when PuC52 is "B" and C42 is non-blank.
                ' Single quotes in C42 are doubled before concatenation, and the brackets are
                ' added only if the lookup returns text, for example "[X]".
                If PuC52 = "B" AndAlso
                Fun_App10.Trim(mydt6.Rows(0)("C42")) <> "" Then
                    myL1 = Fun_GetData(AdoConn1, " select a.c01  from tba011PrTy a where a.a01='" & Fun_App10.Trim(mydt6.Rows(0)("C42")).Replace("'", "''") & "'", False)
                    If myL1 <> "" Then
                        myL1 = "[" & myL1 & "]"
                    End If
                End If
                ' When myDataFlag is 1, setComboC05Value runs first. Only if it leaves no
                ' selection is C24 tried, and a value the combo rejects falls back to "".
                If myDataFlag = 1 Then
                    setComboC05Value(Me.ComboC05, True)
                    If Fun_App10.Trim(Me.ComboC05.SelectedValue & "") = "" Then
                        Try
                            Me.ComboC05.SelectedValue = Fun_App10.Trim(mydt6.Rows(0)("C24") & "")
                        Catch ex As Exception
                            Me.ComboC05.SelectedValue = ""
                        End Try
                    End If
                End If
            End If

            ' The table can be cleared here because myL and myL1 already hold the strings the
            ' labels need.
            mydt6.Clear()
            Me.TxtC04L.Text = myL & myL1
            Me.TxtC04L1.Text = myL & myL1
            ' Puts lblLate just right of TxtC04L, with ItemCol有效日 as the gap.
            Me.lblLate.Left = Me.TxtC04L.Left + Me.TxtC04L.Width + ItemCol有效日
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            mydt6.Dispose()
            sub_FormLoadMose(False)
        End Try

    End Sub

    ''' <summary>
    ''' These key-up handlers pass (False, False, True) to SamMoney, unlike TxtC35, TxtC36 and
    ''' txtC46, which pass (True, True, True).
    ''' </summary>
    Private Sub TxtC12_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtC12.KeyUp
        SamMoney(False, False, True)
    End Sub

    Private Sub TxtC25_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtC25.KeyUp
        SamMoney(False, False, True)
    End Sub

    Private Sub TxtC26_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtC26.KeyUp
        SamMoney(False, False, True)
    End Sub


    ''' <summary>
    ''' Keeps TxtC35 negative while typing. "5" becomes "-5". "-05" loses "-0" and then "-" and
    ''' becomes "-5". A lone "-" is left so typing can continue, and "-0" is cut back to "-". Those
    ''' two cases skip SamMoney.
    ''' </summary>
    Private Sub TxtC35_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtC35.KeyUp
        Try

            If Me.TxtC35.Text = "-" Then

            ElseIf Me.TxtC35.Text = "-0" Then
                Me.TxtC35.Text = "-"
                ' Assigning Text resets the caret, so it is moved to the end to let typing
                ' continue naturally.
                Me.TxtC35.Select(Me.TxtC35.Text.Length, 0)
            ElseIf IsNumeric(Me.TxtC35.Text) Then

                Me.TxtC35.Text = "-" & Me.TxtC35.Text.Replace("-00", "-").Replace("-0", "-").Replace("-", "")
                Me.TxtC35.Select(Me.TxtC35.Text.Length, 0)
                SamMoney(True, True, True)

            Else
                ' Non-numeric text, or any exception, resets the box to "0" and recalculates.
                Me.TxtC35.Text = "0"
                SamMoney(True, True, True)
            End If
        Catch ex As Exception
            Me.TxtC35.Text = "0"
            SamMoney(True, True, True)
        End Try
    End Sub

    Private Sub TxtC36_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtC36.KeyUp
        SamMoney(True, True, True)
    End Sub

    Private Sub txtC46_KeyUp(sender As Object, e As KeyEventArgs) Handles txtC46.KeyUp
        SamMoney(True, True, True)
    End Sub



    ''' <summary>
    ''' Enter in the card box resolves a card to a customer. It does nothing when TxtC04 is
    ''' read-only or the card box is blank.
    ''' </summary>
    Private Sub TxtC04Card_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC04Card.KeyPress
        If Me.TxtC04.ReadOnly = True Then
            Exit Sub
        End If
        If Me.TxtC04Card.Text.Trim = "" Then
            Exit Sub
        End If

        If e.KeyChar = ChrW(13) Then

            Dim mySQL As String
            Dim mydt As String

            Try


                ' The card number may match C01, C36 or C37, and only the first A01 found is used.
                mySQL = " select Top 1 A01 from TBA037 where C01={0} or C36 ={0} or C37 ={0}"
                mySQL = String.Format(mySQL, SqlInsert(Me.TxtC04Card.Text, False))

                mydt = Fun_GetData(AdoConn1, mySQL, False)

                If mydt.Trim = "" Then

                    ' Err.Raise jumps to the Catch below, so ShowMsg reports the "no such card"
                    ' message. TxtC04 stays unchanged and the card box is cleared.
                    Err.Description = fw("無此卡片【" & Me.TxtC04Card.Text & "】")
                    Me.TxtC04Card.Text = ""
                    Err.Raise(1)

                End If

                Me.TxtC04.Text = mydt
                ' cShow is False, so the header boxes keep what the user has typed; only the
                ' summary fields and flags are refreshed.
                Call DailyDaleGetCustomerData(Me.TxtC04.Text, False, "", "")
                Me.TxtC04Card.Text = ""
            Catch ex As Exception
                ShowMsg(Me, ex, Err, "", False)
            End Try


        End If
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

    End Sub
    Private Sub Txttax2_DoubleClick(sender As Object, e As EventArgs) Handles Txttax2.DoubleClick
        SubTax2Click()
    End Sub

    Private Sub custax()

        Dim mysa As String
        mysa = (Convert.ToDouble(TxtC15.Text) - Convert.ToDouble(TxtC14.Text)).ToString

        If PuC19 = "A" And PPC61 <> "A" Then

            Dim ps1tax As String = ""
            Dim ps2tax As String = ""
            Dim ps3tax As String = ""
            ' mydt3 rows whose "free" column is "Y" are counted, and their C04 values are summed
            ' as Decimal for fun_get稅額計算, which fills the three tax strings and the Label37 flag
            ' through its ByRef arguments.
            Dim mano As Integer = (From x In mydt3
                                    Where x("free").ToString.Trim = "Y").Count
            Dim BR_C04 As String = (From x In mydt3
                                    Where x("free").ToString.Trim = "Y").Sum(Function(x) Convert.ToDecimal(x("C04"))).ToString
            Dim showTaxLabel As Boolean = False

            Call fun_get稅額計算(ps1tax, ps2tax, ps3tax, mysa, BR_C04, mano, showTaxLabel)
            Txttax1.Text = FormatRound(ps1tax, False, False)
            Txttax2.Text = FormatRound(ps2tax, False, False)
            Txttax3.Text = FormatRound(ps3tax, False, False)
            Label37.Visible = showTaxLabel
            LinkTax2.Enabled = True
            LinkTax2.Text = fw("稅額")
        Else
            ' Without the calculated split, the whole amount goes to boxes 1 and 3 and box 2 gets
            ' 0. With C15 at 100 and C14 at 20, the boxes show 80, 0 and 80.
            Txttax1.Text = FormatRound(mysa, False, False)
            Txttax2.Text = FormatRound("0", False, False)
            Txttax3.Text = FormatRound(mysa, False, False)
            ' A PPC61 of "A" disables the tax link and labels it as a customer exempt from tax.
            If PPC61 = "A" Then
                LinkTax2.Enabled = False
                LinkTax2.Text = fw("顧客不計稅")

            Else
                LinkTax2.Enabled = True
                LinkTax2.Text = fw("稅額")
            End If

        End If


    End Sub

    ''' <summary>
    ''' Double-click toggles TxtC12. Any text other than "0" is reset to "0". Otherwise C12 takes
    ''' C13 plus C25 and C25 is zeroed, so C13 300 and C25 200 give C12 500 and C25 0. The test
    ''' compares strings, so "0.00" counts as non-zero.
    ''' </summary>
    Private Sub TxtC12_DoubleClick(sender As Object, e As EventArgs) Handles TxtC12.DoubleClick

        If Me.TxtC12.Text <> "0" Then
            Me.TxtC12.Text = "0"
        Else
            Me.TxtC12.Text = (CDbl(Me.TxtC13.Text) + CDbl(Me.TxtC25.Text)).ToString
            Me.TxtC12.Text = FormatRound(Me.TxtC12.Text, False, False)
            Me.TxtC25.Text = "0"
        End If
        SamMoney(False, False, True)
    End Sub

    ''' <summary>
    ''' Mirror of TxtC12_DoubleClick, with the roles of TxtC25 and TxtC12 swapped.
    ''' </summary>
    Private Sub TxtC25_DoubleClick(sender As Object, e As EventArgs) Handles TxtC25.DoubleClick
        If Me.TxtC25.Text <> "0" Then
            Me.TxtC25.Text = "0"
        Else
            Me.TxtC25.Text = (CDbl(Me.TxtC13.Text) + CDbl(Me.TxtC12.Text)).ToString
            Me.TxtC25.Text = FormatRound(Me.TxtC25.Text, False, False)
            Me.TxtC12.Text = "0"
        End If
        SamMoney(False, False, True)
    End Sub

    Private Sub Txttax2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txttax2.KeyPress

    End Sub

    ''' <summary>
    ''' Skips recalculation while the box is read-only or empty, so clearing it does not run
    ''' SamMoney on blank text.
    ''' </summary>
    Private Sub Txttax2_KeyUp(sender As Object, e As KeyEventArgs) Handles Txttax2.KeyUp
        If Me.Txttax2.ReadOnly = True Then
            Exit Sub
        End If
        If Me.Txttax2.Text = "" Then
            Exit Sub
        End If
        SamMoney(False, False, True)
    End Sub

    ''' <summary>
    ''' Exactly one of LinkLabel1 and LabelC05 is visible, chosen by whether pubPreEmp is non-blank.
    ''' </summary>
    Private Sub CHVIS()
        If pubPreEmp.Trim <> "" Then
            Me.LinkLabel1.Visible = True
            Me.LabelC05.Visible = False
        Else
            Me.LinkLabel1.Visible = False
            Me.LabelC05.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Opens the discount dialog in mode "S" modally, then recalculates however the dialog was
    ''' closed.
    ''' </summary>
    Private Sub cmdsercut_Click(sender As Object, e As EventArgs) Handles cmdsercut.Click

        Dim frmC02 = New frmSaleOff
        frmC02.Owner = Me
        frmC02.pub_type1 = "S"
        frmC02.Text = pub_服務折扣
        frmC02.ShowDialog()

        SamMoney(True, True, True)

    End Sub

    ''' <summary>
    ''' Same as the service discount, but mode "I" and the trimmed customer ID are passed to the
    ''' dialog.
    ''' </summary>
    Private Sub cmdprocut_Click(sender As Object, e As EventArgs) Handles cmdprocut.Click

        Dim frmC02 = New frmSaleOff
        frmC02.Owner = Me
        frmC02.pub_type1 = "I"
        frmC02.cus_id = Me.TxtC04.Text.Trim
        frmC02.Text = pub_商品折扣
        frmC02.ShowDialog()

        SamMoney(True, True, True)

    End Sub

    ''' <summary>
    ''' Needs a quotation number in TxtA01. The logo is switched to the ComboC63 value for printing
    ''' and set back to PuWarehouse after gHelp returns.
    ''' </summary>
    Private Sub cmdPrn_Click(sender As Object, e As EventArgs) Handles cmdPrn.Click
        If Me.TxtA01.Text.Trim = "" Then
            Exit Sub
        End If

        subLogoSet(Me.ComboC63.SelectedValue, True, True)

        Dim FrmU_Prtfun As New frmQuotationPrn
        FrmU_Prtfun.Owner = Me
        FrmU_Prtfun.gHelp(Me.TxtA01.Text, "", False)

        subLogoSet(PuWarehouse, True, True)

    End Sub

    ''' <summary>
    ''' Builds the item-grid tooltip. Rows beyond mydt3, such as the grid's new row, are skipped. A
    ''' blank name in row 0 means the grid has no items, so a hint about adding one is shown;
    ''' otherwise the row's C11 text or a "no discount note" message is used.
    ''' </summary>
    Private Sub DataGridView2_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellMouseEnter
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
            Exit Sub
        End If

        If e.RowIndex > mydt3.Rows.Count - 1 Then
            Exit Sub
        End If

        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then

            Try
                If mydt3.Rows(0).Item(ItemColC01Name).ToString.Trim = "" Then
                    DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Fun_frmAuto.fw("任意列點擊滑鼠2下，新增商品")


                ElseIf mydt3.Rows(e.RowIndex).Item(ItemColC11).ToString.Trim = "" Then
                    DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Fun_frmAuto.fw("無折扣說明")
                Else
                    DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = mydt3.Rows(e.RowIndex).Item(ItemColC11).ToString.Trim

                End If
            Catch ex As Exception
                DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Err.Description
            Finally
                ' leSeleLock is cleared on every hover that passes the bounds checks, whether or
                ' not the tooltip lookup failed.
                leSeleLock = False
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Same tooltip logic for the service grid, using mydt2 and ColC18. It does not touch
    ''' leSeleLock.
    ''' </summary>
    Private Sub DataGridView1_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellMouseEnter
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
            Exit Sub
        End If

        If e.RowIndex > mydt2.Rows.Count - 1 Then
            Exit Sub
        End If

        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then

            Try
                If mydt2.Rows(0).Item(ColC01Name).ToString.Trim = "" Then
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Fun_frmAuto.fw("任意列點擊滑鼠2下，新增服務")


                ElseIf mydt2.Rows(e.RowIndex).Item(ColC18).ToString.Trim = "" Then
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Fun_frmAuto.fw("無折扣說明")
                Else
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = mydt2.Rows(e.RowIndex).Item(ColC18).ToString.Trim
                End If
            Catch ex As Exception
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Err.Description
            End Try
        End If

    End Sub
    ''' <summary>
    ''' On leaving, non-numeric text becomes "0" and positive values are negated ("15" becomes
    ''' "-15"), so the box holds zero or a negative number before SamMoney runs.
    ''' </summary>
    Private Sub TxtC35_Leave(sender As Object, e As EventArgs) Handles TxtC35.Leave

        If Not IsNumeric(Me.TxtC35.Text) Then
            Me.TxtC35.Text = "0"
        End If
        If Convert.ToDouble(Me.TxtC35.Text) > 0 Then
            Me.TxtC35.Text = (Convert.ToDouble(Me.TxtC35.Text) * -1).ToString
        End If
        SamMoney(True, True, True)

    End Sub

    Private Sub TxtC35_Enter(sender As Object, e As EventArgs) Handles TxtC35.Enter

    End Sub

    ''' <summary>
    ''' When item selection returns True, the selected strings are added through SaleICAdd, which
    ''' gets both tables and grids with quantity 1, and then totals are recalculated.
    ''' </summary>
    Private Sub cmdItem_Click(sender As Object, e As EventArgs) Handles cmdItem.Click


        Dim frmM As New frmItemSetSelect
        Dim frmM_TempText As String()

        If frmItemSetSelect.gHelp(frmM_TempText) = True Then

            SaleICAdd(frmM_TempText, mydt2, mydt3, DataGridView1, DataGridView2, ComboC05, ItemColImage, dx_house, "", 1D, 1)

            SamMoney(True, True, True)

        End If

    End Sub

    ''' <summary>
    ''' After each rebind of the service grid, the header sums, button columns and row colours are
    ''' refreshed.
    ''' </summary>
    Private Sub DataGridView1_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        getGVHeadSum(DataGridView1, mydt2, False, ColC01, ColC01Name, ColC22, False, Nothing, False)
        dg_type_to_btn(DataGridView1, "G1Flag", True)
        dg_type_to_btn(DataGridView1, "C43", True)
        GV_PS_COLOR("A", DataGridView1, DataGridView2)


    End Sub

    ''' <summary>
    ''' DataGridView2's post-binding work runs only while leDaBiCo_dg2 is True, so rebinds with the
    ''' flag cleared skip it.
    ''' </summary>
    Private Sub DataGridView2_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridView2.DataBindingComplete
        If leDaBiCo_dg2 Then
            dg2_DataBindingComplete_sub()
        End If


    End Sub

End Class
