Partial Public Class frmItem

    ''' <summary>bolLoad reads the products (TBA011) that tempsql_where picks; strA01 moves to that product.
    ''' The current product is shown in the Txt/Combo/Check fields named after its columns.</summary>
    Private Sub subShowData(ByVal bolLoad As Boolean, Optional ByVal strA01 As String = "")
        If bolLoad Then
            myRS.DataSource = SqlTableP(AdoConn1, "select a.* from TBA011 a " & tempsql_where & " order by a.A01")
            If strA01.Trim <> "" Then
                Dim i As Integer = myRS.Find("A01", strA01.Trim)
                If i >= 0 Then myRS.Position = i
            End If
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
