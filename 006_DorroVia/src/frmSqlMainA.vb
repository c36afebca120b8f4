''' <summary>
''' Serves as a maintenance hub form. It titles itself with the current account and shows a payment
''' and licensing panel or a feature panel, depending on which of two radio buttons is checked.
''' Other buttons open backup, restore and repair dialogs modally, open the database for the shop
''' help routine, or launch external executables and end the application. Login state comes from
''' shared globals, so the form only reads it.
''' </summary>
Public Class frmSqlMainA
    Dim AdoSer As ClassMSDB = Nothing
    Private Sub frmMainprnSale_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmAnalysisMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = MBastIn.AppFromIcon()
        '字體大小
        SetFontSize(Me)
        Dim tit As String = ""
        If PubMSCompUser = "" Then
            tit = "尚無帳號"
        Else
            tit = PubMSCompUser
        End If
        ' IIf evaluates both branches; when titletype is True the title gains a prefix, e.g.
        ' "[frmSqlMainA]", before the product, company and account text.
        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & "" & _
                 fw(Pub_Ver & "管理 - " & PubMSCompName & " [ " & tit & " ]")
        Dim mTB1 As New DataTable
        ' Checking ButtonS1 here runs the CheckedChanged handler if the state changes, so PanelS1
        ' shows and ButtonS2 is placed below it at startup.
        ButtonS1.Checked = True
        Me.ToolTip2.SetToolTip(Me.Button2, "繳納付費功能或企業版費用，繳費後自動對帳自動開通")
        Me.ToolTip2.SetToolTip(Me.ButtonS1, "繳費、授權期限狀況。")
        Me.ToolTip2.SetToolTip(Me.ButtonS2, "新增、移除您所付費購買的功能")
        Me.ToolTip2.SetToolTip(Me.Button5, "若您有付費購買客制功能，而EzTooL告知您已完工；按此即可取得您付費購買的功能。")
        Me.ToolTip2.SetToolTip(Me.Button1, "資料、圖片備份。")
        Me.ToolTip2.SetToolTip(Me.Button3, "資料、圖片還原。")
        Me.ToolTip2.SetToolTip(Me.ButtonHnad, "修複不當操作、硬碟損壞所產生的資料錯誤及加速執行速度")
        ' Only this exact account name makes the custom-feature button visible.
        If PubMSCompUser = "owner.example" Then
            Button5.Visible = True
        Else
            Button5.Visible = False
        End If
        ms_ttf(Me, "微軟正黑體")
        ' The payment button stays disabled unless PuUC06 is exactly "Y".
        If PuUC06 <> "Y" Then
            Me.Button2.Enabled = False
        End If

        Me.txtTit.Text = PubMyID
        Me.txtTit.BackColor = LockColor
        Me.txtTit.ReadOnly = True

    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Without a logged-in account the form offers the login dialog and never touches the
        ' database.
        If PubMSCompUser = "" Then
            MsgBox_fw("必需擁有EzTooL企業帳號，" & strNewLine2 & "並將該帳號登入本電腦才能使用" & strNewLine2 & _
                      "請至軟體主畫面【升級】【試用版用戶登入】" & strNewLine2 & "登入您的電腦。" & strNewLine2)
            If MsgBox_fw("是否現在登入本電腦?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                frmMainAsUp.ShowDialog()
                Exit Sub
            End If
        Else
            Dim AdoSer As ClassMSDB = Nothing
            Dim at As String = ""
            Try
                If OpenDB(AdoSer, at) = False Then
                    Err.Description = at
                    ' Raising the error moves control into Catch, so an OpenDB failure is reported
                    ' with the message from at.
                    Err.Raise(1)
                Else
                    frmSQLModeSHOP.gHelp(AdoSer)
                End If
            Catch ex As Exception
                ShowMsg(Me, ex, Err, "", False)
            Finally
                ' Finally closes the connection after gHelp returns or throws, so gHelp must
                ' finish using it before returning.
                If AdoSer IsNot Nothing Then AdoSer.Close()
            End Try
        End If

    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Nothing happens unless EZCuSys.exe sits in the startup folder.
        If System.IO.File.Exists(Application.StartupPath & "\EZCuSys.exe") Then
            If MsgBox_fw("系統內已有您專屬的客制功能，是否需要再一次取得?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                prvfunLoadExe("DorroViaCuUp")
                MsgBox_fw("系統即將關閉，請關閉後自行重新啟動。" & strNewLine & strNewLine & _
                         "PS.【取得客制功能】系統需重新啟動。")
                ' The application ends here, so the user must restart to get the fetched features.
                END1(, , Me)
            End If
        End If
    End Sub

    Sub VISSUB(ByVal INT1 As Integer)
        ' Both panels are hidden first, so any value other than 1 or 2 leaves neither visible.
        Me.PanelS1.Visible = False : Me.PanelS2.Visible = False
        Select Case INT1
            Case 1 : Me.PanelS1.Visible = True

            Case 2 : Me.PanelS2.Visible = True
        End Select
    End Sub

    Sub DIMSUB(ByRef ck1 As RadioButton)
        Select Case ck1.Name
            Case "ButtonS1"
                ' ButtonS2 is stacked under the open panel, e.g. PanelS1.Top 40 and Height 200
                ' give ButtonS2.Top 240.
                ButtonS2.Top = PanelS1.Top + PanelS1.Height

            Case "ButtonS2"
                ButtonS2.Left = ButtonS1.Left : ButtonS2.Top = ButtonS1.Top + ButtonS1.Height
                PanelS2.Top = ButtonS2.Top + ButtonS2.Height
            Case "ButtonS3"
                ButtonS2.Left = ButtonS1.Left : ButtonS2.Top = ButtonS1.Top + ButtonS1.Height

            Case "ButtonS4"
                ButtonS2.Left = ButtonS1.Left : ButtonS2.Top = ButtonS1.Top + ButtonS1.Height

        End Select
    End Sub

    ''' <summary>
    ''' Switching buttons fires this twice, once for the unchecked sender and once for the checked
    ''' one.
    ''' </summary>
    Private Sub ButtonS2_CheckedChanged(sender As Object, e As EventArgs) Handles ButtonS1.CheckedChanged, ButtonS2.CheckedChanged
        Dim RD1 As RadioButton
        If ButtonS1.Checked = True Then
            VISSUB(1)
        ElseIf ButtonS2.Checked = True Then
            VISSUB(2)
        End If
        RD1 = CType(sender, RadioButton)
        ' Only the newly checked sender triggers layout, so it runs once per switch.
        If RD1.Checked Then DIMSUB(RD1)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        '資料備份
        Dim Frm2 As New frmAccBackupData
        Frm2.Owner = Me
        Frm2.ShowDialog()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        Dim Frm2 As New frmAccReductionData
        Frm2.Owner = Me

        Frm2.ShowDialog()
    End Sub

    Private Sub ButtonHnad_Click(sender As Object, e As EventArgs) Handles ButtonHnad.Click
        Dim Frm2 As New frmDataBackUp
        Frm2.Owner = Me

        Frm2.ShowDialog()

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        fun_AnyDesk_Start()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        prvfunLoadExe("ElraLio")
        ' The application ends right after the other executable is started.
        END1()
    End Sub
End Class
