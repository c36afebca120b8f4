' Event handlers for a print-list options form. They show or hide filter and print options
' according to two radio buttons and a print-type combo, and fill the C02 and C04 code boxes, with
' a name label beside each, from lookup pickers. LinkLabel2's text is the lookup mode that both
' the txtC04 Enter-key handler and its double-click picker read. The Enter handler falls back to
' the double-click picker when a typed code matches several customers. lkSort.Tag holds the chosen
' sort direction.
Imports EZTDLL.Fun_frmAuto

Partial Public Class prnAPLIst
    Inherits System.Windows.Forms.Form

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        frmHelp.gHelp("12-06", "", "")
    End Sub

    Private Sub txtC02_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtC02.DoubleClick
        Dim cHead() As String = Nothing
        Dim cHnW() As Double = Nothing
        Dim cData() As String = Nothing
        Dim sData() As String = Nothing
        Dim Str As String = ""
        Dim Msg As String = ""
        Msg = MBastIn.LanguageText("1298", "")

        ' Each array is sized to indices 0..3, and only 1..3 are filled, one for each of the three
        ' picker columns.
        ReDim cHead(3), cHnW(3), cData(3), sData(3)

        cHead(1) = fw("代碼") : cHnW(1) = 1
        cHead(2) = fw("名稱") : cHnW(2) = 1
        cHead(3) = fw("簡稱") : cHnW(3) = 1
        ' This lists A01, C01 and C02 from the TBA006 rows whose C19 is 'A', ordered by A01.
        Str = " Select  a.A01,a.C01,a.C02 "
        Str += " From TBA006 a Where 1=1  and a.C19='A' "
        Str += " order by a.A01  "

        ' After a pick, cData(1) (A01) goes to the box and cData(3) (C02) to the label. Cancelling
        ' clears both, so no stale code is left behind.
        If frmSupplierQuest.gHelp(Msg, Str, cHead, cHnW, cData, sData, "A", False) Then
            txtC02.Text = cData(1)
            LabC02.Text = cData(3)
        Else
            txtC02.Text = ""
            LabC02.Text = ""
        End If
    End Sub

    Private Sub txtC04_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtC04.DoubleClick
        Dim Head() As String = Nothing
        Dim HnW() As Double = Nothing
        Dim Data() As String = Nothing
        Dim sData() As String = Nothing
        Dim dt As New DataTable
        Dim isOK As Boolean = False
        Dim cWhere As String = ""
        Dim cFilter As String = ""

        ' In "顧客代碼" mode the typed text is passed as the last argument to cusqryhead. In the other
        ' mode an empty string is passed instead.
        If LinkLabel2.Text = "顧客代碼" Then
            cusqryhead(Head, HnW, Data, sData, isOK, cWhere, cFilter, Nothing, Nothing, Nothing, "", False, False, txtC04.Text)
        Else
            cusqryhead(Head, HnW, Data, sData, isOK, cWhere, cFilter, Nothing, Nothing, Nothing, "", False, False, "")
        End If

        ' Data(1) and Data(2) are used only when isOK is set. Otherwise both fields are cleared.
        If isOK Then
            txtC04.Text = Data(1)
            LabC04.Text = Data(2)
        Else
            txtC04.Text = ""
            LabC04.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both radio buttons. Both code boxes are cleared on every change, so a
    ''' code picked under one mode cannot carry over into the other.
    ''' </summary>
    Private Sub rbC04_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbC02.CheckedChanged, rbC04.CheckedChanged
        Dim cStr1 As String = "(顧客名稱、電話、單號、備註)"

        Dim cStr4 As String = "(廠商名稱、電話、單號、備註)"

        LinkLabel2.Visible = rbC04.Checked
        txtC04.Visible = rbC04.Checked
        LabC04.Visible = rbC04.Checked
        txtC04.Text = ""
        LabC04.Text = ""

        LabPrnType.Visible = rbC02.Checked
        ComboPrnType.Visible = rbC02.Checked
        lblC02.Visible = rbC02.Checked
        txtC02.Visible = rbC02.Checked
        LabC02.Visible = rbC02.Checked
        txtC02.Text = ""
        LabC02.Text = ""
        Label5.Visible = rbC02.Checked
        ComboType.Visible = rbC02.Checked
        LabC23.Visible = rbC02.Checked
        ComboC23.Visible = rbC02.Checked
        CheckBox1.Visible = rbC02.Checked
        ' Under rbC02, print type "1" also shows the sort controls, and type "4" hides the C23
        ' filter that was just made visible. Label3's hint text switches between the two strings.
        If rbC02.Checked Then

            If ComboPrnType.SelectedValue & "" = "1" Then
                lkSort.Visible = True
                ComboSort.Visible = True
                ck1.Visible = True
            ElseIf ComboPrnType.SelectedValue & "" = "4" Then
                LabC23.Visible = False
                ComboC23.Visible = False
            End If
            Label3.Text = cStr4
        Else
            lkSort.Visible = False
            ComboSort.Visible = False
            ck1.Visible = False
            Label3.Text = cStr1
        End If
    End Sub


    Private Sub txtC04_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtC04.KeyPress
        ' The handler acts only on Enter (character 13), and only when the box is editable and not
        ' blank.
        If Not txtC04.ReadOnly AndAlso txtC04.Text.Trim <> "" AndAlso e.KeyChar = ChrW(13) Then
            Dim [cStr] As String
            Dim dt As New DataTable
            Dim cID As String = ""
            Dim cNa As String = ""

            Try
                ' In "顧客" mode, the fields change only when sub_Get_Cusid succeeds and returns a
                ' non-empty ID. Otherwise the typed text stays as it is.
                If LinkLabel2.Text = "顧客" Then
                    If Fun_App.sub_Get_Cusid(txtC04.Text, cID, cNa) Then
                        If cID <> "" Then
                            txtC04.Text = cID
                            LabC04.Text = cNa
                        End If
                    End If
                ElseIf LinkLabel2.Text = "顧客代碼" Then
                    ' Doubling the quotes keeps a typed apostrophe inside the SQL literal. The
                    ' match is a substring match, so typing "12" matches both "A120" and "112".
                    [cStr] = " select A01,C02 from TBA037 where A01 like '%" & txtC04.Text.Replace("'", "''") & "%'"
                    If Fun_GetData(AdoConn1, [cStr], dt, False) Then
                        ' One match fills both fields, and several matches open the picker. No
                        ' match sets Err.Description, clears the fields and raises an error, which
                        ' the Catch below passes to ShowMsg.
                        If dt.Rows.Count = 1 Then
                            txtC04.Text = Trim(dt.Rows(0)("A01") & "")
                            LabC04.Text = Trim(dt.Rows(0)("C02") & "")
                        ElseIf dt.Rows.Count > 1 Then
                            txtC04_DoubleClick(txtC04, System.EventArgs.Empty)
                        Else
                            Err.Description = fw("無此顧客【" & txtC04.Text & "】")
                            txtC04.Text = ""
                            LabC04.Text = ""
                            Err.Raise(1)
                        End If
                    End If
                End If
            Catch ex As Exception
                ShowMsg(Me, ex, Err, "", False)
            End Try
        End If
    End Sub

    Private Sub ComboPrnType_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPrnType.SelectionChangeCommitted
        ' All four controls are hidden first, and the Select then reveals them only for type "1".
        ' Any other value leaves them hidden. ck1 and the C23 controls change only for "1" and
        ' "4".
        ckPrnPs.Visible = False
        cKprn0.Visible = False
        lkSort.Visible = False
        ComboSort.Visible = False
        Select Case ComboPrnType.SelectedValue
            Case "1"
                ckPrnPs.Visible = True
                cKprn0.Visible = True
                lkSort.Visible = True : ComboSort.Visible = True
                ck1.Visible = True
                ComboC23.Visible = True
                LabC23.Visible = True
            Case "4"
                ckPrnPs.Visible = False
                cKprn0.Visible = False
                ComboC23.Visible = False
                LabC23.Visible = False
                ck1.Visible = False
        End Select
    End Sub

    Private Sub lkSort_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkSort.LinkClicked
        ' The Tag toggles between an empty string (A~Z) and " Desc" (Z~A), and the link text is
        ' flipped to match.
        If lkSort.Tag = "" Then
            lkSort.Tag = " Desc"
            lkSort.Text = fw("排序方式Z~A")
        Else
            lkSort.Tag = ""
            lkSort.Text = fw("排序方式A~Z")
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' This text is the mode flag read by the txtC04 KeyPress and DoubleClick handlers. Each
        ' click toggles it between the two values.
        If LinkLabel2.Text = "顧客代碼" Then
            LinkLabel2.Text = "顧客"
        Else
            LinkLabel2.Text = "顧客代碼"
        End If
    End Sub

End Class
