' Handles the lookup and filter controls of this form: customer, item, supplier, warehouse and
' item-type boxes each pair a code text box with a label or companion box. Double-click opens a
' help picker, Enter in a code box resolves the typed text through a lookup, and clearing a code
' box blanks its label so no stale name remains. The supplier handlers are the only ones that
' build their SQL here, both against TBA006. The item multi-select writes a comma-joined list into
' Txtitem2, which is laid over TxtItem, and changing the type combo resets that list.
Partial Public Class prnSaleItemList
    Inherits System.Windows.Forms.Form

    Private Sub TxtC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC.DoubleClick
        Dim mHead() As String = Nothing
        Dim mHeadWidth() As Double = Nothing
        Dim DataArray() As String = Nothing
        Dim HelpSno() As String = Nothing
        Dim DgvDt As New DataTable
        Dim mHelp As Boolean = False
        Dim mSelectWhere As String = ""
        Dim Str As String = ""
        Dim ChildForm As Form = Nothing
        ' Only the out values matter here: when mHelp comes back True, DataArray slots 1 and 2
        ' hold the picked code and name; any other result clears both boxes.
        Call cusqryhead(mHead, mHeadWidth, DataArray, HelpSno, mHelp, mSelectWhere, Str, ChildForm, Nothing, Nothing, "", False, False, "")
        If mHelp = True Then
            TxtC.Text = DataArray(1)
            LabC.Text = DataArray(2)
        Else
            TxtC.Text = ""
            LabC.Text = ""
        End If
    End Sub


    Private Sub TxtItem_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtItem.DoubleClick
        Dim mHead() As String = Nothing
        Dim DataArray() As String = Nothing
        Dim mHelp As Boolean = False
        Dim DgvDt As New DataTable
        Dim FormX As Form = Me
        Dim mSelectWhere As String = ""
        Dim Str As String = ""
        ' Unlike the customer lookup, the picked code and name are read back from mHead, not
        ' DataArray.
        Call itemqryhead(mHead, DataArray, mHelp, DgvDt, FormX, mSelectWhere, Str, False)
        If mHelp = True Then
            TxtItem.Text = mHead(1)
            TL.Text = mHead(2)
        Else
            TxtItem.Text = ""
            TL.Text = ""
        End If
    End Sub


    Private Sub TxtC02_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSupplier.KeyPress
        ' Only Enter (character 13) triggers the lookup; other keys type normally.
        If e.KeyChar <> ChrW(13) Then Exit Sub
        Call getC02Data(TxtSupplier.Text.Trim)
    End Sub
    Private Sub getC02Data(ByVal strKW As String)
        Dim MySql As String = ""
        Dim dt As New DataTable
        ' The first Ft_Like call gets an empty joiner and the next two get "or", so the keyword is
        ' tested against A01, C01 and C02 and "top 1" keeps a single match.
        MySql = "select top 1 a.A01,a.C02 from  TBA006 a  where "
        MySql &= Ft_Like("", "a.A01", strKW)
        MySql &= Ft_Like("or", "a.C01", strKW)
        MySql &= Ft_Like("or", "a.C02", strKW)
        ' The query's return value and a Nothing table are both checked; when either fails, both
        ' controls keep their current text.
        If Fun_Days.Fun_GetData(AdoConn1, MySql, dt, False) = True Then
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    ' A match replaces the typed keyword with the canonical A01 code; no match
                    ' blanks only the label and leaves the typed text.
                    TxtSupplier.Text = dt.Rows(0).Item(0).ToString
                    lblC02.Text = dt.Rows(0).Item(1).ToString
                Else
                    lblC02.Text = ""
                End If
            End If
        End If
    End Sub
    Private Sub TxtC02_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSupplier.DoubleClick
        Dim mHead() As String = Nothing
        Dim mHeadWidth() As Double = Nothing
        Dim DataArray() As String = Nothing
        Dim HelpSno() As String = Nothing
        Dim Str As String = ""
        Dim sql As String = ""
        Str = LanguageText("1298", "")
        ' Arrays are sized 3 and filled from index 1, so slot 0 is unused and slots 1 to 3 line up
        ' with the selected columns A01, C01, C02.
        ReDim mHead(3)
        ReDim mHeadWidth(3)
        ReDim DataArray(3)
        ReDim HelpSno(3)
        mHead(1) = "代碼" : mHeadWidth(1) = CDbl("1")
        mHead(2) = "名稱" : mHeadWidth(2) = CDbl("1")
        mHead(3) = "簡稱" : mHeadWidth(3) = CDbl("1")
        sql = " Select  a.A01,a.C01,a.C02 "
        ' The "1=1" base lets further "and" conditions be appended freely; C19='A' limits the
        ' list.
        sql &= " From TBA006 a Where 1=1  and a.C19='A' "
        sql &= " order by a.A01  "
        If frmSupplierQuest.gHelp(Str, sql, mHead, mHeadWidth, DataArray, HelpSno, "A", False) = True Then
            TxtSupplier.Text = DataArray(1)
            ' Slot 3 is C02, the same column the Enter lookup puts in lblC02.
            lblC02.Text = DataArray(3)
        Else
            TxtSupplier.Text = ""
            lblC02.Text = ""
        End If
    End Sub

    Private Sub ComboWarehouse_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboWarehouse.SelectionChangeCommitted
        ' SelectionChangeCommitted fires only on a user choice, so setting the warehouse from code
        ' does not rebuild the employee list.
        ComboLists(ComboEmp, funEmpSql("A", ComboWarehouse, True, "", 0), "space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
    End Sub

    Private Sub TxtC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC.TextChanged
        If TxtC.Text.Trim = "" Then LabC.Text = ""
    End Sub

    Private Sub TxtC02_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSupplier.TextChanged
        If TxtSupplier.Text.Trim = "" Then lblC02.Text = ""
    End Sub

    Private Sub TxtItem_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtItem.TextChanged
        If TxtItem.Text.Trim = "" Then TL.Text = ""
    End Sub


    Private Sub TxtC_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC.KeyPress
        If e.KeyChar <> ChrW(13) Then Exit Sub
        Dim ID As String = ""
        Dim FullName As String = ""
        If sub_Get_Cusid(TxtC.Text, ID, FullName) = True Then
            ' The box and label change only when the lookup succeeds with a non-empty ID;
            ' otherwise the typed text stays as entered.
            If ID <> "" Then
                TxtC.Text = ID
                LabC.Text = FullName
            End If
        End If
    End Sub


    Private Sub LinkLabType_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabType.LinkClicked
        gItemTypeAll_Prnfrom(Me, ComboType, TxtType, "", "I")
    End Sub

    Private Sub ComboType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboType.SelectedIndexChanged
        gItemTypeAll_PrnfromClear(ComboType, TxtType)
        ' Both the type box and the multi-item box are passed with ComboType, so a type change
        ' resets the item list chosen under the old type.
        gItemTypeAll_PrnfromClear(ComboType, Txtitem2)
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim DrArray() As String = Nothing
        Dim C01 As String = ""
        Dim First_Item As Boolean = False
        Dim strSNO As String = ""
        Try
            ' Both item inputs are reset before the picker opens, so cancelling leaves no old
            ' selection behind.
            Txtitem2.Text = ""
            Txtitem2.Tag = ""
            Txtitem2.BackColor = UnLockColor
            TxtItem.Text = ""
            frmItemSelectAll.gHelp(DrArray, "0", "2", "", C01, PuWarehouse, False, "", Me, Nothing, False, "", False)
            If DrArray.Length > 0 AndAlso Trim(DrArray(0)) <> "" Then
                For iCount As Integer = 0 To DrArray.Length - 1
                    ' Each picked value goes through SqlInsert and gets a trailing comma; two
                    ' picks give "v1,v2," before trimming.
                    strSNO &= String.Format("{0},", SqlInsert(DrArray(iCount), False))
                    First_Item = True
                Next
            End If
            If strSNO.Length > 0 Then
                ' Drops the last comma, so "v1,v2," becomes "v1,v2".
                strSNO = strSNO.Substring(0, strSNO.Length - 1)
            End If
            Txtitem2.Tag = strSNO
            Txtitem2.Text = strSNO
            ' First_Item is set only when the first entry is non-blank, so an empty pick leaves
            ' the overlay's visibility unchanged.
            If First_Item = True Then
                ' Txtitem2 is placed exactly over TxtItem, so the list replaces the single-item
                ' box on screen.
                Me.Txtitem2.Visible = True
                Me.Txtitem2.Left = Me.TxtItem.Left
                Me.Txtitem2.Top = Me.TxtItem.Top
                Me.Txtitem2.Width = Me.TxtItem.Width
            End If

        Catch ex As Exception
            ' If DrArray comes back Nothing, reading Length throws and execution lands here, which
            ' hides and empties the overlay.
            Txtitem2.Visible = False
            Txtitem2.Tag = ""
            Txtitem2.Text = ""
        End Try

    End Sub
    Private Sub CkprnTBB005_CheckedChanged(sender As Object, e As EventArgs) Handles CkprnTBB005.CheckedChanged
        ' The invoice combo and its label are shown only while this box is checked.
        If CkprnTBB005.Checked Then
            Label7.Visible = True
            Comboinv.Visible = True
        Else
            Label7.Visible = False
            Comboinv.Visible = False
        End If
    End Sub

    Private Sub LinkLabTypeWH_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabTypeWH.LinkClicked
        gWHAll_Prnfrom(Me, ComboWarehouse, TxtWH, "")
    End Sub
    Private Sub ComboWarehouse_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboWarehouse.SelectedIndexChanged
        gItemTypeAll_PrnfromClear(ComboWarehouse, TxtWH)
    End Sub

End Class
