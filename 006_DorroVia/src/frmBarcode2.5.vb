' Handles a form's product lookup, label text and barcode preview. Products are found by keyword
' (qry) or by category (ComboBox1) into the form field tb, which is bound to ListBox1, using the
' shared AdoConn1 command and adapter. Fstr remembers the last keyword searched, so pressing Enter
' again adds the selection through radd instead of searching. Barcode option controls show or hide
' related inputs, then call loadlabal for the current DataGrid1 row. The SHOWPIC methods draw
' CODE128 (BarcodeLib) or PDF417 (pri_PDF_417) images into PictureBox1 and show a hint when the
' width is too small.
Partial Public Class frmBarcode2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the product code in my_商標1 and uses my_商標2 only when the first table gave no text.
    ''' The "label:value" lines are built in the local s_val, but only the True/False outcome leaves
    ''' the method. Any exception returns False.
    ''' </summary>
    Private Function pri_get印商標資料_ck(ByVal by_s商品代號 As String) As Boolean
        Dim s_val As String = ""
        Dim bol_RrI As Boolean = False
        Try
            Dim by_Data As New DataTable
            If my_商標1.Rows.Count > 0 Then
                ' The shared DefaultView is filtered only long enough for ToTable to copy the
                ' matches. The filter is then reset to "" so other users of the view see every row
                ' again.
                my_商標1.DefaultView.RowFilter = " 商品代碼='" & Trim(by_s商品代號) & "'"
                by_Data = my_商標1.DefaultView.ToTable
                my_商標1.DefaultView.RowFilter = ""

                If by_Data.Rows.Count > 0 Then

                    ' Only row 0 is read when several rows match. A field is appended with its
                    ' label and a vbCrLf only when its trimmed value is non-blank, so blank fields
                    ' add no empty lines. For example, with just 原產地 filled, s_val becomes "原產地:"
                    ' & value & vbCrLf.
                    If Trim(by_Data.Rows(0).Item("廠商名稱")) <> "" Then s_val += "廠商名稱:" & Trim(by_Data.Rows(0).Item("廠商名稱")) & vbCrLf

                    If Trim(by_Data.Rows(0).Item("統一編號")) <> "" Then s_val += "統一編號:" & Trim(by_Data.Rows(0).Item("統一編號")) & vbCrLf

                    If Trim(by_Data.Rows(0).Item("廠商地址")) <> "" Then s_val += "廠商地址:" & Trim(by_Data.Rows(0).Item("廠商地址")) & vbCrLf

                    If Trim(by_Data.Rows(0).Item("製造日期")) <> "" Then s_val += "製造日期:" & Trim(by_Data.Rows(0).Item("製造日期")) & vbCrLf

                    If Trim(by_Data.Rows(0).Item("原產地")) <> "" Then s_val += "原產地:" & Trim(by_Data.Rows(0).Item("原產地")) & vbCrLf

                    If Trim(by_Data.Rows(0).Item("成分")) <> "" Then s_val += "成分:" & Trim(by_Data.Rows(0).Item("成分")) & vbCrLf
                    ' True as soon as any one of the six fields contributed text.
                    If s_val.Trim() <> "" Then bol_RrI = True
                End If
                by_Data.Clear()
            End If


            ' The second table is consulted only when s_val is still blank. With a match in
            ' my_商標1, this block is skipped even if my_商標2 has data.
            If my_商標2.Rows.Count > 0 And s_val.Trim() = "" Then
                my_商標2.DefaultView.RowFilter = " 商品代碼='" & Trim(by_s商品代號) & "'"
                by_Data = my_商標2.DefaultView.ToTable
                my_商標2.DefaultView.RowFilter = ""
                If by_Data.Rows.Count > 0 Then

                    If Trim(by_Data.Rows(0).Item("廠商名稱")) <> "" Then s_val += "廠商名稱:" & Trim(by_Data.Rows(0).Item("廠商名稱")) & vbCrLf

                    If Trim(by_Data.Rows(0).Item("統一編號")) <> "" Then s_val += "統一編號:" & Trim(by_Data.Rows(0).Item("統一編號")) & vbCrLf

                    If Trim(by_Data.Rows(0).Item("廠商地址")) <> "" Then s_val += "廠商地址:" & Trim(by_Data.Rows(0).Item("廠商地址")) & vbCrLf

                    If Trim(by_Data.Rows(0).Item("製造日期")) <> "" Then s_val += "製造日期:" & Trim(by_Data.Rows(0).Item("製造日期")) & vbCrLf

                    If Trim(by_Data.Rows(0).Item("原產地")) <> "" Then s_val += "原產地:" & Trim(by_Data.Rows(0).Item("原產地")) & vbCrLf

                    If Trim(by_Data.Rows(0).Item("成分")) <> "" Then s_val += "成分:" & Trim(by_Data.Rows(0).Item("成分")) & vbCrLf
                    If s_val.Trim() <> "" Then bol_RrI = True
                End If
                by_Data.Clear()
            End If
        Catch ex As Exception
            ' For example, a missing column in either table ends here with False rather than a
            ' partial result.
            Return False
        End Try
        Return bol_RrI
    End Function
    ''' <summary>
    ''' Enter in TextBoxBA hands off to subba.
    ''' </summary>
    Private Sub TextBoxBA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxBA.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            subba()
        End If
    End Sub

    ''' <summary>
    ''' Enter decides between searching and adding. A keyword differing from Fstr triggers a new
    ''' search. The same keyword again triggers radd, or a retried search when the list is empty.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKW.KeyPress
        ''Enter鍵
        If e.KeyChar = Chr(Keys.Enter) Then
            If Fstr <> txtKW.Text.Trim() Then
                Fstr = txtKW.Text.Trim()
                qry()
            Else
                If ListBox1.Items.Count = 0 Then
                    qry()
                Else
                    radd()
                End If
            End If
        End If
    End Sub


    Private Sub ComboBox1_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectionChangeCommitted
        ' tb is replaced before the null check. When no value is selected, ListBox1 keeps its
        ' previous binding while tb is an empty table.
        tb = New DataTable
        ''按了選擇之後的動作
        If Not ComboBox1.SelectedValue Is Nothing Then
            txtKW.Text = ""
            ' DataSource must be cleared first, because WinForms throws if Items is modified while
            ' a ListBox is data-bound.
            ListBox1.DataSource = Nothing
            ListBox1.Items.Clear()
            Dim SQL As String
            ' bolTBA011 picks the source. With TBA011, rows are filtered by C04 and a blank C27,
            ' and A01 is the value. With TBA011PrTyX, rows are filtered by C06, C05 is the value,
            ' and rows with a blank C05 are dropped. The display text is A01, a space, then C01 in
            ' both cases.
            If bolTBA011 Then
                SQL = "select rtrim(a.A01) as 代碼,rtrim(a.A01)+' '+a.C01 as 名稱 from TBA011 a "
                SQL &= "where a.C04 =" & SqlInsert(ComboBox1.SelectedValue.ToString, False)
                SQL &= " and rtrim(a.C27) = ''"
                ' A non-blank ComboBBB selection restricts the list to rows that have a C30 value.
                If Trim(ComboBBB.SelectedValue) <> "" Then ''主題處理
                    SQL &= " and rtrim(a.C30) <> '' "
                End If
                SQL &= " order by a.A01"
            Else
                SQL = "select rtrim(a.C05) as 代碼,rtrim(a.A01)+' '+a.C01 as 名稱 from TBA011PrTyX a where a.C06 =" & SqlInsert(ComboBox1.SelectedValue.ToString, False)
                SQL &= "  and rtrim(a.C05) <> '' order by a.A01"
            End If
            ' The shared command and adapter are reused. Fill loads the rows into the freshly
            ' created tb.
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(tb)
            ' ValueMember and DisplayMember are set before DataSource so the binding uses the 代碼
            ' and 名稱 columns straight away.
            ListBox1.ValueMember = "代碼"
            ListBox1.DisplayMember = "名稱"
            ListBox1.DataSource = tb
            ListBox1.Refresh()
        End If
    End Sub

    Private Sub ComboBBB_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBBB.SelectionChangeCommitted
        ' Re-runs the category query with the current ComboBox1 value so the ComboBBB-dependent
        ' C30 filter takes effect.
        ComboBox1_SelectionChangeCommitted(ComboBox1, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Shared by ComboBoxup and ComboC178, so each change re-evaluates all three visibility rules.
    ''' "B" shows ComboC100, "L" shows the SP label and textbox, and a ComboC178 value of "0" hides
    ''' ComboC253.
    ''' </summary>
    Private Sub ComboBoxup_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxup.SelectionChangeCommitted, ComboC178.SelectionChangeCommitted
        If ComboBoxup.SelectedValue = "B" Then
            ComboC100.Visible = True
        Else
            ComboC100.Visible = False
        End If
        If ComboBoxup.SelectedValue = "L" Then
            LabelSP.Visible = True
            TextBoxSP.Visible = True
        Else
            LabelSP.Visible = False
            TextBoxSP.Visible = False
        End If

        If ComboC178.SelectedValue.ToString() & "" = "0" Then
            ComboC253.Visible = False
            lblC253.Visible = False
        Else
            ComboC253.Visible = True
            lblC253.Visible = True
        End If
        '20210414
        If DataGrid1.CurrentRow IsNot Nothing Then
            ' Redraws the preview for the current grid row so the new options are applied
            ' immediately.
            loadlabal(DataGrid1.CurrentRow.Index)
        End If
    End Sub

    Private Sub ComboC100_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC100.SelectedValueChanged
        ' Any ComboC100 value change redraws the preview for the current row.
        If DataGrid1.CurrentRow IsNot Nothing Then
            loadlabal(DataGrid1.CurrentRow.Index)
        End If
    End Sub
    ''' <summary>
    ''' Searches products whose code, name or C30 (TBA011 mode) or C05 (other mode) matches the
    ''' keyword through Ft_Like terms joined by "or". CheckBox20 limits the result to the first 20
    ''' rows. An exact C30 hit may rewrite the keyword and re-run the search.
    ''' </summary>
    Private Sub qry()
        Dim s_val As String = ""
        Dim bol_R As Boolean = False
        tb = New DataTable
        Dim SQL As String
        If txtKW.Text <> "" Then
            ListBox1.DataSource = Nothing
            ListBox1.Items.Clear()
            Dim s_Top As String = ""
            If CheckBox20.Checked Then
                s_Top = "top 20"
            Else
                s_Top = ""
            End If
            If bolTBA011 Then
                SQL = "select " & s_Top & " rtrim(a.A01) as 代碼, rtrim(a.A01)+' ' +a.C01 as 名稱 from TBA011 a"
                ' "1=1" lets the following conditions be appended with a leading "and". Rows with
                ' a non-blank C27 are always excluded.
                SQL &= " where 1=1  and rtrim(a.C27) = ''  and ("
                SQL &= Ft_Like(" ", "a.A01", txtKW.Text)
                SQL &= Ft_Like("or", "a.C01", txtKW.Text)
                SQL &= Ft_Like("or", "a.C30", txtKW.Text)

                If Trim(ComboBBB.SelectedValue) <> "" Then ''主題處理
                    SQL &= " and rtrim(a.C30) <> ''"
                End If
                SQL &= " ) order by a.A01"
                ' Separate probe: bol_R becomes True only when the trimmed keyword equals the C30
                ' of some row whose C27 is blank and whose C30 is non-blank.
                s_val = " select C30 from TBA011 where rtrim(C27) = ''  and rtrim(C30) <> '' "
                s_val += String.Format(" and C30={0}", SqlInsert(txtKW.Text.Trim, False))
                If AdoConn1.GetData(AdoConn1, s_val, False).Trim() <> "" Then bol_R = True
            Else
                SQL = "select " & s_Top & " rtrim(a.C05) as 代碼, rtrim(a.A01)+' ' +a.C01 as 名稱 from TBA011PrTyX a where 1=1 and ("
                SQL &= Ft_Like(" ", "a.A01", txtKW.Text)
                SQL &= Ft_Like("or", "a.C01", txtKW.Text)
                SQL &= Ft_Like("or", "a.C05", txtKW.Text)
                SQL &= " ) and rtrim(a.C05) <> ''  order by a.A01"
            End If

            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(tb)
            ' On an exact C30 hit with pub_size_color on, the keyword is reduced to a base name
            ' taken from that row's C01. The search is then repeated so related variants are
            ' listed.
            If bol_R Then
                If bol_R AndAlso pub_size_color Then
                    ''1464
                    Dim s_OldSQL1 As String = ""
                    Dim s_OldSQL2 As String = ""
                    Dim s_OLDOLD As String = ""
                    Dim by_datatable As New DataTable
                    ' Takes the first row with this C30. Its C01 feeds the base-name cut, and its
                    ' A01 is remembered to reselect the item afterwards.
                    SQL = "select top 1 C01,A01 from TBA011 where C30=" & SqlInsert(txtKW.Text.Trim(), False)
                    s_OldSQL1 = Fun_GetData(AdoConn1, SQL, False)
                    If Fun_GetData(AdoConn1, SQL, by_datatable, False) Then
                        s_OldSQL1 = by_datatable.Rows(0).Item("C01").ToString.Trim()
                        s_OLDOLD = by_datatable.Rows(0).Item("A01").ToString.Trim()
                    End If
                    s_OldSQL1 = s_OldSQL1.Trim()
                    s_OldSQL2 = s_OldSQL1
                    If s_OldSQL1.Trim() <> "" Then
                        Dim bol_T As Boolean = False
                        ' The cut uses the first rule that applies: the first "-", else the first
                        ' "_", else a trailing ")" that is the first ")" in the text, cutting at
                        ' the last "(". Examples: "Tee-XL" gives "Tee", "Cap_Blue" gives "Cap",
                        ' and "Shirt(Red)" gives "Shirt".
                        If InStr_fw(s_OldSQL1, "-") <> 0 Then
                            s_OldSQL2 = s_OldSQL1.Remove(s_OldSQL1.IndexOf("-"))
                            bol_T = True
                        End If
                        If Not bol_T AndAlso InStr_fw(s_OldSQL1, "_") <> 0 Then
                            s_OldSQL2 = s_OldSQL1.Remove(s_OldSQL1.IndexOf("_"))
                            bol_T = True
                        End If
                        If Not bol_T AndAlso (InStr_fw(s_OldSQL1, ")") <> 0 And s_OldSQL1.IndexOf(")") = s_OldSQL1.Length - 1) Then
                            s_OldSQL2 = s_OldSQL1.Remove(s_OldSQL1.LastIndexOf("("))
                            bol_T = True
                        End If
                        ' Only when a cut actually happened. A remaining "[" is also cut, so
                        ' "Coat[A]-Red" gives "Coat[A]", then "Coat".
                        If s_OldSQL1 <> s_OldSQL2 Then
                            If InStr_fw(s_OldSQL2, "[") <> 0 Then
                                s_OldSQL2 = s_OldSQL2.Remove(s_OldSQL2.IndexOf("["))
                            End If
                            ' qry reads txtKW, so the base name is placed there for the nested
                            ' call and cleared afterwards. The nested call rebinds ListBox1 and
                            ' reassigns tb.
                            txtKW.Text = s_OldSQL2
                            qry()
                            txtKW.Text = ""
                            If s_OLDOLD = "" Then Exit Sub
                            ' FindString matches items whose display text starts with s_OLDOLD.
                            ' The display text begins with A01, so the original product is found.
                            ' Every Exit Sub here skips the binding below, so the nested call's
                            ' list stays in place.
                            Dim s_Index As Integer = ListBox1.FindString(s_OLDOLD)
                            If s_Index < 0 Then
                                Exit Sub
                            Else
                                ListBox1.SetSelected(s_Index, True)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
            ' Reached when the keyword needed no rewrite. Binds the rows just filled into tb.
            ListBox1.ValueMember = "代碼"
            ListBox1.DisplayMember = "名稱"
            ListBox1.DataSource = tb
            ListBox1.Refresh()
        End If

    End Sub
    ''' <summary>
    ''' Runs only with a non-blank keyword and a non-empty list. After Button6's action, the keyword
    ''' text is fully selected so the next scan or typing replaces it. Selection errors are ignored.
    ''' </summary>
    Private Sub radd()
        If txtKW.Text.Trim <> "" AndAlso ListBox1.Items.Count <> 0 Then
            Button6_Click(Button6, EventArgs.Empty)
            Try
                txtKW.SelectionStart = 0
                txtKW.SelectionLength = txtKW.Text.Length
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' In edit mode (my編輯), entering columns 1 to 4 colours the cell with UnLockColor and starts
    ''' editing immediately. Otherwise only column 1 gets this treatment. Other columns are left
    ''' untouched.
    ''' </summary>
    Private Sub DataGrid1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid1.CellEnter
        With e
            Select Case .ColumnIndex
                Case 1, 2, 3, 4
                    If my編輯 Then
                        DataGrid1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = UnLockColor
                        DataGrid1.Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = UnLockColor
                        DataGrid1.BeginEdit(True)
                    Else
                        Select Case .ColumnIndex
                            Case 1
                                DataGrid1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = UnLockColor
                                DataGrid1.Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = UnLockColor
                                DataGrid1.BeginEdit(True)
                        End Select
                    End If
            End Select
        End With
    End Sub

    Private Sub ComboBoxTYPE_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxTYPE.SelectionChangeCommitted
        ' Code39 hides the X/Y size inputs and ComboC254. Every other type shows them and rebuilds
        ' the ComboC254 choices.
        If ComboBoxTYPE.SelectedValue = barcode_code39 Then
            LabelX.Visible = False : LabelY.Visible = False
            TextBoxX.Visible = False : TextBoxY.Visible = False
            Label5.Visible = True
            ComboSize.Visible = True
            ComboC254.Visible = False
        Else
            LabelX.Visible = True : LabelY.Visible = True
            TextBoxX.Visible = True : TextBoxY.Visible = True
            Label5.Visible = True
            ComboSize.Visible = True

            '20220614
            ComboC254.Visible = True


            ' The current choice is saved before ComboListsNotDB replaces the items, so it can be
            ' restored.
            Dim s_OldVal As String = Trim(ComboC254.SelectedValue)
            Dim byAry1() As String, byAry2() As String

            ' PDF417 offers only "A" and "C", so a previous "B" is mapped to "A". The other types
            ' offer "B", "A" and "C", and the saved value is reselected.
            If ComboBoxTYPE.SelectedValue = barcode_pdf417 Then
                ReDim byAry1(1), byAry2(1)
                byAry1(0) = "A" : byAry2(0) = "字分離"
                byAry1(1) = "C" : byAry2(1) = "字不印"
                ComboListsNotDB(ComboC254, byAry1, byAry2)
                If s_OldVal = "B" Then  ''為了換barcode_pdf417
                    ComboC254.SelectedValue = "A"
                End If
            Else
                ReDim byAry1(2), byAry2(2)

                byAry1(0) = "B" : byAry2(0) = "字為圖"
                byAry1(1) = "A" : byAry2(1) = "字分離"
                byAry1(2) = "C" : byAry2(2) = "字不印"
                ComboListsNotDB(ComboC254, byAry1, byAry2)
                ComboC254.SelectedValue = s_OldVal
            End If

        End If
        ' my_leimagesize controls only C43 visibility. The image-size inputs are hidden in every
        ' branch.
        If my_leimagesize Then
            LabC43.Visible = True : ComboC43.Visible = True
            If ComboBoxTYPE.SelectedValue = "B" Then
                Labimagesize.Visible = False : txtimagesize.Visible = False
            Else
                Labimagesize.Visible = False : txtimagesize.Visible = False
            End If
        Else
            LabC43.Visible = False : ComboC43.Visible = False
            Labimagesize.Visible = False : txtimagesize.Visible = False
        End If
        '20210414
        If DataGrid1.CurrentRow IsNot Nothing Then
            loadlabal(DataGrid1.CurrentRow.Index)
        End If
    End Sub

    Private Sub TextBoxX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxX.KeyPress
        ' Redraws only on Enter, with a current row and a numeric value, so the width is never
        ' parsed from text that is not a number.
        If DataGrid1.CurrentRow IsNot Nothing AndAlso e.KeyChar = Chr(Keys.Enter) AndAlso IsNumeric(TextBoxX.Text) Then
            loadlabal(DataGrid1.CurrentRow.Index)
        End If
    End Sub

    Private Sub TextBoxY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxY.KeyPress
        ' Same rule for the height box.
        If DataGrid1.CurrentRow IsNot Nothing AndAlso e.KeyChar = Chr(Keys.Enter) AndAlso IsNumeric(TextBoxY.Text) Then
            loadlabal(DataGrid1.CurrentRow.Index)
        End If
    End Sub

    ''' <summary>
    ''' Draws a CODE128 preview of txt1. The library draws the human-readable text unless ComboC254
    ''' is visible with "A" or "C" selected. The font size comes from ComboSize, and Arial is used
    ''' when creating Arial Black fails.
    ''' </summary>
    Private Sub SHOWPIC_128(ByVal txt1 As String)
        Dim barcode1 As BarcodeLib.Barcode
        barcode1 = New BarcodeLib.Barcode()
        barcode1.IncludeLabel = True
        If ComboC254.Visible AndAlso (ComboC254.SelectedValue = "A" Or ComboC254.SelectedValue = "C") Then
            barcode1.IncludeLabel = False
        End If
        Dim my_barcode_type As BarcodeLib.TYPE
        Dim img As Image
        Try
            barcode1.LabelFont = New System.Drawing.Font("Arial Black", ComboSize.SelectedValue, System.Drawing.FontStyle.Bold)
            LabelC254.Font = New System.Drawing.Font("Arial", ComboSize.SelectedValue, System.Drawing.FontStyle.Bold)
        Catch ex As Exception
            barcode1.LabelFont = New System.Drawing.Font("Arial", ComboSize.SelectedValue, System.Drawing.FontStyle.Bold)
            LabelC254.Font = New System.Drawing.Font("Arial", ComboSize.SelectedValue, System.Drawing.FontStyle.Bold)
        End Try
        ' These conversions sit outside the Try, so non-numeric width or height text reaches the
        ' caller as an exception.
        barcode1.Width = CType(TextBoxX.Text, Integer)
        barcode1.Height = CType(TextBoxY.Text, Integer)
        If ComboBoxTYPE.SelectedValue = "A" Then
            my_barcode_type = BarcodeLib.TYPE.CODE128
        End If

        Try
            ' When txtimagesize is a positive number, Zoom mode is used and the box width is set
            ' to that number while the height stays at barcode1.Height. For example, a 300×100
            ' barcode with size 150 shows in a 150×100 box, scaled to 150×50 by Zoom's
            ' aspect-preserving fit.
            img = barcode1.Encode(my_barcode_type, txt1, barcode1.Width, barcode1.Height)
            ' Non-numeric or non-positive sizes force Normal mode. A positive size leaves the mode
            ' to be set to Zoom after the image is assigned.
            If IsNumeric_X(txtimagesize.Text) Then
                If CINT_X(txtimagesize.Text) <= 0 Then PictureBox1.SizeMode = PictureBoxSizeMode.Normal
            Else
                PictureBox1.SizeMode = PictureBoxSizeMode.Normal
            End If

            PictureBox1.Image = img
            PictureBox1.Visible = True
            PictureBox1.Width = barcode1.Width
            PictureBox1.Height = barcode1.Height

            If IsNumeric_X(txtimagesize.Text) AndAlso CINT_X(txtimagesize.Text) > 0 Then
                PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
                PictureBox1.Width = CINT_X(txtimagesize.Text)
            End If
        Catch ex As Exception
            Dim s_err As String = ""
            ' An encode error mentioning "Image size" gets a message asking for a larger 【左右】
            ' value, with the original text appended. TextBoxX is reset to the box's current
            ' width.
            If InStr_fw(Err.Description, "Image size") <> 0 Then
                s_err = fw("【左右】太小，請提高【左右】的數字。" & vbCrLf2 & _
                         "原始訊息:" & vbCrLf2 & _
                         Err.Description)

                TextBoxX.Text = PictureBox1.Width.ToString
            Else
                s_err = Err.Description
            End If
            MsgBox_fw(s_err, MsgBoxStyle.OkOnly, "")
        End Try
    End Sub

    ''' <summary>
    ''' Draws a PDF417 preview of txt1 through pri_PDF_417, sized from TextBoxX and TextBoxY.
    ''' </summary>
    Private Sub SHOWPIC_pdf417(ByVal txt1 As String)
        If ComboC254.Visible Then
            Dim bolC254 As Boolean = ComboC254.SelectedValue = "A" Or ComboC254.SelectedValue = "C"
        End If
        Dim img As Image
        Try
            LabelC254.Font = New System.Drawing.Font("Arial", ComboSize.SelectedValue, System.Drawing.FontStyle.Bold)
        Catch ex As Exception
            LabelC254.Font = New System.Drawing.Font("Arial", ComboSize.SelectedValue, System.Drawing.FontStyle.Bold)
        End Try

        Try
            Dim s_err As String = ""
            ' pri_PDF_417 reports problems through s_err. A non-blank s_err is raised as an error
            ' so the same Catch shows it alongside real exceptions.
            img = pri_PDF_417(txt1, s_err, CInt(TextBoxX.Text), CInt(TextBoxY.Text), 1)
            If s_err.Trim() <> "" Then
                Err.Description = s_err
                Err.Raise(1)
            End If

            PictureBox1.Image = img
            PictureBox1.Visible = True
            ' The box is sized directly to the requested width and height, with no zoom option in
            ' this path.
            PictureBox1.Width = CINT_X(TextBoxX.Text)
            PictureBox1.Height = CINT_X(TextBoxY.Text)
        Catch ex As Exception
            Dim s_err As String = ""
            ' Same "Image size" hint and TextBoxX reset as in SHOWPIC_128.
            If InStr_fw(Err.Description, "Image size") <> 0 Then
                s_err = fw("【左右】太小，請提高【左右】的數字。" & vbCrLf2 & _
                         "原始訊息:" & vbCrLf2 & _
                         Err.Description)

                TextBoxX.Text = PictureBox1.Width.ToString
            Else
                s_err = Err.Description
            End If
            MsgBox_fw(s_err, MsgBoxStyle.OkOnly, "")
        End Try

        Exit Sub
    End Sub

    ''' <summary>
    ''' Check-only variant: encodes with the ComboSize2 font and discards the image. It returns True
    ''' on success, or False with msgerr filled, so callers can validate a value before drawing.
    ''' </summary>
    Private Function SHOWPIC_128X(ByVal txt1 As String, ByRef msgerr As String) As Boolean
        Dim barcode1 As BarcodeLib.Barcode
        barcode1 = New BarcodeLib.Barcode()
        barcode1.IncludeLabel = True
        barcode1.LabelFont = New System.Drawing.Font("Arial", ComboSize2.SelectedValue)
        barcode1.Width = CType(TextBoxX.Text, System.Int32)
        barcode1.Height = CType(TextBoxY.Text, System.Int32)
        Dim my_barcode_type As BarcodeLib.TYPE
        If ComboBoxTYPE.SelectedValue = "A" Then
            my_barcode_type = BarcodeLib.TYPE.CODE128
        End If
        Try
            Dim img As Image
            img = barcode1.Encode(my_barcode_type, txt1, barcode1.Width, barcode1.Height)
            Return True
        Catch ex As Exception
            ' Builds the same hint as the preview methods but separates lines with strNewLine2. It
            ' also resets TextBoxX to PictureBox1's current width.
            If InStr_fw(Err.Description, "Image size") <> 0 Then
                msgerr = fw("【左右】太小，請提高【左右】的數字。" & strNewLine2 & _
                         "原始訊息:" & strNewLine2 & _
                         Err.Description)
                TextBoxX.Text = PictureBox1.Width.ToString
            Else
                msgerr = Err.Description
            End If
            Return False
        End Try
    End Function

End Class
