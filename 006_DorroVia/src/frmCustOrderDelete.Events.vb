Partial Public Class frmCustOrderDelete

    ''' <summary>The deleted orders (TBB009L_D, fun_FormSQL_formLoad), or the one handed in by gHelp, shown read-only: only
    ''' browsing, finding, and removing a deleted order for good are offered.</summary>
    Private Sub frmCustOrderDelete_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        title1 = fw("訂單刪除查詢")
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & title1
        Me.Icon = AppFromIcon()
        For Each c As Control In {Txttax1, Txttax2, Txttax3, Labeltax1, Labeltax2, Labeltax3}
            c.Visible = (PuC19 = "A")
        Next
        Fun_Days.sub_FormLoadMose(True)
        Call Fun_frmAuto.SetFontSize(Me)
        If Fun_Days.PubItemImageShow Then DataGridView2.RowTemplate.Height = Fun_Days.PuImageHight
        fun_出貨順序公版(ComboC52, False)
        ComboListsNotDB(ComboC45, {"1", "3"}, {fw("待出貨"), fw("已出貨")})
        Try
            Call EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            cmdDelete.Enabled = pub_del1 AndAlso (PriByCustOrderID.Trim = "" OrElse PribolDel)
            ComboLists(ComboA02, "Select A01 as cNo,A01+C01 as cText from TBA004", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Combo_Warehouse(ComboC63, fun_ComboWarehouseTSQL("B"), "", Nothing, Nothing, Nothing, True)
            ComboA02.SelectedValue = "A"
            ComboC63.SelectedValue = PuWarehouse
            If PuC109 = "B" Then ComboC63.Visible = False : LabC63.Visible = False
            If PriByCustOrderID.Trim <> "" Then
                mycnStr = fun_FormSQL_formLoad(Me, PriByCustOrderID, ComboA02.SelectedValue, False, "", "", False, "")
                Cquest.Enabled = False
            Else
                mycnStr = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            End If
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            mydt1.PrimaryKey = New DataColumn() {mydt1.Columns("A01"), mydt1.Columns("A02")}
            myRS.DataSource = mydt1
            myRS.MoveLast()
            myRS.ResetBindings(False)
            For Each b As ToolStripItem In {cmdAdd, cmdEdit, cmdUpdate, cmdCancel, cmdPAdd, cmdsercut, cmdprocut, cmdItem, cmdInput, cmdDeptInput, Ccopy, CReport}
                b.Visible = False
            Next
            For Each t As TextBox In GetAllTextBoxes(Me)
                t.ReadOnly = True : t.BackColor = LockColor
            Next
            For Each c As ComboBox In {ComboA02, ComboC05, ComboC45, ComboC52, ComboC63}
                c.Enabled = False
            Next
            DataGridView1.ReadOnly = True : DataGridView2.ReadOnly = True
            subShowData()
            CHVIS()
            PanelC108.Visible = (PuC108 = "A")
        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        Finally
            Fun_Days.sub_FormLoadMose(False)
        End Try
        If myRS.Count = 0 AndAlso Pub_access_havedata AndAlso PubDBType = "ACCESS" Then Labelmsg3.Visible = True : TimerMSG3.Enabled = True
    End Sub

    Private Shared Function GetAllTextBoxes(ByVal parent As Control) As List(Of TextBox)
        Dim l As New List(Of TextBox)
        For Each c As Control In parent.Controls
            If TypeOf c Is TextBox Then l.Add(CType(c, TextBox)) Else l.AddRange(GetAllTextBoxes(c))
        Next
        Return l
    End Function

    ''' <summary>The current deleted order of myRS in the header, blank when there is none, with its services (TBB010L_D) and
    ''' items (TBB011L_D) and the totals.</summary>
    Private Sub subShowData()
        Dim row As DataRowView = If(myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing)
        pub_ShowRecord(Me, row)
        If row IsNot Nothing Then
            TxtC05.Text = ComboC05.Text : PrileByCustOK = True
            If row.Row.Table.Columns.Contains("C63") Then dx_house = row("C63") & ""
        End If
        Dim A01 As String = TxtA01.Text.Trim, A02 As String = ComboA02.SelectedValue & ""
        pub_FillLines(mydt2, "select 'DL' as G1D,a.*,b.C01 as C01Name from TBB010L_D a left join TBA015 b on a.C01=b.A01 where a.A01=? and a.A02=? order by a.A03", A01, A02)
        pub_FillLines(mydt3, "select 'DL' as G2D,'' as G2Image,a.*,b.C01 as C01Name,b.C59 as free from TBB011L_D a left join TBA011 b on a.C01=b.A01 where a.A01=? and a.A02=? order by a.A03", A01, A02)
        DataGridView1.DataSource = mydt2
        DataGridView2.DataSource = mydt3
        SamMoney(True, True, True)
    End Sub

    Private Sub frmCustOrderDelete_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mydt1.Dispose() : mydt2.Dispose() : mydt3.Dispose()
    End Sub

    ''' <summary>The services and items grids share the room under the scan box (store type A: services on top).</summary>
    Private Sub frmCustOrderDelete_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        If PrevResizeX = 0 Then
            PrevResizeX = Me.Size.Width : PrevResizeY = Me.Size.Height
        ElseIf Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
            SubAutoFromX(Me, PrevResizeX)
        End If
        Dim yBased As Integer = TxtIn.Top + TxtIn.Height + 7
        Dim h As Integer = CInt(Math.Round((Me.Size.Height - yBased - 40) / 2, 0))
        Dim top As DataGridView = If(puStoreSaleType = "A", DataGridView1, DataGridView2)
        Dim bottom As DataGridView = If(puStoreSaleType = "A", DataGridView2, DataGridView1)
        DataGridView1.Width = GroupBox1.Left - 5 : DataGridView2.Width = GroupBox1.Left - 5
        top.Top = yBased : top.Height = h
        bottom.Top = yBased + h + 1 : bottom.Height = h
        GroupBox1.Height = h * 2 : GroupBox1.Top = yBased - 5
    End Sub

    Private Sub frmCustOrderDelete_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then Power_show(Me, True, myFromID)
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position < myRS.Count - 1 Then myRS.MoveNext() : subShowData() Else MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position > 0 Then myRS.MovePrevious() : subShowData() Else MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFirst.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position > 0 Then myRS.MoveFirst() : subShowData() Else MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLast.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position < myRS.Count - 1 Then myRS.MoveLast() : subShowData() Else MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>Removes the current deleted order (TBB009L_D) and its lines for good, after confirming; xdel tells gHelp's caller.</summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If myRS.Count <= 0 Then Exit Sub
            Dim A01 As String = myRS.Current("A01") & "", A02 As String = myRS.Current("A02") & ""
            If Not bol_del AndAlso MsgBox_fw(LanguageText("1219", "") & " " & A01, MsgBoxStyle.OkCancel, PuMsgHand) <> MsgBoxResult.Ok Then Exit Sub
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            Try
                For Each tb As String In {"TBB009L_D", "TBB010L_D", "TBB011L_D"}
                    SqlP_Exec(AdoConn1, "delete from " & tb & " where A01=? and A02=?", A01, A02)
                Next
                AdoConn1.objCmd.Transaction.Commit()
            Catch
                AdoConn1.objCmd.Transaction.Rollback()
                Throw
            End Try
            xdel = True
            mydt1.Rows.Remove(CType(myRS.Current, DataRowView).Row)
            myRS.ResetBindings(False)
            subShowData()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>Finds deleted orders (frmCustOrderQuestDelete) and shows the one picked.</summary>
    Private Sub Cquest_Click(sender As System.Object, e As System.EventArgs) Handles Cquest.Click
        Dim colNames() As String = Nothing, colLen() As Double = Nothing, aRet() As String = Nothing, aSel() As String = Nothing
        Try
            Dim cSQLStr As String = fun_FormSQL(Me, colNames, colLen, aRet, aSel, False, "", False)
            If Not New frmCustOrderQuestDelete().gHelp(Me.Text, cSQLStr, colNames, colLen, aRet, aSel, ComboA02.SelectedValue & "", ComboC63.SelectedValue & "") Then Exit Sub
            sub_FormLoadMose(True)
            mydt1.Clear()
            mycnStr = fun_FormSQL_QuestToForm(Me.Name, aSel, False, "", "")
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            myRS.ResetBindings(False)
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {aRet(1), aRet(2)}))
            subShowData()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            sub_FormLoadMose(False)
        End Try
    End Sub

    Private Sub ComboC63_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC63.SelectionChangeCommitted
        dx_house = ComboC63.SelectedValue & ""
        dx_house_name = ComboC63.Text
    End Sub

    ''' <summary>A cell value the grid cannot show is left as it is rather than raising the grid's dialog.</summary>
    Private Sub DataGridView_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError, DataGridView2.DataError
        e.ThrowException = False
    End Sub

    Private Sub DataGridView1_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        If mydt2.Columns.Contains("C22") Then getGVHeadSum(DataGridView1, mydt2, False, ColC01, ColC01Name, ColC22, False, Nothing, False)
    End Sub

    Private Sub DataGridView2_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridView2.DataBindingComplete
        If mydt3.Columns.Contains("C02") Then getGVHeadSum(DataGridView2, mydt3, True, ItemColC01, ItemColC01Name, ItemColC02, False, Nothing, False)
    End Sub

    ''' <summary>Opens the customer's record.</summary>
    Private Sub TxtC04L1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TxtC04L1.LinkClicked, TxtC04L.LinkClicked
        If TxtC04.Text.Trim = "" Then Exit Sub
        Dim frm As New frmCusomer
        frm.Owner = Me
        frm.gHelp_Show(TxtC04.Text.Trim, "")
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    Private Sub TimerMSG_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMSG.Tick
        TimerMSG.Enabled = False
        LabelMSG.Visible = False
    End Sub

    ''' <summary>The "no order yet" hint shown at load goes away after its time.</summary>
    Private Sub TimerMSG3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMSG3.Tick
        TimerMSG3.Enabled = False
        Labelmsg3.Visible = False
    End Sub

    ''' <summary>Double-clicking a header of the item grid switches it between its normal and its enlarged size.</summary>
    Private Sub DataGridView2_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView2.ColumnHeaderMouseDoubleClick
        DataGridView2.BringToFront()
        If DataGridView2.Location.Y = 55 Then
            PrevResizeX = 0
            OnResize(System.EventArgs.Empty)
        Else
            reGVitem(DataGridView2, 55, DataGridView1.Width, Size.Height - 85, PuBigImageHight, ItemColImage, True)
        End If
    End Sub
End Class
