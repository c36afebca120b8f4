' Handles the lookup controls of a ranking report form and reshapes its result table. Customer,
' item and TBA006 fields are filled either from help dialogs on double-click or from a direct
' lookup on Enter, each writing a code into the text box and a name into the label beside it.
' Picking a warehouse reloads the employee list, and the multi-item picker fills Txtitem2 and lays
' it over TxtItem. fix_tb folds variant names into one item, sums their figures and sorts by
' quantity or amount depending on rb1, the same choice that retitles CkRevomeZero.
Imports System
Imports System.IO.StringWriter
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Partial Public Class prnTradeRankingsItem
    Inherits System.Windows.Forms.Form

#Region "   初始化"

    Private Sub TxtC_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC.DoubleClick
        Dim mFlds() As String = Nothing
        Dim mFldL() As Double = Nothing
        Dim mRetInfo() As String = Nothing
        Dim mReturn() As String = Nothing
        Dim tdt As New DataTable
        Dim gInfoOk As Boolean = False
        Dim cWarehouse As String = ""
        Dim cPuType As String = ""
        Dim gOwner As Form = Nothing

        Call cusqryhead(mFlds, mFldL, mRetInfo, mReturn, gInfoOk, cWarehouse, cPuType, gOwner, Nothing, Nothing, "", False, False, "")

        ' On success the first and second returned entries become code and name; any other outcome
        ' clears both boxes.
        If gInfoOk Then
            TxtC.Text = mRetInfo(1)
            LabC.Text = mRetInfo(2)
        Else
            TxtC.Text = ""
            LabC.Text = ""
        End If
    End Sub

    Private Sub TxtItem_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtItem.DoubleClick
        Dim mFlds() As String = Nothing
        Dim mReturn() As String = Nothing
        Dim gInfoOk As Boolean = False
        Dim xdt As New DataTable
        Dim cWarehouse As String = ""
        Dim FunctionType As String = ""
        Dim gOwner As Form = Me
        Call itemqryhead(mFlds, mReturn, gInfoOk, xdt, gOwner, cWarehouse, FunctionType, False)

        ' Here the result is read from mFlds, not mReturn: entries 1 and 2 become the item code
        ' and its description, and cancelling clears both.
        If gInfoOk Then
            TxtItem.Text = mFlds(1)
            TL.Text = mFlds(2)
        Else
            TxtItem.Text = ""
            TL.Text = ""
        End If
    End Sub

    Private Sub TxtC02_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC02.KeyPress
        ' Enter starts a lookup with the trimmed text; other keys pass through untouched.
        If e.KeyChar = Chr(13) Then
            Call getC02Data(TxtC02.Text.Trim)
        End If
    End Sub

    Private Sub getC02Data(ByVal strKW As String)
        Dim dt As New DataTable
        Dim SqlStr As String = ""
        ' Matches the keyword against A01, C01 or C02 and keeps only the first row; A01 replaces
        ' the typed text and C02 goes to the label.
        SqlStr = "select top 1 a.A01,a.C02 from  TBA006 a  where "
        SqlStr &= Ft_Like("", "a.A01", strKW)
        SqlStr &= Ft_Like("or", "a.C01", strKW)
        SqlStr &= Ft_Like("or", "a.C02", strKW)
        ' If the query fails nothing changes; if it returns no rows only the label is cleared,
        ' leaving the typed keyword in place.
        If Fun_GetData(AdoConn1, SqlStr, dt, False) Then
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    TxtC02.Text = dt.Rows(0).Item(0).ToString
                    lblC02.Text = dt.Rows(0).Item(1).ToString
                Else
                    lblC02.Text = ""
                End If
            End If
        End If
    End Sub

    Private Sub TxtC02_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC02.DoubleClick
        Dim mFlds() As String = Nothing
        Dim mFldL() As Double = Nothing
        Dim mRetInfo() As String = Nothing
        Dim mReturn() As String = Nothing
        Dim gCaption As String = ""
        Dim SqlStr As String = ""
        gCaption = LanguageText("1298", "")
        ' Arrays are sized 3 and filled from index 1, so slot 0 stays unused; the three headers
        ' (code, name, short name) follow the A01, C01, C02 column order.
        ReDim mFlds(3)
        ReDim mFldL(3)
        ReDim mRetInfo(3)
        ReDim mReturn(3)
        mFlds(1) = "代碼"
        mFldL(1) = CDbl("1")
        mFlds(2) = "名稱"
        mFldL(2) = CDbl("1")
        mFlds(3) = "簡稱"
        mFldL(3) = CDbl("1")
        SqlStr = " Select  a.A01,a.C01,a.C02 "
        ' Only rows with C19 = 'A' are offered.
        SqlStr &= " From TBA006 a Where 1=1  and a.C19='A' "
        SqlStr &= " order by a.A01  "
        ' Entries 1 and 3 of the selection go to the box and label; cancelling clears both.
        If frmSupplierQuest.gHelp(gCaption, SqlStr, mFlds, mFldL, mRetInfo, mReturn, "A", False) Then
            TxtC02.Text = mRetInfo(1)
            lblC02.Text = mRetInfo(3)
        Else
            TxtC02.Text = ""
            lblC02.Text = ""
        End If
    End Sub

    Private Sub ComboWarehouse_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles ComboWarehouse.SelectionChangeCommitted
        ' Rebuilds the employee list for the newly committed warehouse so the two combos stay
        ' consistent.
        Call ComboLists(ComboEmp, funEmpSql("A", ComboWarehouse, True, "", 0), "space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
    End Sub


    ''' <summary>
    ''' 整理資料,加入商品關鍵字分類,以利作匯總
    ''' </summary>
    Private Sub fix_tb(ByRef mydt As DataTable)
        Dim i As Integer = 0
        Dim tmpS As String = ""
        Dim tmpOk As String = ""
        Dim tmpFull As String
        Dim tmpC As String
        Dim tmpD As String
        Dim tmpE As String
        Dim tmpF As String

        ' First pass derives 商品全名 by cutting the name at the first '-', else the first '_', else
        ' at the last '(' when the first ')' is the final character. Example: 商品A_黑 becomes 商品A
        ' and 商品B(大) becomes 商品B; a name with none of these keeps itself.
        For i = 0 To mydt.Rows.Count - 1
            tmpS = mydt.Rows(i).Item("商品名稱").ToString.Trim
            tmpOk = tmpS
            Dim isFind As Boolean = False
            If InStr_fw(tmpS, "-") <> 0 Then
                tmpOk = tmpS.Remove(tmpS.IndexOf("-"))
                isFind = True
            End If
            If Not isFind AndAlso InStr_fw(tmpS, "_") <> 0 Then
                tmpOk = tmpS.Remove(tmpS.IndexOf("_"))
                isFind = True
            End If
            If Not isFind AndAlso (InStr_fw(tmpS, ")") <> 0 And tmpS.IndexOf(")") = tmpS.Length - 1) Then
                tmpOk = tmpS.Remove(tmpS.LastIndexOf("("))
                isFind = True
            End If
            If tmpS = tmpOk Then
                mydt.Rows(i).Item("商品全名") = tmpS.Trim
            Else
                mydt.Rows(i).Item("商品全名") = tmpOk.Trim
            End If

        Next

        tmpFull = ""
        tmpC = ""
        tmpD = ""
        tmpE = ""
        tmpF = ""
        ' Sorting by the folded name puts variants of one item next to each other, which the
        ' following pass relies on.
        mydt.DefaultView.Sort = "商品全名"
        ' mydt is ByRef, so the sorted copy replaces the caller's table.
        mydt = mydt.DefaultView.ToTable.Copy

        '標註一樣項目
        For i = 0 To mydt.Rows.Count - 1
            ' The first row of each run of equal folded names (compared trimmed and upper-cased)
            ' supplies code, name, category and unit; later rows in the run are overwritten with
            ' them so they all share one grouping key.
            If tmpFull.Trim.ToUpper <> mydt.Rows(i).Item("商品全名").ToString.Trim.ToUpper Then
                tmpFull = mydt.Rows(i).Item("商品全名").ToString.Trim
                tmpC = mydt.Rows(i).Item("商品代碼").ToString.Trim
                tmpD = mydt.Rows(i).Item("商品名稱").ToString.Trim
                tmpE = mydt.Rows(i).Item("商品分類代碼").ToString.Trim
                tmpF = mydt.Rows(i).Item("單位").ToString.Trim
            Else
                mydt.Rows(i).Item("商品代碼") = tmpC
                mydt.Rows(i).Item("商品名稱") = tmpD
                mydt.Rows(i).Item("商品全名") = tmpFull
                mydt.Rows(i).Item("商品分類代碼") = tmpE
                mydt.Rows(i).Item("單位") = tmpF
            End If
        Next
        Dim tmp_dt As New DataTable

        ' Copying and clearing gives an empty table with the same columns to receive the grouped
        ' rows.
        tmp_dt = mydt.Copy
        tmp_dt.Rows.Clear()

        '項目匯總
        Dim result As Object = From row As DataRow In mydt.Rows _
                     Group By 商品代碼 = row("商品代碼").ToString.Trim, _
                     商品名稱 = row("商品名稱").ToString.Trim, _
                     商品全名 = row("商品全名").ToString.Trim, _
                     商品分類代碼 = row("商品分類代碼").ToString.Trim, _
                     單位 = row("單位").ToString.Trim _
                     Into g = Group, 庫存量 = Sum(Convert.ToDouble(row("庫存量"))), 數量 = Sum(Convert.ToDouble(row("數量"))), 數量佔比 = Sum(Convert.ToDouble(row("數量佔比"))), 小計 = Sum(Convert.ToDouble(row("小計"))), 小計佔比 = Sum(Convert.ToDouble(row("小計佔比"))) _
                     Select New With {
                     .商品代碼 = 商品代碼,
                     .商品名稱 = 商品名稱,
                     .庫存量 = 庫存量,
                     .數量 = 數量,
                     .數量佔比 = 數量佔比,
                     .小計 = 小計,
                     .小計佔比 = 小計佔比,
                     .商品分類代碼 = 商品分類代碼,
                     .單位 = 單位,
                     .商品全名 = 商品全名
                     }

        ' The query groups by the five key columns and sums stock, quantity, both shares and
        ' subtotal; e.g. 商品A_黑 with 數量 3 and 商品A_白 with 數量 5 end up as one 商品A row with 數量 8 and
        ' the first sorted row's code. Each group is copied into tmp_dt through late-bound member
        ' access.
        For Each item As Object In result
            Dim newDR As DataRow = tmp_dt.NewRow
            newDR("商品代碼") = item.商品代碼
            newDR("商品名稱") = item.商品名稱
            newDR("庫存量") = item.庫存量
            newDR("數量") = item.數量
            newDR("數量佔比") = item.數量佔比
            newDR("小計") = item.小計
            newDR("小計佔比") = item.小計佔比
            newDR("商品分類代碼") = item.商品分類代碼
            newDR("單位") = item.單位
            newDR("商品全名") = item.商品全名

            tmp_dt.Rows.Add(newDR)
        Next
        ' The sort follows the same rb1/rb2 choice that retitles CkRevomeZero: quantity descending
        ' when rb1 is checked, otherwise subtotal descending.
        If rb1.Checked Then
            tmp_dt.DefaultView.Sort = "數量 desc"
        Else
            tmp_dt.DefaultView.Sort = "小計 desc"
        End If

        ' The ranked table is handed back to the caller through the ByRef parameter.
        mydt = tmp_dt.DefaultView.ToTable.Copy
    End Sub

    Private Sub TxtC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC.KeyPress
        If e.KeyChar = Chr(13) Then
            Dim cInfo As String = ""
            Dim cName As String = ""
            ' The boxes change only when sub_Get_Cusid succeeds with a non-empty code; otherwise
            ' the typed text remains.
            If sub_Get_Cusid(TxtC.Text, cInfo, cName) Then
                If cInfo <> "" Then
                    TxtC.Text = cInfo
                    LabC.Text = cName
                End If
            End If
        End If

    End Sub

    Private Sub TxtItem_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtItem.TextChanged
        ' Emptying the item code also clears its description label.
        If TxtItem.Text.Trim = "" Then
            TL.Text = ""
        End If
    End Sub

    Private Sub LinkLabType_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabType.LinkClicked
        Call gItemTypeAll_Prnfrom(Me, ComboType, TxtType, "", "I")
    End Sub

    Private Sub ComboType_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboType.SelectedIndexChanged
        ' Changing the type clears both the type filter and the multi-item list.
        Call gItemTypeAll_PrnfromClear(ComboType, TxtType)
        Call gItemTypeAll_PrnfromClear(ComboType, Txtitem2)
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim mN() As String = Nothing
        Dim mItem As String = ""
        Dim CanOk As Boolean = False
        Dim cNo As String = ""
        Try
            ' Any earlier multi-item selection and the single item code are cleared before the
            ' picker opens.
            Txtitem2.Text = "" : Txtitem2.Tag = ""
            Txtitem2.BackColor = UnLockColor
            TxtItem.Text = ""
            Call frmItemSelectAll.gHelp(mN, "0", "2", "", mItem, PuWarehouse, False, "", Me, Nothing, False, "", False)
            ' Entries are joined only when the first is non-blank; if mN is left Nothing, reading
            ' Length throws and the Catch hides and clears the box.
            If mN.Length > 0 AndAlso Trim(mN(0)) <> "" Then
                For i As Integer = 0 To mN.Length - 1
                    cNo &= String.Format("{0},", SqlInsert(mN(i), False))
                    CanOk = True
                Next
            End If
            ' Drops the trailing comma: entries e1 and e2 give "e1,e2," and then "e1,e2", each
            ' passed through SqlInsert first.
            If cNo.Length > 0 Then cNo = cNo.Substring(0, cNo.Length - 1)
            Txtitem2.Tag = cNo
            Txtitem2.Text = cNo
            ' Txtitem2 is shown on top of TxtItem by copying its position and width.
            If CanOk Then
                Txtitem2.Visible = True
                Txtitem2.Left = TxtItem.Left
                Txtitem2.Top = TxtItem.Top
                Txtitem2.Width = TxtItem.Width
            End If
        Catch ex As Exception
            Txtitem2.Visible = False
            Txtitem2.Tag = ""
            Txtitem2.Text = ""

        End Try
    End Sub

    Private Sub rb1_CheckedChanged(sender As Object, e As System.EventArgs) Handles rb1.CheckedChanged, rb2.CheckedChanged
        ' Handles both radio buttons so the caption follows whichever is checked.
        If rb1.Checked = True Then
            CkRevomeZero.Text = "排除銷售量為0"
        Else
            CkRevomeZero.Text = "排除銷售額為0"
        End If
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' Explains the two analysis modes; the style example matches how fix_tb folds 商品A_黑 and
        ' 商品A_白 into 商品A.
        Dim S1 As String = "實體商品:" & strNewLine & "例:【商品A_黑】【商品A_白】，則2者皆會分析" & strNewLine2
        S1 &= "商品款式:" & strNewLine & "例:【商品A_黑】【商品A_白】，則會匯總成【商品A】進行分析"
        MsgBox_fw(S1, MsgBoxStyle.OkOnly, "")
    End Sub

#End Region

End Class
