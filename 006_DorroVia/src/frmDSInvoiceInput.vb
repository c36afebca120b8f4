''' <summary>
''' Modal dialog that lets the caller pick a name from table TBA117, optionally tick CheckBox_ONE
''' and choose tax mode "A" or "B". gHelp seeds Invo, shows the form, then returns Invo, one_open
''' and TAX_ONE1 through its ByRef arguments. Load makes sure TBA117 has at least one row, fills
''' both combos and restores the last tax mode from the ini setting MIDEREL/TAX_ONE. Button1 accepts
''' the choice and Button2 blanks Invo. gHelp returns True in every case, so a Button2 cancel shows
''' up only as an empty name.
''' </summary>
Public Class frmDSInvoiceInput
    Dim Invo As String = ""
    Public one_open As Boolean = False '僅開立一張
    Public TAX_ONE1 As String = "B" '僅開立一張
    Function gHelp(ByRef InvoName As String, Optional ByRef op_1 As Boolean = False, Optional ByRef TAX_ONE As String = "B") As Boolean
        Invo = InvoName
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & Me.Text
        Me.ShowDialog()
        ' Closing the window without either button leaves Invo as it was passed in, so the caller
        ' gets its original name back.
        InvoName = Invo
        op_1 = one_open
        TAX_ONE = TAX_ONE1
        Return True
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Invo = ComboInvoName.Text
        If CheckBox_ONE.Checked = True Then '2013/10/20
            one_open = True
        Else
            one_open = False
        End If
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Invo = ""
        Me.Close()
    End Sub

    Private Sub frmDSInvoiceInput_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        Dim SBuff As String = ""
        Dim aryOWN6() As String
        Dim aryOWN7() As String

        SBuff = "select Count(*) from " & "TBA117"
        ' An empty table gets a default row '001', so the name combo always has at least one entry
        ' to pick.
        If AdoConn1.GetData(AdoConn1, SBuff) = "0" Then
            SBuff = String.Format("insert into " & "TBA117" & " values('001', {0})", SqlInsert(fw("商品一批")))
            Exec_Sql(AdoConn1, SBuff)
        End If

        ComboLists(ComboInvoName, " select " & "A01" & " as cNo, " & "C01" & " as cText from " & "TBA117" & "  order by " & "A01" & " ")

        ' ReDim (1) gives slots 0 and 1, pairing the values "A" and "B" with their display texts.
        ReDim aryOWN6(1)
        ReDim aryOWN7(1)
        aryOWN6(0) = "A"
        aryOWN7(0) = "發票明細含稅"
        aryOWN6(1) = "B"
        aryOWN7(1) = "發票明細未稅"
        Call ComboListsNotDB(ComboBox1, aryOWN6, aryOWN7)
        Try
            Dim myA As String = ""
            ' The setting is read here with the flag False and written with True in
            ' ComboBox1_SelectionChangeCommitted; an empty value or any exception falls back to
            ' "B".
            ini_rw("MIDEREL", "TAX_ONE", myA, False)
            If myA = "" Then
                ComboBox1.SelectedValue = "B"
            Else
                ComboBox1.SelectedValue = myA
            End If
        Catch ex As Exception
            ComboBox1.SelectedValue = "B"
        End Try
        ' Setting TAX_ONE1 here lets gHelp return the saved mode even when the user never touches
        ' ComboBox1.
        TAX_ONE1 = ComboBox1.SelectedValue
        ComboInvoName.BackColor = UnLockColor
        ComboBox1.BackColor = UnLockColor
        CheckBox_ONE.Checked = False
        ' ComboBox1 stays hidden until CheckBox_ONE is ticked, which CheckBox_ONE_CheckedChanged
        ' handles.
        ComboBox1.Visible = False '11/01
    End Sub

    Private Sub LinkAdd_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkAdd.LinkClicked
        Dim SBuff As String = ""

        Try
            Dim frm As New frmPhraseAll2()
            frm.Owner = Me
            frm.lblAcc.Text = 0
            frm.ShowDialog()

            ' After the phrase form closes, the default-row check and combo reload run again, so
            ' changes made there show up in the list.
            SBuff = "select Count(*) from " & "TBA117"
            If AdoConn1.GetData(AdoConn1, SBuff) = "0" Then
                SBuff = String.Format("insert into " & "TBA117" & " values('001', {0})", SqlInsert(fw("商品一批")))
                Exec_Sql(AdoConn1, SBuff)
            End If

            ComboLists(ComboInvoName, " select " & "A01" & " as cNo, " & "C01" & " as cText from " & "TBA117" & "  order by " & "A01" & " ")
        Catch ex As Exception
            MsgBox_fw(Err.Description)
        End Try

    End Sub

    Private Sub CheckBox_ONE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_ONE.CheckedChanged
        If CheckBox_ONE.Checked = True Then
            ComboBox1.Visible = True
        Else
            ComboBox1.Visible = False
        End If
    End Sub

    Private Sub ComboBox1_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectionChangeCommitted
        Try
            ' If SelectedValue is Nothing, ToString throws and the empty Catch keeps the previous
            ' TAX_ONE1 and ini value.
            TAX_ONE1 = ComboBox1.SelectedValue.ToString.Trim
            ini_rw("MIDEREL", "TAX_ONE", ComboBox1.SelectedValue.ToString.Trim, True)
        Catch ex As Exception

        End Try
    End Sub
End Class
