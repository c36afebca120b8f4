''' <summary>
''' Shows and edits three shared sales settings: the discount mode (PuC52), whether item sets are
''' used (PuC29) and the checkout style (PuC113). Load fills the three combo boxes from fixed code
''' and text pairs, then selects the current shared values. It also shows the panel that matches the
''' discount mode. Changing a box only changes which panels are visible; the close button writes
''' each changed value back through UpTBA001 and the shared variable. Four radio buttons work as an
''' accordion, each revealing its own panel, and the other buttons open related setting dialogs
''' modally.
''' </summary>
Public Class frmMainSalesOff
    ''' <summary>
    ''' Read only during Load, when item sets are on and the owner form is frmAutoSetting. A value
    ''' of "2" then opens the second section, so the caller must set it before showing the form.
    ''' </summary>
    Public gy1 As String = ""
    Private Sub frmMainprnOrder_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmMainprnOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As New DataTable
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Try
            Me.Icon = AppFromIcon()
            SetFontSize(Me)

            If PubLoginID.Trim = "" Then

            End If

            ' Card-based discount "A" is offered only when Pub_USE_XYZ013 is set. Otherwise the
            ' list holds just "B" (several prices by customer identity) and "Z" (not used). Codes
            ' and display texts go to ComboListsNotDB as parallel arrays.
            If Pub_USE_XYZ013 Then
                Dim strKey As String() = New String(2) {}, strKeyDoc As String() = New String(2) {}
                strKey(0) = "A"
                strKeyDoc(0) = "依顧客所持卡片，給予折扣"
                strKey(1) = "B"
                strKeyDoc(1) = "依顧客身份，多種售價"
                strKey(2) = "Z"
                strKeyDoc(2) = "不使用"
                ComboListsNotDB(Me.ComboC52, strKey, strKeyDoc)
            Else
                Dim strKey As String() = New String(1) {}, strKeyDoc As String() = New String(1) {}
                strKey(0) = "B"
                strKeyDoc(0) = "依顧客身份，多種售價"
                strKey(1) = "Z"
                strKeyDoc(1) = "不使用"
                ComboListsNotDB(Me.ComboC52, strKey, strKeyDoc)
            End If

            Dim strKey2 As String() = New String(1) {}, strKeyDoc2 As String() = New String(1) {}
            strKey2(0) = "N"
            strKeyDoc2(0) = "不使用"
            strKey2(1) = "Y"
            strKeyDoc2(1) = "使用"

            ComboListsNotDB(Me.ComboC29, strKey2, strKeyDoc2)

            Dim strKey3 As String() = New String(1) {}, strKeyDoc3 As String() = New String(1) {}
            strKey3(0) = "A"
            strKeyDoc3(0) = "刷條碼、快速結帳門市"
            strKey3(1) = "B"
            strKeyDoc3(1) = "一般使用"
            ComboListsNotDB(Me.ComboC113, strKey3, strKeyDoc3)

            ' Setting SelectedValue in code does not raise SelectionChangeCommitted, so the panel
            ' visibility below is worked out by hand rather than through LockC52. If a stored code
            ' is not in its list, SelectedValue stays Nothing; for the discount mode, that hides
            ' both panels.
            Me.ComboC52.SelectedValue = PuC52
            Me.ComboC29.SelectedValue = PuC29
            Me.ComboC113.SelectedValue = PuC113
            ' Checking the first radio button raises the shared CheckedChanged handler, which
            ' shows PanelS1 and stacks the other buttons beneath it.
            Me.ButtonS1.Checked = True

            If ComboC52.SelectedValue = Nothing Then
                panCard.Visible = False
                panPrice.Visible = False
            Else
                If ComboC52.SelectedValue.ToString().Trim = "" Then
                    panCard.Visible = False
                    panPrice.Visible = False
                Else
                    ' Mirrors LockC52 but reads the stored PuC52, which matches the selection once
                    ' the checks above have passed.
                    If PuC52 = "A" Then
                        panCard.Visible = True
                        panPrice.Visible = False
                    ElseIf PuC52 = "B" Then
                        panCard.Visible = False
                        panPrice.Visible = True
                    ElseIf PuC52 = "Z" Then
                        panCard.Visible = False
                        panPrice.Visible = False
                    End If
                End If
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        Finally
            dt.Dispose()
        End Try

        ' The discount-mode and item-set boxes can be changed only for warehouse code "10010".
        ' Elsewhere they are disabled but still show the current values, and ComboC113 stays
        ' enabled either way.
        If PuWarehouse = "10010" Then
            ComboC29.Enabled = True
            ComboC52.Enabled = True
        Else
            ComboC29.Enabled = False
            ComboC52.Enabled = False
        End If

        ToolTip2.SetToolTip(btnCard, "設定持有會員卡、貴賓卡、儲值卡等不同卡片時，所擁有的不同折扣。")
        ToolTip2.SetToolTip(btnPHrase, "定義多重不同的身份類別，如:經銷商、加盟商。")
        ToolTip2.SetToolTip(btnOther, "設定不同的身份類別，所享有的不同折扣及優惠價。")
        ComboC52.BackColor = UnLockColor
        ComboC29.BackColor = UnLockColor
        ComboC113.BackColor = UnLockColor

        ' With item sets on, the second section opens directly when the owner is frmItemSetSelect,
        ' or when it is frmAutoSetting and gy1 equals "2".
        If PuC29 = "Y" Then
            panItemSet.Visible = True
            If Me.Owner Is Nothing = False Then
                If Me.Owner.Name = "frmItemSetSelect" Then
                    Me.ButtonS2.Checked = True
                Else
                    If Me.Owner.Name = "frmAutoSetting" Then
                        If gy1 = "2" Then
                            Me.ButtonS2.Checked = True
                        End If
                    End If
                End If
            End If
        Else
            panItemSet.Visible = False
        End If
        ms_ttf(Me, "微軟正黑體")
    End Sub

    ''' <summary>
    ''' Each setting is saved only when its box differs from the shared value, so closing without
    ''' changes writes nothing. The shared value is updated right after, so the rest of the program
    ''' sees the new setting without reading it again.
    ''' </summary>
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        If PuC52 <> ComboC52.SelectedValue.ToString().Trim Then
            UpTBA001("C52", ComboC52.SelectedValue.ToString().Trim, False)
            PuC52 = ComboC52.SelectedValue.ToString().Trim
        End If

        If PuC29 <> ComboC29.SelectedValue.ToString().Trim Then
            UpTBA001("C29", ComboC29.SelectedValue.ToString().Trim, False)
            PuC29 = ComboC29.SelectedValue.ToString().Trim
        End If

        If PuC113 <> ComboC113.SelectedValue.ToString().Trim Then
            UpTBA001("C113", ComboC113.SelectedValue.ToString().Trim, False)
            PuC113 = ComboC113.SelectedValue.ToString().Trim
        End If

        Me.Close()
    End Sub

    Private Sub btnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCard.Click
        Dim doc As New frmCusomerSales
        doc.Owner = Me
        doc.ShowDialog()
    End Sub

    ''' <summary>
    ''' Lays out the accordion. Buttons before the checked one stack directly under ButtonS1, the
    ''' checked button's panel follows, and later buttons stack beneath that panel. For example,
    ''' with ButtonS1 checked, PanelS1 at Top 40 and Height 120, ButtonS2 goes to 160 and ButtonS3
    ''' to 160 plus ButtonS2's height.
    ''' </summary>
    Sub DIMSUB(ByRef ck1 As RadioButton)
        Select Case ck1.Name
            Case "ButtonS1"
                ButtonS2.Top = PanelS1.Top + PanelS1.Height
                ButtonS3.Top = ButtonS2.Top + ButtonS2.Height
                ButtonS4.Top = ButtonS3.Top + ButtonS3.Height
            Case "ButtonS2"
                ButtonS2.Left = ButtonS1.Left
                ButtonS2.Top = ButtonS1.Top + ButtonS1.Height
                ButtonS3.Left = PanelS2.Left
                ButtonS3.Top = PanelS2.Top + PanelS2.Height
                ButtonS4.Left = ButtonS3.Left
                ButtonS4.Top = ButtonS3.Top + ButtonS3.Height
            Case "ButtonS3"
                ButtonS2.Left = ButtonS1.Left
                ButtonS2.Top = ButtonS1.Top + ButtonS1.Height
                ButtonS3.Left = ButtonS2.Left
                ButtonS3.Top = ButtonS2.Top + ButtonS2.Height
                ButtonS4.Left = PanelS3.Left
                ButtonS4.Top = PanelS3.Top + PanelS3.Height
            Case "ButtonS4"
                ButtonS2.Left = ButtonS1.Left
                ButtonS2.Top = ButtonS1.Top + ButtonS1.Height
                ButtonS3.Left = ButtonS2.Left
                ButtonS3.Top = ButtonS2.Top + ButtonS2.Height
                ButtonS4.Left = ButtonS3.Left
                ButtonS4.Top = ButtonS3.Top + ButtonS3.Height
                ' ButtonS4 has no button below it, so in this case the panel itself is moved to
                ' sit under the button.
                PanelS4.Left = ButtonS4.Left
                PanelS4.Top = ButtonS4.Top + ButtonS4.Height
        End Select
    End Sub

    ''' <summary>
    ''' Hides all four panels first, so exactly one is visible for 1 to 4 and none for any other
    ''' number.
    ''' </summary>
    Sub VISSUB(ByVal INT1 As Integer)
        PanelS1.Visible = False
        PanelS2.Visible = False
        PanelS3.Visible = False
        PanelS4.Visible = False
        Select Case INT1
            Case 1
                PanelS1.Visible = True
            Case 2
                PanelS2.Visible = True
            Case 3
                PanelS3.Visible = True
            Case 4
                PanelS4.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Fires twice per switch, once for the button being unchecked and once for the button being
    ''' checked. The visibility chain shows whichever button is checked now. The layout runs only
    ''' for the sender that became checked, so it happens once per switch.
    ''' </summary>
    Private Sub ButtonS2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonS1.CheckedChanged, ButtonS2.CheckedChanged, ButtonS3.CheckedChanged, ButtonS4.CheckedChanged
        If ButtonS1.Checked = True Then
            VISSUB(1)
        ElseIf ButtonS2.Checked = True Then
            VISSUB(2)
        ElseIf ButtonS3.Checked = True Then
            VISSUB(3)
        ElseIf ButtonS4.Checked = True Then
            VISSUB(4)
        End If
        Dim CK1 As RadioButton
        CK1 = CType(sender, RadioButton)
        If CK1.Checked = True Then DIMSUB(CK1)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim aa As Boolean = False
        Try
            System.Diagnostics.Process.Start("chrome.exe", pubhttpMain & "faq.aspx?cid=12&Sysid=" & PubMyID)
            aa = True
        Catch ex As Exception
            aa = False
        End Try
        If aa = False Then
            Try
                System.Diagnostics.Process.Start("Iexplore.exe", pubhttpMain & "faq.aspx?cid=12&Sysid=" & PubMyID)
            Catch ex As Exception
                aa = True
            End Try
        End If
    End Sub

    Private Sub btnPrndetial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOther.Click
        Dim doc As New frmCusomerSalesOff
        doc.Owner = Me
        doc.ShowDialog()
        ' ShowDialog does not dispose a form when it closes, so this dialog is closed and released
        ' explicitly once it returns.
        doc.Close()
        doc.Dispose()
    End Sub

    Private Sub btnPHrase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPHrase.Click
        Dim doc As New frmPhraseAll
        doc.Owner = Me
        doc.ShowDialog()
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only for user changes. The panels follow the user's pick at
    ''' once, but the value is saved only by the close button.
    ''' </summary>
    Private Sub ComboBox1_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC52.SelectionChangeCommitted
        LockC52()
    End Sub

    Private Sub btnItemSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemSet.Click
        Dim doc As New frmItemSet
        doc.Owner = Me
        doc.ShowDialog()
    End Sub

    Private Sub ComboC29_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC29.SelectionChangeCommitted
        ' Shows the item-set panel at once for "Y" and hides it for anything else. The value
        ' itself is written only on close.
        If ComboC29.SelectedValue.ToString().Trim() = "Y" Then
            panItemSet.Visible = True
        Else
            panItemSet.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Shows the card panel for "A" and the price panel for "B". It shows neither for "Z", an empty
    ''' value or no selection. Any other code leaves both panels as they were.
    ''' </summary>
    Private Sub LockC52()
        If ComboC52.SelectedValue = Nothing Then
            panCard.Visible = False
            panPrice.Visible = False
        Else
            If ComboC52.SelectedValue.ToString().Trim = "" Then
                panCard.Visible = False
                panPrice.Visible = False
            Else
                If ComboC52.SelectedValue.ToString().Trim = "A" Then
                    panCard.Visible = True
                    panPrice.Visible = False
                ElseIf ComboC52.SelectedValue.ToString().Trim = "B" Then
                    panCard.Visible = False
                    panPrice.Visible = True
                ElseIf ComboC52.SelectedValue.ToString().Trim = "Z" Then
                    panCard.Visible = False
                    panPrice.Visible = False
                End If
            End If
        End If
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        ' Clicking Label1 is the only place in this class that makes ComboC113 visible.
        Me.ComboC113.Visible = True
    End Sub
End Class
