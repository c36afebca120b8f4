' Lets the user pick a selling price for one goods row of a caller's grid and writes that choice
' back into the row's DataTable. setPrice is the entry point: it records the product code and
' opens the form modally. The Load handler then runs inside ShowDialog, fills up to three lists
' (customer sale history, identity price rules, per-location prices) through SHOWDATA, and maps
' the row's column positions from the owner form. Clicking a list's value cell, or the staff or
' original price button, stores the choice in mon_type1 and the public fields and closes the form.
' setPrice then sets unit price, amount, discount and remark in the row, and saves the open tab
' through Ini_rw.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Management
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Math


Public Class frmSaleOff2
    ''' <summary>
    ''' Outcome code set by the clicked control just before closing: "staff", "price", "cus_price",
    ''' "wh_price" or "cust_diff_price". setPrice branches on it after ShowDialog returns; while it
    ''' stays empty, no branch runs and the row is left untouched.
    ''' </summary>
    Public mon_type1 As String = ""
    ''' <summary>
    ''' Column indexes into the caller's row, set in the Load handler according to the owner form.
    ''' setPrice writes through the 商品 positions; they stay 0 for any owner that Load does not map.
    ''' </summary>
    Dim P商品售價位置 As Integer
    Dim P服務售價位置 As Integer
    Dim P商品折扣位置 As Integer
    Dim P員購價位置 As Integer
    Dim P服務折扣位置 As Integer
    Dim P商品備註位置 As Integer
    Dim P服務備註位置 As Integer
    Dim P商品原價位置 As Integer
    Dim P服務原價位置 As Integer
    Dim P商品名稱位置 As Integer
    Dim P服務名稱位置 As Integer
    Dim P商品金額位置 As Integer
    Dim P服務金額位置 As Integer
    Dim P商品數量位置 As Integer
    Private gv2 As DataGridView
    Private gv1 As DataGridView
    Dim PrevResizeX As Long = 0
    Dim PrevResizeY As Long = 0
    ''' <summary>
    ''' Rows behind DataGridView1, the per-location prices loaded by ShowGrid.
    ''' </summary>
    Dim mydt2 As New DataTable
    ''' <summary>
    ''' Rows behind DataGridView0, the identity price rules loaded by ShowGrid0.
    ''' </summary>
    Dim mydt3 As New DataTable
    ''' <summary>
    ''' Rows behind DataGridView2, the customer price history loaded by ShowGrid2.
    ''' </summary>
    Dim mydt_diffamt As New DataTable
    Dim mycnStr As String
    Dim edit1 As Boolean = False
    Dim EXEC1 As Boolean = False
    Dim allow1 As Boolean = False
    ''' <summary>
    ''' Positions in DataGridView1 that follow the SELECT order in ShowGrid: product code, product
    ''' name, location code, location name, then the location price at 4, which is the column
    ''' DataGridView1_CellContentClick acts on.
    ''' </summary>
    Dim ColA01 As Short = 0
    Dim ColA01N As Object = 1
    Dim ColA02 As Short = 2
    Dim COlA02N As Short = 3
    Dim ColC01 As Short = 4
    Dim ColC05 As Short = 5
    Dim InputMoney As Boolean = False
    Dim BO_MONEY As Boolean = False
    Dim LAST_TAP As Integer = 0
    Const G2ColA01 As Integer = 0
    Const G2ColA02 As Integer = 4
    Const G2ColA02Name As Integer = 5
    Const G2ColE01 As Integer = 1
    Const G2ColA03 As Integer = 2
    Const G2ColA03Name As Integer = 3
    Const G2ColC01Amt As Integer = 6
    Const G2ColC01 As Integer = 7
    Const G2ColC02 As Integer = 8
    Const G2ColC03 As Integer = 9
    Const G2ColC04 As Integer = 10
    Const G2ColC04Name As Integer = 11
    ''' <summary>
    ''' Product code of the row being priced, taken from its C01 column in setPrice; every query in
    ''' this form filters on it.
    ''' </summary>
    Public proid As String = ""
    ''' <summary>
    ''' Location picked in DataGridView1. wh_price also carries the unit price picked from the
    ''' customer history list.
    ''' </summary>
    Public wh_id As String = ""
    Public wh_name As String = ""
    Public wh_price As String = ""
    ''' <summary>
    ''' Identity rule picked in DataGridView0. A cuskind_type of "A" makes setPrice treat
    ''' cuskind_price as a discount percentage; any other type makes it a fixed unit price.
    ''' </summary>
    Public cuskind_id As String = ""
    Public cuskind_name As String = ""
    ''' <summary>
    ''' When True, ShowGrid and ShowGrid0 use a 14-point font and 35-pixel rows, and tab changes
    ''' reapply that height.
    ''' </summary>
    Public mybolPos As Boolean = False
    ''' <summary>
    ''' Customer code passed to setPrice; when empty, the history page is removed and the history
    ''' query never runs.
    ''' </summary>
    Private my_顧客代號 As String = ""
    Public cuskind_type As String = ""
    Public cuskind_price As String = ""
    ''' <summary>
    ''' Chooses the staff price; setPrice copies the P員購價位置 column into the sale price.
    ''' </summary>
    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        mon_type1 = "staff"
        Me.Close()
    End Sub

    ''' <summary>
    ''' Chooses the product's original price; setPrice restores P商品原價位置 as the sale price and clears
    ''' the remark.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        mon_type1 = "price"
        Me.Close()
    End Sub
    ''' <summary>
    ''' Only the value column (6) selects a rule. Sorting is turned off for every column in
    ''' ShowGrid0, so the clicked grid row index addresses the same mydt3 row read here.
    ''' </summary>
    Private Sub DataGridView0_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView0.CellContentClick
        Dim keycolumn As Integer

        If DataGridView0.RowCount <= 0 OrElse DataGridView0.CurrentCell.RowIndex < 0 Then
            Return
        End If

        keycolumn = e.ColumnIndex

        Select Case keycolumn
            Case 6
                mon_type1 = "cus_price"
                cuskind_id = mydt3.Rows(e.RowIndex).Item("身份代碼").ToString.Trim
                cuskind_name = mydt3.Rows(e.RowIndex).Item("身份名稱").ToString.Trim
                cuskind_price = mydt3.Rows(e.RowIndex).Item("值").ToString.Trim
                cuskind_type = mydt3.Rows(e.RowIndex).Item("類型ID").ToString.Trim
                Me.Close()
        End Select

    End Sub
    ''' <summary>
    ''' Only the location price column (4, ColC01) selects a price. The row index maps straight onto
    ''' mydt2 because ShowGrid disables sorting.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Dim keycolumn As Integer

        If DataGridView1.RowCount <= 0 OrElse DataGridView1.CurrentCell.RowIndex < 0 Then
            Return
        End If

        keycolumn = e.ColumnIndex

        Select Case keycolumn
            Case 4
                mon_type1 = "wh_price"
                wh_id = mydt2.Rows(e.RowIndex).Item("A02").ToString.Trim
                wh_price = mydt2.Rows(e.RowIndex).Item("C01").ToString.Trim
                wh_name = mydt2.Rows(e.RowIndex).Item("A02N").ToString.Trim
                Me.Close()
        End Select

    End Sub
    ''' <summary>
    ''' Column 1 holds T2, the unit price of an earlier sale. It is converted with CDBL_X and kept
    ''' in wh_price, so setPrice reads the same field as for a location price.
    ''' </summary>
    Private Sub DataGridView2_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        Dim keycolumn As Integer

        If DataGridView2.RowCount <= 0 OrElse DataGridView2.CurrentCell.RowIndex < 0 Then
            Return
        End If

        keycolumn = e.ColumnIndex

        Select Case keycolumn
            Case 1
                mon_type1 = "cust_diff_price"
                wh_price = CDBL_X(mydt_diffamt.Rows(e.RowIndex).Item("T2").ToString.Trim)
                Me.Close()
        End Select

    End Sub

    ''' <summary>
    ''' Reloads the history list for the dates now in TxtDay1 and TxtDay2; with no customer code
    ''' there is nothing to filter on.
    ''' </summary>
    Private Sub btnQry_Click(sender As System.Object, e As System.EventArgs) Handles btnQry.Click
        If my_顧客代號.Trim = "" Then
            Exit Sub
        End If
        ShowGrid2()
    End Sub

    ''' <summary>
    ''' Saves the form's position under a key per owner form so Load can reopen it in the same
    ''' place. Owners other than the four item forms save nothing.
    ''' </summary>
    Private Sub frmMainSQLup_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Dim mydata As String
        If Owner Is Nothing = False Then
            If Owner.Name = "frmItem" Then
                mydata = Me.Location.X.ToString
                Ini_rw("MIDEREL", "frmitem_1_X", mydata, True, True)
                mydata = Me.Location.Y.ToString
                If Ini_rw("MIDEREL", "frmitem_1_Y", mydata, True, True) Then
                End If
            ElseIf Owner.Name = "frmItemSelectAll" Then
                mydata = Me.Location.X.ToString
                Ini_rw("MIDEREL", "frmItemSelectAll_1_X", mydata, True, True)
                mydata = Me.Location.Y.ToString
                If Ini_rw("MIDEREL", "frmItemSelectAll_1_Y", mydata, True, True) Then
                End If
            ElseIf Owner.Name = "frmItemQuest" Then
                mydata = Me.Location.X.ToString
                Ini_rw("MIDEREL", "frmItemQuest_1_X", mydata, True, True)
                mydata = Me.Location.Y.ToString
                If Ini_rw("MIDEREL", "frmItemQuest_1_Y", mydata, True, True) Then
                End If
            ElseIf Owner.Name = "frmItemMain" Then
                mydata = Me.Location.X.ToString
                Ini_rw("MIDEREL", "frmItemMain_1_X", mydata, True, True)
                mydata = Me.Location.Y.ToString
                Ini_rw("MIDEREL", "frmItemMain_1_Y", mydata, True, True)
            End If
        End If
        ' A disposed form cannot be shown again, so every setPrice call needs a new instance once
        ' this has run.
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Returned by setPrice. It starts True and only Button2 sets it False, when the owner is
    ''' missing or is not one of the item forms.
    ''' </summary>
    Public RE_VALUE As Boolean = True
    ''' <summary>
    ''' With bolShow False, shows the form modally and then reprices row intIndex of dt3 according
    ''' to the choice. With bolShow True, opens the form non-modally with the staff and price
    ''' buttons and the rule and location grids disabled, returns at once, and leaves dt3 unchanged.
    ''' </summary>
    Public Function setPrice(Optional ByRef dt3 As DataTable = Nothing, Optional ByVal intIndex As Integer = 0, Optional ByRef price_name As String = "", Optional bolpos As Boolean = False, Optional bolShow As Boolean = False, Optional Opby_顧客代號 As String = "") As Boolean
        my_顧客代號 = Opby_顧客代號
        If bolShow = False Then
            mybolPos = bolpos
            ' Must be set before ShowDialog, because Load runs inside that call and queries by
            ' proid.
            proid = dt3.Rows(intIndex).Item("C01").ToString.Trim
            ' Blocks until a choice or Button2 closes or hides the form. Load has set the P column
            ' positions by the time this returns.
            Me.ShowDialog()
            If mon_type1 = "staff" Then
                ' A non-empty C17 leaves the row as it was in this branch and the next three; only
                ' the history choice further down ignores C17.
                If dt3.Rows(intIndex).Item("C17").ToString.Trim = "" Then
                    dt3.Rows(intIndex).Item(P商品售價位置) = dt3.Rows(intIndex).Item(P員購價位置)
                    ' Amount is price times quantity, rounded by RoundS with intRound: for
                    ' example, a staff price of 80 and a quantity of 3 give 240.
                    dt3.Rows(intIndex).Item(P商品金額位置) = RoundS(CDbl(dt3.Rows(intIndex).Item(P商品售價位置)) * CDbl(dt3.Rows(intIndex).Item(P商品數量位置)), intRound)
                    ' A discount of "100" means the full unit price is charged; the "A" branch
                    ' below shows the value is applied as a percentage of the amount.
                    dt3.Rows(intIndex).Item(P商品折扣位置) = "100"
                    ' The remark keeps the product name, the pub_手動折扣 marker, the new unit price
                    ' and the original unit price, so the row shows where its price came from.
                    dt3.Rows(intIndex).Item(P商品備註位置) = dt3.Rows(intIndex).Item(P商品名稱位置) & " " & _
                                                            "[" & pub_手動折扣 & fw("] 員工價: ") & FormatRound(dt3.Rows(intIndex).Item(P員購價位置), False, False) & _
                                                            fw(" 原單價: ") & FormatRound(dt3.Rows(intIndex).Item(P商品原價位置), False, False)
                    price_name = fw("員工價:") & FormatRound(dt3.Rows(intIndex).Item(P員購價位置), False, False)
                    RE_VALUE = True
                End If
            ElseIf mon_type1 = "price" Then
                If dt3.Rows(intIndex).Item("C17").ToString.Trim = "" Then
                    dt3.Rows(intIndex).Item(P商品售價位置) = dt3.Rows(intIndex).Item(P商品原價位置)
                    dt3.Rows(intIndex).Item(P商品金額位置) = RoundS(CDbl(dt3.Rows(intIndex).Item(P商品售價位置)) * CDbl(dt3.Rows(intIndex).Item(P商品數量位置)), intRound)
                    dt3.Rows(intIndex).Item(P商品折扣位置) = "100"
                    ' Going back to the original price clears any earlier remark.
                    dt3.Rows(intIndex).Item(P商品備註位置) = ""
                    price_name = fw("售價:") & dt3.Rows(intIndex).Item(P商品原價位置)
                    RE_VALUE = True
                End If
            ElseIf mon_type1 = "cus_price" Then
                If dt3.Rows(intIndex).Item("C17").ToString.Trim = "" Then
                    ' Type "A" keeps the unit price and stores the rule value as the discount. For
                    ' a unit price of 200, quantity 2 and value 90, the amount is 400, then 400 *
                    ' 90 / 100 = 360. This path does not call RoundS.
                    If cuskind_type = "A" Then
                        dt3.Rows(intIndex).Item(P商品折扣位置) = cuskind_price
                        dt3.Rows(intIndex).Item(P商品金額位置) = Convert.ToDouble(dt3.Rows(intIndex).Item(P商品售價位置)) * Convert.ToDouble(dt3.Rows(intIndex).Item(P商品數量位置))
                        dt3.Rows(intIndex).Item(P商品金額位置) = dt3.Rows(intIndex).Item(P商品金額位置) * dt3.Rows(intIndex).Item(P商品折扣位置) / 100
                        dt3.Rows(intIndex).Item(P商品備註位置) = dt3.Rows(intIndex).Item(P商品名稱位置) & " " & _
                                                                "[" & pub_手動折扣 & fw("] " & cuskind_name & " 折數 ") & cuskind_price & _
                                                               fw("% 原單價: ") & FormatRound(dt3.Rows(intIndex).Item(P商品原價位置), False, False)
                        price_name = fw(cuskind_name & " 折數 ") & cuskind_price
                    Else
                        ' Any other type makes the rule value the unit price. The amount is that
                        ' price times quantity, with no RoundS, and the discount is reset to 100.
                        dt3.Rows(intIndex).Item(P商品售價位置) = cuskind_price
                        dt3.Rows(intIndex).Item(P商品金額位置) = Convert.ToDouble(dt3.Rows(intIndex).Item(P商品售價位置)) * Convert.ToDouble(dt3.Rows(intIndex).Item(P商品數量位置))
                        dt3.Rows(intIndex).Item(P商品折扣位置) = "100"
                        dt3.Rows(intIndex).Item(P商品備註位置) = dt3.Rows(intIndex).Item(P商品名稱位置) & " " & _
                                                                 "[" & pub_手動折扣 & fw("] " & cuskind_name & " 特價: ") & cuskind_price & _
                                                                 fw(" 原單價: ") & FormatRound(dt3.Rows(intIndex).Item(P商品原價位置), False, False)
                        price_name = fw(cuskind_name & " 特價: ") & cuskind_price
                    End If

                    RE_VALUE = True
                End If
            ElseIf mon_type1 = "wh_price" Then
                If dt3.Rows(intIndex).Item("C17").ToString.Trim = "" Then
                    ' wh_price is a string here; the next line converts the stored price with CDbl
                    ' before multiplying.
                    dt3.Rows(intIndex).Item(P商品售價位置) = wh_price
                    dt3.Rows(intIndex).Item(P商品金額位置) = RoundS(CDbl(dt3.Rows(intIndex).Item(P商品售價位置)) * CDbl(dt3.Rows(intIndex).Item(P商品數量位置)), intRound)
                    dt3.Rows(intIndex).Item(P商品折扣位置) = "100"
                    dt3.Rows(intIndex).Item(P商品備註位置) = dt3.Rows(intIndex).Item(P商品名稱位置) & " " & _
                                                             "[" & pub_手動折扣 & fw("] " & wh_name & "價: ") & wh_price & _
                                                             fw(" 原單價: ") & FormatRound(dt3.Rows(intIndex).Item(P商品原價位置), False, False)
                    price_name = fw(wh_name & "價:") & wh_price
                    RE_VALUE = True
                End If
            ElseIf mon_type1 = "cust_diff_price" Then
                ' This branch has no C17 check, so a history price is written even on rows the
                ' branches above would skip. The remark uses pub_顧客歷史單價 as its marker.
                dt3.Rows(intIndex).Item(P商品售價位置) = wh_price
                dt3.Rows(intIndex).Item(P商品金額位置) = RoundS(CDbl(dt3.Rows(intIndex).Item(P商品售價位置)) * CDbl(dt3.Rows(intIndex).Item(P商品數量位置)), intRound)
                dt3.Rows(intIndex).Item(P商品折扣位置) = "100"
                dt3.Rows(intIndex).Item(P商品備註位置) = dt3.Rows(intIndex).Item(P商品名稱位置) & " " & _
                                                         "[" & pub_顧客歷史單價 & fw("] " & wh_name & "價: ") & wh_price & _
                                                         fw(" 原單價: ") & FormatRound(dt3.Rows(intIndex).Item(P商品原價位置), False, False)
                price_name = fw(wh_name & "價:") & wh_price
                RE_VALUE = True
            End If
        Else
            ' Browse mode: the choosing buttons and the rule and location grids are disabled; the
            ' history grid stays enabled.
            mybolPos = False
            btnSet.Enabled = False
            Button1.Enabled = False
            DataGridView0.Enabled = False
            DataGridView1.Enabled = False
            SHOWDATA()
            ' Show returns at once, so nothing below it waits for a choice and dt3 is never
            ' written in this mode.
            Me.Show()
        End If

        ' Runs in both modes. The stored index is positional, counted over the pages that SHOWDATA
        ' left in place.
        ini_rw("MIDEREL", "saleoff_page", TabControl4.SelectedIndex.ToString, True, True)

        Return RE_VALUE
    End Function
    ''' <summary>
    ''' Runs when the form is first displayed. It sets title, icon, fonts and IME, fills the date
    ''' range and the lists, restores the last tab, maps the caller's row columns from the owner
    ''' form, and places the form.
    ''' </summary>
    Private Sub frmMainSQLup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & _
                        Me.Text
        Me.Icon = MBastIn.AppFromIcon
        SetFontSize(Me)
        ImeSet(Me, "TextBox", ImeMode.OnHalf, "txtoff", ImeMode.Disable)

        If Owner Is Nothing = False Then
            If Owner.Name = "frmItem" Then
                ' For the frmItem owner, the rule list is visible only when pub_del1 is True after
                ' the EZ_POWER call.
                EZ_POWER(frmItem.myFromID, True, edit1, pub_del1, True, Nothing, Nothing, Nothing, Nothing, True)
                If pub_del1 = False Then
                    DataGridView0.Visible = False
                Else
                    DataGridView0.Visible = True
                End If
            End If
        End If
        Dim sjanfrom, sjanto As String

        ' The range runs from 1 January of last year to 31 December of the year three months
        ' ahead. In October, three months ahead falls in the next year, so the range ends at the
        ' next year's year end; in May it ends at this year's.
        sjanfrom = DateTime.Now.AddYears(-1).ToString("yyyy/01/01", System.Globalization.CultureInfo.InvariantCulture)
        sjanto = (DateTime.Now.AddMonths(3)).ToString("yyyy/12/31", System.Globalization.CultureInfo.InvariantCulture)
        TxtDay1.Text = sjanfrom
        TxtDay2.Text = sjanto
        TxtDay1.BackColor = SelectColor
        TxtDay2.BackColor = SelectColor
        ' Loads the lists and removes pages before the saved tab index is applied, so the index
        ' counts the same remaining pages it was saved against.
        Call SHOWDATA()
        Try
            Dim myvalue As String = "0"
            If ini_rw("MIDEREL", "saleoff_page", myvalue, False, True) Then
                ' A value that converts to 0 is reset to "0". An index past the last page makes
                ' SelectTab throw; the empty Catch absorbs that and the current tab stays
                ' selected.
                If CDBL_X(myvalue) = 0 Then
                    myvalue = "0"
                End If
                Me.TabControl4.SelectTab(CINT_X(myvalue))
            End If
        Catch ex As Exception

        End Try

        ' The three sales owners share one fixed column layout, and frmQuotation supplies its own
        ' column constants. For any other owner the positions stay 0 and gv1/gv2 stay unset.
        If Me.Owner.Name = "frmDailySale" Then

            P服務折扣位置 = 5

            ' Fixed layout: name 3, quantity 4, sale price 6, amount 7, discount 8, staff price
            ' 17, remark 18, original price 31.
            P商品售價位置 = 6
            P服務售價位置 = 3
            P員購價位置 = 17

            P商品折扣位置 = 8
            P商品備註位置 = 18
            P服務備註位置 = 13

            P商品原價位置 = 31
            P服務原價位置 = 21

            P商品名稱位置 = 3
            P服務名稱位置 = 2

            P商品金額位置 = 7
            P服務金額位置 = 4

            P商品數量位置 = 4
            gv2 = CType(Me.Owner, frmDailySale).DataGridView2
            gv1 = CType(Me.Owner, frmDailySale).DataGridView1

        ElseIf Me.Owner.Name = "frmNumeric" Then

            P服務折扣位置 = 5

            P商品售價位置 = 6
            P服務售價位置 = 3
            P員購價位置 = 17

            P商品折扣位置 = 8
            P商品備註位置 = 18
            P服務備註位置 = 13

            P商品原價位置 = 31
            P服務原價位置 = 21

            P商品名稱位置 = 3
            P服務名稱位置 = 2

            P商品金額位置 = 7
            P服務金額位置 = 4

            P商品數量位置 = 4
            ' frmNumeric is itself owned by frmDailySalePOSEZ, so the grids are taken from that
            ' form.
            gv2 = CType(CType(Me.Owner, frmNumeric).Owner, frmDailySalePOSEZ).DataGridView2
            gv1 = CType(CType(Me.Owner, frmNumeric).Owner, frmDailySalePOSEZ).DataGridView1

        ElseIf Me.Owner.Name = "frmCustOrder" Then

            P服務折扣位置 = 5

            P商品售價位置 = 6
            P服務售價位置 = 3
            P員購價位置 = 17

            P商品折扣位置 = 8
            P商品備註位置 = 18
            P服務備註位置 = 13

            P商品原價位置 = 31
            P服務原價位置 = 21

            P商品名稱位置 = 3
            P服務名稱位置 = 2

            P商品金額位置 = 7
            P服務金額位置 = 4

            P商品數量位置 = 4
            gv2 = CType(Me.Owner, frmCustOrder).DataGridView2
            gv1 = CType(Me.Owner, frmCustOrder).DataGridView1
        ElseIf Me.Owner.Name = "frmQuotation" Then

            P服務折扣位置 = frmQuotation.ColC07

            P商品售價位置 = frmQuotation.ItemColC03
            P服務售價位置 = frmQuotation.ColC02
            P員購價位置 = frmQuotation.ItemColstaffp

            P商品折扣位置 = frmQuotation.ItemColC06
            P商品備註位置 = frmQuotation.ItemColC11
            P服務備註位置 = frmQuotation.ColC18

            P商品原價位置 = frmQuotation.ItemColDefAmt
            P服務原價位置 = frmQuotation.ColDefAmt

            P商品名稱位置 = frmQuotation.ItemColC01Name
            P服務名稱位置 = frmQuotation.ColC01Name

            P商品金額位置 = frmQuotation.ItemColC04
            P服務金額位置 = frmQuotation.ColC03

            P商品數量位置 = frmQuotation.ItemColC02
            gv2 = CType(Me.Owner, frmQuotation).DataGridView2
            gv1 = CType(Me.Owner, frmQuotation).DataGridView1
        ElseIf Me.Owner.Name = "frmItem" Then
            ' Default position for frmItem: the right edge lines up with the owner's right edge,
            ' 150 pixels below the owner's top. A saved position read below overrides it.
            Me.Location = New Point(Me.Owner.Location.X + (Me.Owner.Width - Me.Width), _
                                    Me.Owner.Location.Y + 150)
        End If
        ' Restores the position saved by FormClosed or Button2. Both coordinates must have been
        ' stored; otherwise the current location is kept.
        If Owner Is Nothing = False Then
            Dim myX As String = ""
            Dim myY As String = ""

            If Owner.Name = "frmItem" Then
                Ini_rw("MIDEREL", "frmitem_1_X", myX, False, True)
                Ini_rw("MIDEREL", "frmitem_1_Y", myY, False, True)
                If myX <> "" And myY <> "" Then
                    Me.Location = New Point(CDBL_X(myX), CDBL_X(myY))
                    Return
                End If
            ElseIf Owner.Name = "frmItemSelectAll" Then
                Ini_rw("MIDEREL", "frmItemSelectAll_1_X", myX, False, True)
                Ini_rw("MIDEREL", "frmItemSelectAll_1_Y", myY, False, True)
                If myX <> "" And myY <> "" Then
                    Me.Location = New Point(CDBL_X(myX), CDBL_X(myY))
                    Return
                End If
            ElseIf Owner.Name = "frmItemQuest" Then
                Ini_rw("MIDEREL", "frmItemQuest_1_X", myX, False, True)
                Ini_rw("MIDEREL", "frmItemQuest_1_Y", myY, False, True)
                If myX <> "" And myY <> "" Then
                    Me.Location = New Point(CDBL_X(myX), CDBL_X(myY))
                    Return
                End If
            ElseIf Owner.Name = "frmItemMain" Then
                Ini_rw("MIDEREL", "frmItemMain_1_X", myX, False, True)
                Ini_rw("MIDEREL", "frmItemMain_1_Y", myY, False, True)
                If myX <> "" And myY <> "" Then
                    Me.Location = New Point(CDBL_X(myX), CDBL_X(myY))
                    Return
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Customer price history for proid: sold lines from TBB011 and TBB011GRD, each joined to its
    ''' TBB009 header by A01. Results are limited to header dates in the TxtDay range, the customer
    ''' in b.C04 and a non-zero quantity, and to the PuWarehouse_InWhId_sql list in b.C43 when that
    ''' list is not blank.
    ''' </summary>
    Private Sub ShowGrid2()
        Dim myi As Int16 = 0
        Dim mydt As New DataTable
        Dim mydata As String = ""
        Try
            mydt_diffamt.Clear()

            mydata = "Select '' as T1,a.C03 as T2,a.C02 as T3,a.C04 as T4,a.C06 as T5"
            mydata = mydata & ",b.A01 as T6,b.C01 as T7"
            mydata = mydata & " from ((TBB011 a inner join TBB009 b on a.A01=b.A01)"
            mydata = mydata & " Left Join TBA011 c on a.C01=c.A01)"
            ' The dates are typed text, so single quotes are doubled before they are embedded in
            ' the SQL.
            mydata = mydata & " where b.C01 between '" & Me.TxtDay1.Text.Replace("'", "''") & "' and '" & Me.TxtDay2.Text.Replace("'", "''") & "'"
            mydata = mydata & " And a.C01='" & Me.proid.Replace("'", "''") & "'"
            mydata = mydata & String.Format(" And b.C04={0}", SqlInsert(my_顧客代號, False))
            mydata = mydata & " And a.C02<>0"
            ' Only the TBB011 half drops lines with a C17 value; the TBB011GRD half keeps them.
            mydata = mydata & " and a.C17=''"
            If Trim(PuWarehouse_InWhId_sql) <> "" Then
                mydata = mydata & " and b.C43 in(" & PuWarehouse_InWhId_sql & ")"
            End If

            mydata = mydata & " union all"
            mydata = mydata & " Select '' as T1,a.C03 as T2,a.C02 as T3,a.C04 as T4,a.C06 as T5"
            mydata = mydata & ",b.A01 as T6,b.C01 as T7"
            mydata = mydata & " from ((TBB011GRD a inner join TBB009 b on a.A01=b.A01)"
            mydata = mydata & " Left Join TBA011 c on a.C01=c.A01)"
            mydata = mydata & " where b.C01 between '" & Me.TxtDay1.Text.Replace("'", "''") & "' and '" & Me.TxtDay2.Text.Replace("'", "''") & "'"
            mydata = mydata & " And a.C01='" & Me.proid.Replace("'", "''") & "'"
            mydata = mydata & String.Format(" And b.C04={0}", SqlInsert(my_顧客代號, False))
            mydata = mydata & " And a.C02<>0"
            If Trim(PuWarehouse_InWhId_sql) <> "" Then
                mydata = mydata & " and b.C43 in(" & PuWarehouse_InWhId_sql & ")"
            End If
            ' Sorts by the seventh output column, T7 (the header date), newest first.
            mydata = mydata & " order by 7 desc"

            AdoConn1.objCmd.CommandText = mydata
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt_diffamt)

            DataGridView2.DataSource = mydt_diffamt
            With DataGridView2
                ' T1 (blank) and T6 (the sale number) are hidden. Column 1, the unit price, is the
                ' one DataGridView2_CellContentClick takes.
                .Columns(0).HeaderText = ""
                .Columns(1).HeaderText = "單價"
                .Columns(2).HeaderText = "數量"
                .Columns(3).HeaderText = "金額"
                .Columns(4).HeaderText = "折%"
                .Columns(5).HeaderText = "銷售單號"
                .Columns(6).HeaderText = "銷售日期"

                .Columns(0).Visible = False
                .Columns(5).Visible = False
                fw_gridhand(DataGridView2)
                .RowHeadersWidth = 25

                '設定grid 欄位
                For myi = 0 To .ColumnCount - 1
                        '所有欄位不可作變更
                        .Columns(myi).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns(myi).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                        Select Case myi
                            Case 1, 2, 3, 4

                                ' Columns 1 to 4 are numeric: unit price, quantity, amount and
                                ' discount percent.
                                .Columns(myi).DefaultCellStyle.Format = PubNumericGrid  '顯示格式
                                .Columns(myi).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        End Select
                    Next
            End With
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            mydt.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Per-location prices for proid: pairs the product with every TBA106 location and uses the
    ''' TBA011WH price for that pair, falling back to the product's C09. For example, with C09 100,
    ''' one location priced at 95 and another without a row, the grid shows 95 and 100.
    ''' </summary>
    Private Sub ShowGrid()
        Dim myi As Integer = 0
        Dim mydt As New DataTable
        Dim mydata As String = ""
        Try
            mydt2.Clear()
            Select Case PubDBType
                Case "ACCESS"
                    mydata = " Select rtrim(a.A01) as A01,a.A01N,a.A02,a.A02N,"
                    mydata = mydata & MLogin.Ft_IIF_Isnull("b.C01", "a.C09") & " as C01,b.C05,a.C09,a.C06"
                    ' The ACCESS branch pairs product and locations with a comma join and builds
                    ' the fallback with MLogin.Ft_IIF_Isnull. The other branch uses LEFT JOIN on
                    ' 1=1, which still returns the product row, with null location columns, when
                    ' TBA106 is empty.
                    mydata = mydata & " from (select x.A01,x.C01 as A01N, y.A01 as A02,y.C01 as A02N,x.C09,x.C06,y.C12 from TBA011 x ,TBA106 y where x.A01='" & proid.Replace("'", "''") & "') a "
                    mydata = mydata & " left join TBA011WH  b on a.A01=b.A01 and a.A02=b.A02 "
                    ' Rows are ordered by the location's C12, then by location code.
                    mydata = mydata & " order by a.C12,a.A02 "
                Case Else
                    mydata = " Select rtrim(a.A01) as A01,a.A01N,a.A02,a.A02N,"
                    mydata = mydata & " isnull(b.C01,a.C09) as C01 ,b.C05,a.C09,a.C06"
                    mydata = mydata & " from (select x.A01,x.C01 as A01N, y.A01 as A02,y.C01 as A02N,x.C09,x.C06,y.C12 from TBA011 x left join TBA106 y on 1=1 where x.A01='" & proid.Replace("'", "''") & "') a "
                    mydata = mydata & " left join TBA011WH  b on a.A01=b.A01 and a.A02=b.A02 "
                    mydata = mydata & " order by a.C12,a.A02 "
            End Select
            AdoConn1.objCmd.CommandText = mydata
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt2)

            DataGridView1.DataSource = mydt2

            ' The product's staff price (C06) and original price (C09) are the same on every row,
            ' so row 0 is read. Non-zero values are added to the button captions on a second line.
            ' With no rows, Rows(0) throws and the Catch passes the error to ShowMsg.
            If CDBL_X(mydt2.Rows(0).Item("C06").ToString) <> 0 Then
                btnSet.Text = fw("員工價") & strNewLine & FormatRound(mydt2.Rows(0).Item("C06").ToString, False, False)
            Else
                btnSet.Text = fw("員工價")
            End If
            If CDBL_X(mydt2.Rows(0).Item("C09").ToString) <> 0 Then
                Button1.Text = fw("原始售價") & strNewLine & FormatRound(mydt2.Rows(0).Item("C09").ToString, False, False)
            Else
                Button1.Text = fw("原始售價")
            End If
            With DataGridView1
                '設定grid 欄位
                .Columns(ColA01).HeaderText = "商品代碼"
                .Columns(ColA01N).HeaderText = "商品名稱"
                .Columns(ColA02).HeaderText = "據點"
                .Columns(COlA02N).HeaderText = "據點"
                .Columns(ColC01).HeaderText = "據點售價"
                fw_gridhand(DataGridView1)
                .RowHeadersWidth = 25
                ' Every column is unsortable and auto-sized; only the location price gets the
                ' numeric format, and the larger font applies when mybolPos is set.
                For myi = 0 To .ColumnCount - 1
                    If mybolPos Then
                        .Columns(myi).HeaderCell.Style.Font = New Font(PrintFont, 14, FontStyle.Regular, GraphicsUnit.Point, 0)
                        .Columns(myi).DefaultCellStyle.Font = New Font(PrintFont, 14, FontStyle.Regular, GraphicsUnit.Point, 0)
                    End If
                    If myi = ColC01 Then

                        '所有欄位不可作變更
                        .Columns(myi).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns(myi).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                        .Columns(myi).DefaultCellStyle.Format = PubNumericGrid  '顯示格式
                        .Columns(myi).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Else
                        '所有欄位不可作變更
                        .Columns(myi).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns(myi).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    End If
                Next
                If mybolPos Then
                    For myi = 0 To .Rows.Count - 1
                        .Rows(myi).Height = 35
                    Next
                End If
                ' The product code column is hidden; every row repeats the product being priced.
                .Columns(ColA01).Visible = False

            End With
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            mydt.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Identity price rules from TBA011Pr joined to their TBA011PrTy identity. Rules with A03 "B"
    ''' are keyed on the product itself; rules with A03 "A" are keyed on the product's category,
    ''' which is its TBA011.C04 matched against TBA013.
    ''' </summary>
    Private Sub ShowGrid0()
        Dim myi As Short = 0
        Dim mydt As New DataTable
        Dim mydata As String = ""
        Try
            mydt3.Clear()
            ' Output columns by position: identity code 0, identity name 1, scope 2, code 3, name
            ' 4, type label 5, value 6, type id 7. A type id of "A" is labelled 折數 (a rate) and
            ' anything else 特價 (a special price), which matches how setPrice treats cuskind_type.
            mydata = " select c.A01 as 身份代碼,c.C01 as 身份名稱,'單一商品' as 折扣範圍,RTRIM(a.A01) as 代碼,a.C01 as 名稱, " _
                                            & MLogin.Ft_IIF("b.C03='A'", "'" & fw("折數") & "'", "'" & fw("特價") & "'") _
                                            & " as 折扣類型,b.c01 as 值,b.C03 as 類型ID" _
                      & " from (TBA011 a inner join TBA011Pr b on a.A01 = b.A02 ) inner join TBA011PrTy c on b.A01=c.A01" _
                      & " where a.A01= '" & proid.Replace("'", "''") & "' and b.A03='B' union all" _
                      & " select c.A01 as 身份代碼,c.C01 as 身份名稱, '商品類別' as 折扣範圍,RTRIM(a.A01) as 代碼,a.C01 as 名稱, " _
                                            & MLogin.Ft_IIF("b.C03='A'", "'" & fw("折數") & "'", "'" & fw("特價") & "'") _
                                            & " as 折扣類型,b.c01 as 值,b.C03 as 類型ID" _
                      & " from (TBA013 a inner join TBA011Pr b on a.A01 = b.A02) inner join TBA011PrTy c on b.A01=c.A01" _
                      & " where a.A01 in (select x.C04 from TBA011 x where x.A01='" & proid.Replace("'", "''") & "') and b.A03='A'"

            AdoConn1.objCmd.CommandText = mydata
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt3)

            DataGridView0.DataSource = mydt3
            With DataGridView0

                fw_gridhand(DataGridView0)
                .RowHeadersWidth = 25
                '設定grid 欄位
                For myi = 0 To .ColumnCount - 1
                    If mybolPos Then
                        .Columns(myi).HeaderCell.Style.Font = New Font(PrintFont, 14, FontStyle.Regular, GraphicsUnit.Point, 0)
                        .Columns(myi).DefaultCellStyle.Font = New Font(PrintFont, 14, FontStyle.Regular, GraphicsUnit.Point, 0)
                    End If
                    ' Column 6, the value column clicked to choose a rule, gets the numeric format
                    ' and centring; every column is made unsortable.
                    Select Case myi
                        Case 6
                            '所有欄位不可作變更
                            .Columns(myi).SortMode = DataGridViewColumnSortMode.NotSortable
                            .Columns(myi).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                            .Columns(myi).DefaultCellStyle.Format = PubNumericGrid  '顯示格式
                            .Columns(myi).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Case 7
                            '所有欄位不可作變更
                            .Columns(myi).SortMode = DataGridViewColumnSortMode.NotSortable
                            .Columns(myi).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                        Case Else
                            '所有欄位不可作變更
                            .Columns(myi).SortMode = DataGridViewColumnSortMode.NotSortable
                            .Columns(myi).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                    End Select

                Next
                If mybolPos Then
                    For myi = 0 To .Rows.Count - 1
                        .Rows(myi).Height = 35
                    Next
                End If
            End With
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            mydt.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Chooses which lists load and which tab pages stay. The history list needs a customer code,
    ''' the rule list needs PuC52 "B", and the location list needs PuC715 "A". Setting a page's
    ''' Parent to Nothing removes it from TabControl4.
    ''' </summary>
    Private Sub SHOWDATA()
        If my_顧客代號.Trim = "" Then
            Me.TabPage1.Parent = Nothing
        Else
            ShowGrid2()
        End If

        ' When neither option is on: without a customer the whole tab control is hidden, otherwise
        ' TabPage13 and TabPage12 are removed and only the history list remains loaded.
        If PuC52 <> "B" And PuC715 <> "A" Then
            If my_顧客代號.Trim = "" Then
                TabControl4.Visible = False
            Else
                Me.TabPage13.Parent = Nothing
                Me.TabPage12.Parent = Nothing
            End If
            Return
        End If
        ' For example, with PuC52 "B", PuC715 "X" and a customer code, the history and rule lists
        ' load and TabPage13 is removed.
        If PuC52 = "B" Then
            ShowGrid0()
            If PuC715 <> "A" Then
                Me.TabPage13.Parent = Nothing
            End If
        End If

        If PuC715 = "A" Then
            ShowGrid()
            If PuC52 <> "B" Then
                Me.TabPage12.Parent = Nothing

            End If
        End If

    End Sub
    Private Sub LinksetC06_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        mon_type1 = "staff"
        Me.Close()

    End Sub
    Private Sub LinksetC09_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        mon_type1 = "price"
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancels. With no owner, or an owner other than the item forms, RE_VALUE becomes False and
    ''' the form closes. For frmItem, frmItemSelectAll and frmItemQuest, the owner's CheckBoxP is
    ''' cleared and the form is only hidden, so it stays alive.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim mydata As String
        If Owner Is Nothing Then

            Me.RE_VALUE = False
            Me.Close()

        ElseIf Owner.Name = "frmItem" Then
            CType(Owner, frmItem).CheckBoxP.Checked = False
            Me.Hide()

        ElseIf Owner.Name = "frmItemSelectAll" Then
            CType(Owner, frmItemSelectAll).CheckBoxP.Checked = False
            Me.Hide()
        ElseIf Owner.Name = "frmItemQuest" Then
            CType(Owner, frmItemQuest).CheckBoxP.Checked = False
            Me.Hide()

        ElseIf Owner.Name = "frmItemMain" Then

            ' Hide does not raise FormClosed, so the position for frmItemMain is saved here
            ' instead.
            mydata = Me.Location.X.ToString
            Ini_rw("MIDEREL", "frmItemMain_1_X", mydata, True, True)
            mydata = Me.Location.Y.ToString
            Ini_rw("MIDEREL", "frmItemMain_1_Y", mydata, True, True)
            Me.Hide()
        Else
            Me.RE_VALUE = False
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Reapplies the 35-pixel row height when mybolPos is set. Index 0 targets DataGridView0 and
    ''' every other index targets DataGridView1.
    ''' </summary>
    Private Sub TabControl4_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabControl4.SelectedIndexChanged
        If TabControl4.SelectedIndex = 0 Then
            If mybolPos Then
                For iii As Integer = 0 To DataGridView0.Rows.Count - 1
                    DataGridView0.Rows(iii).Height = 35
                Next

            End If

        Else

            If mybolPos Then
                For iii As Integer = 0 To DataGridView1.Rows.Count - 1
                    DataGridView1.Rows(iii).Height = 35
                Next

            End If


        End If
    End Sub

    ''' <summary>
    ''' Opens the SelectDate picker with the current text; a read-only box keeps its value.
    ''' </summary>
    Private Sub TxtDay1_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay1.DoubleClick
        If TxtDay1.ReadOnly Then Exit Sub
        TxtDay1.Text = SelectDate(TxtDay1.Text, "", False, False, False)
    End Sub

    Private Sub TxtDay2_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay2.DoubleClick
        If TxtDay2.ReadOnly Then Exit Sub
        TxtDay2.Text = SelectDate(TxtDay2.Text, "", False, False, False)
    End Sub
End Class
