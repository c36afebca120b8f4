Partial Public Class frmCustMain

    ''' <summary>
    ''' Sets the title, rights and captions, fills the sort lists and opens on the last three months
    ''' with the lists hidden until 查詢.
    ''' </summary>
    Private Sub frmCustMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        If PubleTest Then Me.WindowState = FormWindowState.Maximized
        ' The bodies written for the buttons and links of the customer lists and their repeaters (copied to each repeater item with their handlers).
        AddHandler cmd1.Click, AddressOf cmd1_Click
        AddHandler cmd2.Click, AddressOf cmd2_Click
        AddHandler cmd3.Click, AddressOf cmd3_Click
        AddHandler Button13.Click, AddressOf Button13_Click
        AddHandler LinkLabCustMsg.LinkClicked, AddressOf LinkLabCustMsg_LinkClicked
        AddHandler lblX.LinkClicked, AddressOf lblX_LinkClicked
        AddHandler LinkLabel7.LinkClicked, AddressOf LinkLabel7_LinkClicked
        AddHandler lkTrack.Click, AddressOf lkTrack_Click
        AddHandler LinkLabC4.Click, AddressOf LinkLabC4_Click
        AddHandler LinkLabel6.LinkClicked, AddressOf LinkLabel6_LinkClicked
        AddHandler LKPID_A.Click, AddressOf LKPID_A_Click
        Try
            EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            If Not pub_qry1 Then btnQry.Enabled = False
            subfw()
            Dim cols() As String = {"顧客代號", "顧客名稱", "上次消費額", "消費次數", "平均消費額", "累計消費", "多久未消費"}
            ComboSort.Items.Clear()
            ComboSort.Items.AddRange(cols)
            ComboSort.SelectedIndex = 0
            ComboListsNotDB(ComboC137, New String() {"A", "B", "C", "D"}, New String() {fw("銷售日期"), fw("服務小計"), fw("商品小計"), fw("處理序")})
            ComboC137.SelectedValue = "A"
            lkSort.Tag = "" : lkC137.Tag = ""
            TxtC01L.Text = FormatDay(DateAdd(DateInterval.Month, -3, Cdays()), "yyyy/MM/dd")
            TxtC01R.Text = Cdays()
            TxtC01L.BackColor = SelectColor
            TxtC01R.BackColor = SelectColor
            show_rp(False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        End Try
    End Sub

    ''' <summary>Drops the temporary list of queried customers and releases the tables.</summary>
    Private Sub frmCustMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            If sel_in_custID <> "" Then Exec_Sql(AdoConn1, "drop table " & Ft_Tb("prn_CustMain_240301"), 0, False, "")
            mydt1.Dispose() : mydt2.Dispose() : mydt3.Dispose()
            Me.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>The first resize records the size; later width changes of over 10 pixels rescale the form, and the lists follow the height.</summary>
    Private Sub frmCustMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        If PrevResizeX = 0 Then
            PrevResizeX = Me.Size.Width
            PrevResizeY = Me.Size.Height
        ElseIf Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
            SubAutoFromX(Me, PrevResizeX)
        End If
        DataRepeater1.Height = Math.Max(100, Me.ClientSize.Height - DataRepeater1.Top - 10)
        DataRepeater3.Height = Math.Max(100, Me.ClientSize.Height - DataRepeater3.Top - 10)
    End Sub

End Class
