Partial Public Class frmItem

    ''' <summary>bolLoad reads the products (TBA011, with their stock of all sites and unit name) that tempsql_where picks; strA01 moves to that product.
    ''' The products are listed in DataGridView1, after the picture, in the columns of ColA01 to ColC30; the current product is shown
    ''' in the Txt/Combo/Check fields named after its columns.</summary>
    Private Sub subShowData(ByVal bolLoad As Boolean, Optional ByVal strA01 As String = "")
        If bolLoad Then
            myRS.DataSource = SqlTableP(AdoConn1, "select a.*," & Ft_IIF_Isnull("(select sum(x.C01) from TBB005 x where x.A01=a.A01)", "0") & " as Qty," &
                Ft_IIF_Isnull("k.C01", "''") & " as Unit,'' as Loc from TBA011 a left join TBA105 k on a.C07=k.A01 " & tempsql_where & " order by a.A01")
            If strA01.Trim <> "" Then
                Dim i As Integer = myRS.Find("A01", strA01.Trim)
                If i >= 0 Then myRS.Position = i
            End If
        End If
        If DataGridView1.DataSource IsNot myRS.DataSource Then
            If DataGridView1.AutoGenerateColumns Then
                DataGridView1.AutoGenerateColumns = False
                For Each h In {({"A01", "商品代碼"}), ({"C01", "商品名稱"}), ({"C09", "售價"}), ({"C05", "進貨價"}), ({"C06", "員工價"}), ({"C34", "平均成本"}),
                               ({"C04", "商品分類"}), ({"Qty", "庫存"}), ({"Unit", "單位"}), ({"Loc", "架位"}), ({"C30", "條碼"})}
                    DataGridView1.Columns.Add(New DataGridViewTextBoxColumn With {.Name = h(0), .DataPropertyName = h(0), .HeaderText = fw(h(1))})
                Next
            End If
            DataGridView1.DataSource = myRS.DataSource
        End If
        pub_ShowRecord(Me, If(myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing))
    End Sub

    ''' <summary>Browse buttons when bVal, save/cancel while adding or changing.</summary>
    Private Sub SetButtons2(ByVal bVal As Boolean, Optional ByVal WithQuest As Boolean = False, Optional ByVal WithSelect As Boolean = False, Optional ByVal WithReport As Boolean = False)
        cmdFirst.Enabled = bVal : cmdPrevious.Enabled = bVal : cmdNext.Enabled = bVal : cmdLast.Enabled = bVal
        cmdAdd.Visible = bVal : cmdEdit.Visible = bVal : cmdDelete.Visible = bVal : cmdCopy.Visible = bVal
        cmdCancel.Visible = Not bVal : cmdUpdate.Visible = Not bVal
        CSelect.Visible = WithSelect AndAlso bVal : Cquest.Visible = WithQuest AndAlso bVal
        cmdPrint.Visible = bVal AndAlso Not WithReport : cmdInput.Visible = bVal : cmdOutput.Visible = bVal : cmdHelp.Visible = bVal : cmdClose.Visible = bVal
    End Sub

    ''' <summary>Opens the fields that Locks closes (TxtCnn, ComboCnn; the code TxtA01 only while adding).</summary>
    Private Sub UnLockFields(ByVal parent As Control)
        For Each c As Control In parent.Controls
            If System.Text.RegularExpressions.Regex.IsMatch(c.Name, "^(Txt|Combo)C\d+$", System.Text.RegularExpressions.RegexOptions.IgnoreCase) OrElse (c Is TxtA01 AndAlso myDataFlag = 1) Then
                c.BackColor = UnLockColor
                If TypeOf c Is TextBox Then CType(c, TextBox).ReadOnly = False Else c.Enabled = True
            ElseIf c.HasChildren Then
                UnLockFields(c)
            End If
        Next
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        myDataFlag = 1
        pub_ShowRecord(Me, Nothing)
        TxtA01.Text = If(PuC15 = "A", fw("自動編碼[無上限]"), "")
        UnLockFields(Me) : CheckC27.Enabled = True
        SetButtons2(False)
        TxtC01.Focus()
    End Sub
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If TxtA01.Text.Trim = "" Then Exit Sub
        myDataFlag = 2
        UnLockFields(Me) : CheckC27.Enabled = True
        SetButtons2(False)
        TxtC01.Focus()
    End Sub
    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp(Me.Name, "", "")
    End Sub
    ''' <summary>Opening stock of the products.</summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim f As New frmInvtryChangeSpin
        f.Owner = Me
        f.ShowDialog()
    End Sub
End Class
