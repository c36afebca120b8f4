' Switches the foreign quotation screen between browse and input mode and redisplays the current
' record. ChackDataDelete confirms against TBB009Q that the quotation still exists before an edit
' or a delete goes on. Locks and SetButtons2(True, …) return the fields, grids and tool bar to
' browse mode, and SetButtons2(False) shows the input buttons. subShowData fills the header from
' the current row of myRS, then the grids. myDataFlag, which the handlers set to 0 for browse, 1
' for add and 2 for edit, controls whether ChackDataDelete runs its check and whether subShowData
' shows the status.
Partial Public Class frmQuotationEn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' While a quotation is being changed (myDataFlag 2), the message when someone else has
    ''' deleted it meanwhile; "" otherwise.
    ''' </summary>
    Private Function ChackDataDelete() As String
        ' Only edit mode queries the table; in add or browse mode this returns "" at once.
        If myDataFlag <> 2 Then Return ""
        Dim dt As New DataTable
        Try
            AdoConn1.objCmd.CommandText = "select A01 from TBB009Q where A01=?"
            ' The number is sent as a parameter of the shared AdoConn1 command, and the Finally
            ' clears it so the next query on that command starts with no parameters.
            AdoConn1.objCmd.Parameters.AddWithValue("A01", TxtA01.Text.Trim)
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt)
        Finally
            AdoConn1.objCmd.Parameters.Clear()
        End Try
        ' No row means the quotation is gone, so the message goes through fw and is returned; an
        ' empty string lets the caller go on.
        Return If(dt.Rows.Count = 0, fw("此報價單已被刪除，無法更新!!"), "")
    End Function


    ''' <summary>Browse mode: the header fields read-only in the locked colour, the grids read-only.</summary>
    Private Sub Locks()
        For Each c As Control In {TxtA01, TxtC53, TxtC03, txtPS, txtPS1, TxtC04, TxtC05, TxtC10, TxtC11, TxtC12, TxtC13, TxtC14, TxtC15, Txttax1, Txttax2, Txttax3, txtC46P,
                TxtC25, TxtC26, TxtC35, TxtC36, TxtC37, TxtC38, TxtC39, TxtC40, TxtC41, txtC42, txtC46, TxtC49, TxtC50, TxtC51, txtC66, TxtC55, TxtC56, TxtC57, TxtC58, TxtC59, TxtC60, TxtC77, TxtC78, TxtC79}
            ' Every entry in the list is cast to TextBox, so only text boxes may be added to it.
            CType(c, TextBox).ReadOnly = True : c.BackColor = LockColor
        Next
        For Each c As Control In {ComboA02, ComboC05, ComboC45S, ComboC52, ComboC63}
            c.Enabled = False : c.BackColor = LockColor
        Next
        panC705.Visible = False
        TxtC05.Visible = True : ComboC05.Visible = False
        TxtC04L1.Visible = True : TxtC04L.Visible = False
        ComboC45S.Visible = True : LabeC45S.Visible = True
        LinkLabel1.Enabled = False
        LabEditEND.Visible = True
        Fun_App.ch_label_link(LabelC60, linkC60, TxtC60.Text.Trim <> "")
        ' Labeltax2 shows only when PuC19 is A, the same setting the load handler uses to show the
        ' three tax boxes.
        Labeltax2.Visible = (PuC19 = "A") : LinkTax2.Visible = False : LinkTax3.Visible = False
        For Each gv As DataGridView In {DataGridView1, DataGridView2}
            gv.DefaultCellStyle.SelectionBackColor = Color.White
            gv.ReadOnly = True
            gv.ClearSelection()
            ' Column 0 holds the delete buttons that the CellContentClick handlers act on; hiding
            ' it in browse mode keeps them out of reach.
            If gv.ColumnCount > 0 Then gv.Columns(0).Visible = False
        Next
    End Sub

    ''' <summary>Browse (bVal True) or input mode of the tool bar.</summary>
    Private Sub SetButtons2(ByVal bVal As Boolean, Optional ByVal WithQuest As Boolean = False, Optional ByVal WithSelect As Boolean = False, Optional ByVal WithReport As Boolean = False)
        For Each b As ToolStripItem In {cmdFirst, cmdPrevious, cmdNext, cmdLast}
            b.Enabled = bVal
        Next
        For Each b As ToolStripItem In {cmdAdd, cmdEdit, cmdDelete, cmdHelp, cmdPrn, cmdClose, cmdItem}
            b.Visible = bVal
        Next
        For Each b As ToolStripItem In {cmdCancel, cmdUpdate, cmdPAdd, cmdsercut, cmdprocut}
            b.Visible = Not bVal
        Next
        ' Query and copy show only in browse mode and only when WithQuest is passed True.
        Cquest.Visible = WithQuest AndAlso bVal
        Ccopy.Visible = WithQuest AndAlso bVal
        CSelect.Visible = WithSelect AndAlso bVal
    End Sub

    ''' <summary>The current quotation of myRS in the header (blank when there is none), then its lines and totals.</summary>
    Private Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True, Optional ByVal bolCopy As Boolean = False)
        ' FullRow gets the full TBB009Q row for the bound row, or Nothing when the list is empty,
        ' and pub_ShowRecord then blanks the header.
        Dim row As DataRowView = frmCustOrder.FullRow(AdoConn1, "TBB009Q", If(myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing))
        pub_ShowRecord(Me, row)
        If row IsNot Nothing Then
            TxtC05.Text = ComboC05.Text
            Txttax1.Text = row("C31") & "" : Txttax2.Text = row("C32") & ""
            ' A copy keeps the last-editor note of its source.
            If Not bolCopy Then LabEditEND.Text = fun_User最後修改者資訊(AdoConn1, "3", TxtA01.Text.Trim)
        End If
        If row IsNot Nothing AndAlso myDataFlag = 0 Then
            If ComboC45.SelectedIndex >= 0 Then subShowC45()
        End If
        If OpBoolShowGrid Then
            ShowGrid(bolCopy)
            SamMoney(True, True, True)
        End If
        ' A copy keeps every field of its source but shows 自動編號 as its number, as subAdd does for
        ' a new quotation.
        If bolCopy Then TxtA01.Text = fw("自動編號")
    End Sub

    ''' <summary>Double-click on the added tax: a tax is cleared, a cleared one is worked out again.</summary>
    Private Sub SubTax2Click()
        If Txttax2.ReadOnly Then Exit Sub
        ' A nonzero added tax is cleared, and Txttax3 becomes C15 minus C14 rounded by FRd_9Q with
        ' PuC748 (for example C15 1050 and C14 50 give 1000 before rounding). A zero tax is handed
        ' to SamMoney with its second argument True.
        If CDBL_X(Txttax2.Text) <> 0 Then
            Txttax2.Text = "0"
            Txttax3.Text = Fun_App10.FRd_9Q(CDBL_X(TxtC15.Text) - CDBL_X(TxtC14.Text), PuC748)
            SamMoney(False, False, True)
        Else
            SamMoney(False, True, True)
        End If
    End Sub
End Class
