' Drives an item-browsing form built from three linked repeaters. Selecting an item in
' DataRepeater1 refreshes the lower panels for all locations through subShowRP2 and subShowRP3.
' Selecting a row in DataRepeater2 refreshes them for one location through subShowRP4. The shared
' flag all_hw records which of these scopes is on screen, and the sort combo and the DataRepeater3
' link handlers read it to pick either the all-locations call or the current DataRepeater2
' location ID. The DrawItem handlers load item pictures from Apppath\Image\Item plus the item ID,
' and use the PuC26 and PuC704 flags to show or hide the order and purchase labels.
' pro_data_shot_X builds the sort keys o1 and o2 and reorders a table according to ComboC137.
Imports System.IO

Partial Public Class frmItemMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Double-clicking the picture opens the file named Item plus the current row's LKPID_A text
    ''' under Apppath\Image. No extension is appended, so the file must carry exactly that name.
    ''' Nothing happens when the file is absent.
    ''' </summary>
    Private Sub PicItem_A_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicItem_A.DoubleClick
        Dim A8 As String
        A8 = Apppath & "\Image\" & "Item" & DataRepeater3.CurrentItem.Controls(LKPID_A.Name).Text.Trim
        If My.Computer.FileSystem.FileExists(A8) = False Then Exit Sub
        frmLoadImage.gHelp(A8)
    End Sub

    Private Sub DataRepeater2_CurrentItemIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataRepeater2.CurrentItemIndexChanged
        ' CurrentItemIndex is below zero when the repeater has no current row, so the handler
        ' leaves before it reads CurrentItem.
        If DataRepeater2.CurrentItemIndex < 0 Then Exit Sub
        ' Pairs DataRepeater1's current item name with the location ID of the newly selected row,
        ' so DataRepeater1 must already have a current item.
        subShowRP4(DataRepeater1.CurrentItem.Controls(lblPname.Name).Text.Trim, DataRepeater2.CurrentItem.Controls(lblWHN_ID.Name).Text.Trim)
        Label_SHOW.Text = DataRepeater1.CurrentItem.Controls(lblPname.Name).Text.Trim & fw(" 在 ") & DataRepeater2.CurrentItem.Controls(lblWHN.Name).Text.Trim & fw(" 的狀況")
        show_picurl(DataRepeater2.CurrentItem.Controls(lblWHN_ID.Name).Text.Trim)
        ' False marks the single-location view. ComboC137 then re-sorts through subShowRP4, and
        ' the detail links pass this row's location ID as hw1.
        all_hw = False
    End Sub

    Private Sub DataRepeater1_CurrentItemIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataRepeater1.CurrentItemIndexChanged
        If DataRepeater1.CurrentItemIndex < 0 Then Exit Sub
        ' Both lower panels are rebuilt from the trimmed item name alone, with no location filter.
        subShowRP2(DataRepeater1.CurrentItem.Controls(lblPname.Name).Text.Trim)
        subShowRP3(DataRepeater1.CurrentItem.Controls(lblPname.Name).Text.Trim)
        Label_SHOW.Text = DataRepeater1.CurrentItem.Controls(lblPname.Name).Text.Trim & fw(" 在 全據點 的狀況")
        DataRepeater1.Focus()
        ' An empty ID is passed to show_picurl for the all-locations view, whereas the
        ' DataRepeater2 handlers pass a location ID.
        show_picurl("")
        ' True marks the all-locations view, which ComboC137 and the detail links read later.
        all_hw = True
    End Sub

    Private Sub PicItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPNumT.Click, PicItem.Click, lblSNum.Click, lblPrice.Click, lblPname.Click, LKPID.Click, Label2.Click, Label10.Click, Label11.Click, Label6.Click, Label7.Click, lblSNum1.Click, lblSNum2.Click, lblSOdr.Click, lblSOdrT.Click, DataRepeater1.Click
        ' Clicking any label inside a DataRepeater1 item lands here. Focus is given before the
        ' index check, so the repeater takes focus even when it is empty.
        DataRepeater1.Focus()
        If DataRepeater1.CurrentItemIndex < 0 Then Exit Sub
        ' Repeats the index-changed refresh, because clicking the row that is already current does
        ' not raise CurrentItemIndexChanged and would otherwise leave the panels stale.
        subShowRP2(DataRepeater1.CurrentItem.Controls(lblPname.Name).Text.Trim)
        subShowRP3(DataRepeater1.CurrentItem.Controls(lblPname.Name).Text.Trim)
        Label_SHOW.Text = DataRepeater1.CurrentItem.Controls(lblPname.Name).Text.Trim & fw(" 在 全據點 的狀況")
        show_picurl("")
        all_hw = True
    End Sub

    Private Sub lblWHN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblWHN.Click, Label16.Click, Label17.Click, lblSNum1WH.Click, Label20.Click, lblSNum2WH.Click, lblSOdrWH.Click, lblSOdrWHT.Click, lblPNumWH.Click, lblPNumWHT.Click, lblSNumWH.Click, Label12.Click, DataRepeater2.Click
        DataRepeater2.Focus()
        If DataRepeater2.CurrentItemIndex < 0 Then Exit Sub
        ' As in the index-changed handler, the item comes from DataRepeater1 and the location from
        ' the clicked DataRepeater2 row.
        subShowRP4(DataRepeater1.CurrentItem.Controls(lblPname.Name).Text.Trim, DataRepeater2.CurrentItem.Controls(lblWHN_ID.Name).Text.Trim)
        Label_SHOW.Text = DataRepeater1.CurrentItem.Controls(lblPname.Name).Text.Trim & fw(" 在 ") & DataRepeater2.CurrentItem.Controls(lblWHN.Name).Text.Trim & fw(" 的狀況")

        ' Unlike the index-changed path, this handler also stores the location ID in Label_SHOW_ID
        ' and feeds show_picurl from that label.
        Label_SHOW_ID.Text = DataRepeater2.CurrentItem.Controls(lblWHN_ID.Name).Text.Trim
        show_picurl(Label_SHOW_ID.Text)
        all_hw = False
    End Sub

    Private Sub ComboC137_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboC137.SelectionChangeCommitted
        '20200706 呼叫看全台的"引入商品庫存" or 看某據點的"引入商品庫存"
        If all_hw Then
            ' Re-sorting keeps the scope of the last selection: if all_hw is True it uses the
            ' all-locations refresh, otherwise the current DataRepeater2 location.
            subShowRP3(DataRepeater1.CurrentItem.Controls(lblPname.Name).Text.Trim)
        Else
            subShowRP4(DataRepeater1.CurrentItem.Controls(lblPname.Name).Text.Trim, DataRepeater2.CurrentItem.Controls(lblWHN_ID.Name).Text.Trim)
        End If

    End Sub

    '排封面母檔
    Sub pro_data_shot_X(ByRef tb1 As DataTable)
        ' For each row, o1 and o2 are filled from PID and PName. If s1 is blank they are the
        ' lower-cased values. Otherwise the lower-cased "-s1" or "_s1" text is replaced by
        ' AddZero(s2, 10). For example, PID "Ab-X" with s1 "X" gives o1 = "ab" & AddZero(s2, 10).
        ' The variant part then orders by the padded s2 form rather than by the s1 text.
        Dim i1, j1, k1, k2 As Integer
        For k1 = 0 To tb1.Rows.Count - 1
            If tb1.Rows(k1).Item("s1").ToString.Trim = "" Then
                tb1.Rows(k1).Item("o1") = tb1.Rows(k1).Item("PID").ToString.ToLower
                tb1.Rows(k1).Item("o2") = tb1.Rows(k1).Item("PName").ToString.ToLower
            Else
                If InStr_fw(tb1.Rows(k1).Item("PID").ToString, "-") <> 0 Then
                    tb1.Rows(k1).Item("o1") = tb1.Rows(k1).Item("PID").ToString.ToLower.Replace("-" & tb1.Rows(k1).Item("s1").ToString.ToLower, AddZero(tb1.Rows(k1).Item("s2").ToString, 10))
                End If

                ' When a value contains both "-" and "_", this second replacement runs last and
                ' its result is the one kept in o1. The same holds for o2 below.
                If InStr_fw(tb1.Rows(k1).Item("PID").ToString, "_") <> 0 Then
                    tb1.Rows(k1).Item("o1") = tb1.Rows(k1).Item("PID").ToString.ToLower.Replace("_" & tb1.Rows(k1).Item("s1").ToString.ToLower, AddZero(tb1.Rows(k1).Item("s2").ToString, 10))
                End If
                If InStr_fw(tb1.Rows(k1).Item("PName").ToString, "-") <> 0 Then
                    tb1.Rows(k1).Item("o2") = tb1.Rows(k1).Item("PName").ToString.ToLower.Replace("-" & tb1.Rows(k1).Item("s1").ToString.ToLower, AddZero(tb1.Rows(k1).Item("s2").ToString, 10))
                End If

                If InStr_fw(tb1.Rows(k1).Item("PName").ToString, "_") <> 0 Then
                    tb1.Rows(k1).Item("o2") = tb1.Rows(k1).Item("PName").ToString.ToLower.Replace("_" & tb1.Rows(k1).Item("s1").ToString.ToLower, AddZero(tb1.Rows(k1).Item("s2").ToString, 10))
                End If
            End If
        Next

        ' The ComboC137 value picks the first sort column: A sorts by o2, B by o1, C by SNum1, and
        ' F by PDATE0 then PDATE. lkC137.Tag is appended to that column, so it must be valid
        ' DataView sort text such as empty, " ASC" or " DESC". Any other combo value leaves the
        ' existing Sort unchanged.
        Select Case ComboC137.SelectedValue
            Case "A"
                tb1.DefaultView.Sort = "o2" & lkC137.Tag
            Case "B"
                tb1.DefaultView.Sort = "o1" & lkC137.Tag
            Case "C"
                tb1.DefaultView.Sort = "SNum1" & lkC137.Tag
            Case "F"
                tb1.DefaultView.Sort = "PDATE0" & lkC137.Tag & ",PDATE"
        End Select

        ' tb1 is ByRef, so the caller's variable is replaced by a new table in view order. The o1
        ' and o2 values written above were set before the copy, so they carry over.
        tb1 = tb1.DefaultView.ToTable().Copy
    End Sub

    Private Sub show_rp(ByVal show1 As Boolean)
        If show1 Then
            DataRepeater1.Visible = True
            DataRepeater2.Visible = True
            DataRepeater3.Visible = True
            Label_SHOW.Visible = True
            ComboC137.Visible = True
            lblSort.Visible = True
            lkC137.Visible = True
            ' Panel1 is shown only when PuC776 is "A". Hiding the panels always hides Panel1 as
            ' well.
            If PuC776 = "A" Then
                Panel1.Visible = True
            Else
                Panel1.Visible = False
            End If
        Else
            DataRepeater1.Visible = False
            DataRepeater2.Visible = False
            DataRepeater3.Visible = False
            Label_SHOW.Visible = False
            ComboC137.Visible = False
            lblSort.Visible = False
            lkC137.Visible = False
            Panel1.Visible = False
        End If
    End Sub

#Region " 事件 "

    Private Sub DataRepeater1_DrawItem(sender As Object, e As Microsoft.VisualBasic.PowerPacks.DataRepeaterItemEventArgs) Handles DataRepeater1.DrawItem
        If Not IsNothing(e.DataRepeaterItem.Controls(LKPID.Name).Text.Trim) Then
            ' Every drawn item's name label is painted Silver, and then the current item's label
            ' is painted UnLockColor. As rows redraw, the selected row stays distinct.
            e.DataRepeaterItem.Controls(lblPname.Name).BackColor = Color.Silver
            DataRepeater1.CurrentItem.Controls(lblPname.Name).BackColor = UnLockColor
            If e.DataRepeaterItem.Controls(LKPID.Name).Text.Trim <> "" Then
                If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & "Item" & e.DataRepeaterItem.Controls(LKPID.Name).Text.Trim) Then
                    Try
                        Dim picture1 As PictureBox = e.DataRepeaterItem.Controls(PicItem.Name)
                        Dim path1 As String = Apppath & "\Image\" & "Item" & Trim(e.DataRepeaterItem.Controls(LKPID.Name).Text)
                        ' Reading the bytes first and decoding from a MemoryStream means the file
                        ' itself is not kept open by the resulting Image.
                        Dim arr() As Byte = My.Computer.FileSystem.ReadAllBytes(path1)
                        Dim stream As New MemoryStream(arr)
                        picture1.Image = System.Drawing.Image.FromStream(stream)
                    Catch ex As Exception
                        ' Any read or decode failure clears the picture instead of letting the
                        ' exception escape the draw event.
                        CType(e.DataRepeaterItem.Controls(PicItem.Name), PictureBox).Image = Nothing
                    End Try
                Else
                    CType(e.DataRepeaterItem.Controls(PicItem.Name), PictureBox).Image = Nothing
                End If
                ' When PuC26 is "A", the order quantity labels are shown and stock turns red once
                ' stock minus ordered is 0 or less. For example, 5 and 5 gives red, while 6 and 5
                ' gives black.
                If PuC26 = "A" Then
                    CType(e.DataRepeaterItem.Controls(lblSOdr.Name), Label).Visible = True
                    CType(e.DataRepeaterItem.Controls(lblSOdrT.Name), Label).Visible = True
                    If CDBL_X(CType(e.DataRepeaterItem.Controls(lblSNum.Name), Label).Text) - CDBL_X(CType(e.DataRepeaterItem.Controls(lblSOdr.Name), Label).Text) <= 0 Then
                        CType(e.DataRepeaterItem.Controls(lblSNum.Name), Label).ForeColor = Color.Red
                    Else
                        CType(e.DataRepeaterItem.Controls(lblSNum.Name), Label).ForeColor = Color.Black
                    End If
                Else
                    CType(e.DataRepeaterItem.Controls(lblSOdr.Name), Label).Visible = False
                    CType(e.DataRepeaterItem.Controls(lblSOdrT.Name), Label).Visible = False
                    ' With the order labels hidden, the purchase labels are moved up into the
                    ' order labels' positions so that no gap is left.
                    CType(e.DataRepeaterItem.Controls(lblPNumT.Name), Label).Top = CType(e.DataRepeaterItem.Controls(lblSOdrT.Name), Label).Top
                    CType(e.DataRepeaterItem.Controls(lblPNum.Name), Label).Top = CType(e.DataRepeaterItem.Controls(lblSOdr.Name), Label).Top
                End If

                ' PuC704 controls the purchase quantity labels independently of PuC26.
                If PuC704 = "A" Then
                    CType(e.DataRepeaterItem.Controls(lblPNum.Name), Label).Visible = True
                    CType(e.DataRepeaterItem.Controls(lblPNumT.Name), Label).Visible = True
                Else
                    CType(e.DataRepeaterItem.Controls(lblPNum.Name), Label).Visible = False
                    CType(e.DataRepeaterItem.Controls(lblPNumT.Name), Label).Visible = False
                End If
            End If
        End If
    End Sub

    Private Sub DataRepeater2_DrawItem(sender As Object, e As Microsoft.VisualBasic.PowerPacks.DataRepeaterItemEventArgs) Handles DataRepeater2.DrawItem
        If Not IsNothing(e.DataRepeaterItem.Controls(lblWHN.Name).Text.Trim) Then
            ' Applies the same highlight and layout rules as DataRepeater1, using the location
            ' labels. Location rows carry no picture.
            e.DataRepeaterItem.Controls(lblWHN.Name).BackColor = Color.Silver
            DataRepeater2.CurrentItem.Controls(lblWHN.Name).BackColor = UnLockColor
            If e.DataRepeaterItem.Controls(lblWHN.Name).Text.Trim <> "" Then
                If PuC26 = "A" Then
                    CType(e.DataRepeaterItem.Controls(lblSOdrWH.Name), Label).Visible = True
                    CType(e.DataRepeaterItem.Controls(lblSOdrWHT.Name), Label).Visible = True
                    If CDBL_X(CType(e.DataRepeaterItem.Controls(lblSNumWH.Name), Label).Text) - CDBL_X(CType(e.DataRepeaterItem.Controls(lblSOdrWH.Name), Label).Text) <= 0 Then
                        CType(e.DataRepeaterItem.Controls(lblSNumWH.Name), Label).ForeColor = Color.Red
                    Else
                        CType(e.DataRepeaterItem.Controls(lblSNumWH.Name), Label).ForeColor = Color.Black
                    End If
                Else
                    CType(e.DataRepeaterItem.Controls(lblSOdrWH.Name), Label).Visible = False
                    CType(e.DataRepeaterItem.Controls(lblSOdrWHT.Name), Label).Visible = False
                    CType(e.DataRepeaterItem.Controls(lblPNumWHT.Name), Label).Top = CType(e.DataRepeaterItem.Controls(lblSOdrWHT.Name), Label).Top
                    CType(e.DataRepeaterItem.Controls(lblPNumWH.Name), Label).Top = CType(e.DataRepeaterItem.Controls(lblSOdrWH.Name), Label).Top
                End If

                If PuC704 = "A" Then
                    CType(e.DataRepeaterItem.Controls(lblPNumWH.Name), Label).Visible = True
                    CType(e.DataRepeaterItem.Controls(lblPNumWHT.Name), Label).Visible = True
                Else
                    CType(e.DataRepeaterItem.Controls(lblPNumWH.Name), Label).Visible = False
                    CType(e.DataRepeaterItem.Controls(lblPNumWHT.Name), Label).Visible = False
                End If
            End If
        End If
    End Sub

    Private Sub DataRepeater3_DrawItem(sender As Object, e As Microsoft.VisualBasic.PowerPacks.DataRepeaterItemEventArgs) Handles DataRepeater3.DrawItem
        ' Applies the same picture and label rules as DataRepeater1, but the quantity fields here
        ' are LinkLabels that open detail dialogs. Each link is then enabled or disabled according
        ' to its value.
        If Not IsNothing(e.DataRepeaterItem.Controls(LKPID_A.Name).Text.Trim) Then
            If e.DataRepeaterItem.Controls(LKPID_A.Name).Text.Trim <> "" Then
                If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & "Item" & e.DataRepeaterItem.Controls(LKPID_A.Name).Text.Trim) Then
                    Try
                        Dim picture1 As PictureBox = e.DataRepeaterItem.Controls(PicItem_A.Name)
                        Dim path1 As String = Apppath & "\Image\" & "Item" & Trim(e.DataRepeaterItem.Controls(LKPID_A.Name).Text)
                        Dim arr() As Byte = My.Computer.FileSystem.ReadAllBytes(path1)
                        Dim stream As New MemoryStream(arr)
                        picture1.Image = System.Drawing.Image.FromStream(stream)
                    Catch ex As Exception

                        CType(e.DataRepeaterItem.Controls(PicItem_A.Name), PictureBox).Image = Nothing

                    End Try
                Else
                    CType(e.DataRepeaterItem.Controls(PicItem_A.Name), PictureBox).Image = Nothing
                End If

                If PuC26 = "A" Then
                    CType(e.DataRepeaterItem.Controls(lblSOdr_A.Name), LinkLabel).Visible = True
                    CType(e.DataRepeaterItem.Controls(lblSOdr_AT.Name), Label).Visible = True
                    If CDBL_X(CType(e.DataRepeaterItem.Controls(lblSNum_A.Name), LinkLabel).Text) - CDBL_X(CType(e.DataRepeaterItem.Controls(lblSOdr_A.Name), LinkLabel).Text) <= 0 Then
                        CType(e.DataRepeaterItem.Controls(lblSNum_A.Name), Label).ForeColor = Color.Red
                    Else
                        CType(e.DataRepeaterItem.Controls(lblSNum_A.Name), Label).ForeColor = Color.Black
                    End If
                Else
                    CType(e.DataRepeaterItem.Controls(lblSOdr_A.Name), LinkLabel).Visible = False
                    CType(e.DataRepeaterItem.Controls(lblSOdr_AT.Name), Label).Visible = False
                    CType(e.DataRepeaterItem.Controls(lblPNum_AT.Name), Label).Top = CType(e.DataRepeaterItem.Controls(lblSOdr_AT.Name), Label).Top
                    CType(e.DataRepeaterItem.Controls(lblPNum_A.Name), Label).Top = CType(e.DataRepeaterItem.Controls(lblSOdr_A.Name), Label).Top
                End If

                If PuC704 = "A" Then
                    CType(e.DataRepeaterItem.Controls(lblPNum_A.Name), LinkLabel).Visible = True
                    CType(e.DataRepeaterItem.Controls(lblPNum_AT.Name), Label).Visible = True
                Else
                    CType(e.DataRepeaterItem.Controls(lblPNum_A.Name), LinkLabel).Visible = False
                    CType(e.DataRepeaterItem.Controls(lblPNum_AT.Name), Label).Visible = False
                End If

                '20210629 A.感應設備預設線上規則：線上的連結設為0.

                '=0 或 不可有-.
                If CDBL_X(e.DataRepeaterItem.Controls(lblSNum1_A.Name).Text.Trim) = 0 And InStr_fw(e.DataRepeaterItem.Controls(lblSNum1_A.Name).Text.Trim, "-") = 0 Then
                    ' The sales link is disabled only when its value reads as 0 and its text has
                    ' no "-". Text that CDBL_X reads as 0 but that contains "-" stays clickable.
                    e.DataRepeaterItem.Controls(lblSNum1_A.Name).Enabled = False
                Else
                    e.DataRepeaterItem.Controls(lblSNum1_A.Name).Enabled = True
                End If

                '=0
                If CDBL_X(e.DataRepeaterItem.Controls(lblPNum_A.Name).Text.Trim) = 0 Then
                    ' A zero purchase or order quantity disables its link. Its click handler still
                    ' re-checks for non-zero before opening anything.
                    e.DataRepeaterItem.Controls(lblPNum_A.Name).Enabled = False
                Else
                    e.DataRepeaterItem.Controls(lblPNum_A.Name).Enabled = True
                End If

                '=0
                If CDBL_X(e.DataRepeaterItem.Controls(lblSOdr_A.Name).Text.Trim) = 0 Then
                    e.DataRepeaterItem.Controls(lblSOdr_A.Name).Enabled = False
                Else
                    e.DataRepeaterItem.Controls(lblSOdr_A.Name).Enabled = True
                End If

            End If
        End If
    End Sub

    Private Sub LKPID_A_Click(sender As Object, e As System.EventArgs) Handles LKPID_A.Click
        If DataRepeater3.CurrentItem.Controls(LKPID_A.Name).Text.Trim <> "" Then
            ' Opens frmItem modally with this form as owner. Nothing besides the owner is passed
            ' to it here.
            Dim A_form As New frmItem
            A_form.Owner = Me
            A_form.ShowDialog()
        End If
    End Sub

    Private Sub lblPname_A_Click(sender As Object, e As System.EventArgs) Handles lblPname_A.Click
        If DataRepeater3.CurrentItem.Controls(LKPID_A.Name).Text.Trim <> "" Then
            Dim A_form As New prnItemList
            A_form.Owner = Me
            ' prnItemList is given the current row's item ID, together with an empty string and
            ' "0", through gHelp.
            A_form.gHelp(DataRepeater3.CurrentItem.Controls(LKPID_A.Name).Text.Trim, "", "0")
        End If
    End Sub

    Private Sub lblSNum1_A_Click(sender As Object, e As System.EventArgs) Handles lblSNum1_A.Click
        If DataRepeater3.CurrentItem.Controls(LKPID_A.Name).Text.Trim <> "" Then
            Dim A_form As New prnSaleItemList
            A_form.Owner = Me
            ' The scope follows all_hw: an empty hw1 means all locations, otherwise hw1 is the
            ' current DataRepeater2 location ID.
            If all_hw Then
                A_form.hw1 = ""
            Else
                A_form.hw1 = DataRepeater2.CurrentItem.Controls(lblWHN_ID.Name).Text.Trim
            End If
            A_form.ShowDialog()
        End If
    End Sub

    Private Sub lblSOdr_A_Click(sender As Object, e As System.EventArgs) Handles lblSOdr_A.Click
        If DataRepeater3.CurrentItem.Controls(LKPID_A.Name).Text.Trim <> "" Then
            If CDBL_X(DataRepeater3.CurrentItem.Controls(lblSOdr_A.Name).Text.Trim) <> 0 Then
                Dim A_form As New prnItemOrderDetial
                ' When ComboBoxOD is "0", gHelp is called in mode "B" and the handler returns
                ' before hw1 and Owner are set. Other values use mode "A" with the all_hw scope.
                If ComboBoxOD.SelectedValue = "0" Then
                    A_form.gHelp("", DataRepeater3.CurrentItem.Controls(LKPID_A.Name).Text.Trim, "", "", "", "", "", "", "B")
                    Exit Sub
                End If
                If all_hw Then
                    A_form.hw1 = ""
                Else
                    A_form.hw1 = DataRepeater2.CurrentItem.Controls(lblWHN_ID.Name).Text.Trim
                End If
                A_form.Owner = Me
                A_form.gHelp("", DataRepeater3.CurrentItem.Controls(LKPID_A.Name).Text.Trim, "", "", "", "", "", "", "A")
            End If
        End If
    End Sub

    Private Sub lblPNum_A_Click(sender As Object, e As System.EventArgs) Handles lblPNum_A.Click
        If DataRepeater3.CurrentItem.Controls(LKPID_A.Name).Text.Trim <> "" Then
            If CDBL_X(DataRepeater3.CurrentItem.Controls(lblPNum_A.Name).Text.Trim) <> 0 Then
                Dim A_form As New prnPurDiff
                ' Uses the same hw1 scope rule as the sales and order links.
                If all_hw Then
                    A_form.hw1 = ""
                Else
                    A_form.hw1 = DataRepeater2.CurrentItem.Controls(lblWHN_ID.Name).Text.Trim
                End If
                A_form.Owner = Me
                A_form.ShowDialog()
            End If
        End If
    End Sub

    Private Sub lblSNum_A_Click(sender As Object, e As System.EventArgs) Handles lblSNum_A.Click
        ' The DataRepeater1 position is saved before the modal dialog, because a reload through
        ' btnQry_Click rebinds the repeaters and the position is restored afterwards.
        main_index = DataRepeater1.CurrentItemIndex
        Dim A_form As New frmInvtryChange()
        ' Appending "|" before Split guarantees at least two elements, with the item ID at index
        ' 0. aRets is set before ShowDialog, so it already holds the ID while the dialog runs.
        aRets = Split(DataRepeater3.CurrentItem.Controls(LKPID_A.Name).Text.Trim & "|", "|")
        A_form.Owner = Me
        A_form.ShowDialog()
        If reload1 Then
            ' reload1 is cleared before the re-query, so a later dialog closed without that flag
            ' set does not trigger another reload.
            reload1 = False
            btnQry_Click(btnQry, System.EventArgs.Empty)
            DataRepeater1.CurrentItemIndex = main_index
        End If
    End Sub

    Private Sub ComboSort_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboSort.SelectionChangeCommitted
        ' Changing ComboSort while the results are on screen calls subShowRP(False). Nothing is
        ' done while they are hidden.
        If DataRepeater1.Visible Then subShowRP(False)
    End Sub

    Private Sub PicItem_A_Click(sender As Object, e As System.EventArgs) Handles PicItem_A.Click
        ' A single click on the picture only moves focus to DataRepeater3. Opening the image is
        ' left to the double-click handler.
        DataRepeater3.Focus()
    End Sub

#End Region

End Class
