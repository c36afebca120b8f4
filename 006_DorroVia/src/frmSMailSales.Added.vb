Partial Public Class frmSMailSales
    ''' <summary>Fills the recipient list from SQLstring_main, when the caller handed one in.</summary>
    Private Sub LOAD_DATA()
        Cdt = New DataTable
        If SQLstring_main.Trim = "" Then Exit Sub
        AdoConn1.objCmd.CommandText = SQLstring_main
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(Cdt)
        DataGridView1.DataSource = Cdt
        fix_datagrid(DataGridView1)
        Labelmail_msg.Text = fw("共") & Cdt.Rows.Count & fw("筆資料")
        Labelmail_msg.Visible = Cdt.Rows.Count > 0
    End Sub

    ''' <summary>Shows the birthday card picture that ships under htm.</summary>
    Private Sub LOAD_CARD()
        Dim f As String = Apppath & "\htm\ImageBd1.jpg"
        If My.Computer.FileSystem.FileExists(f) Then PB1.Image = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(f)))
    End Sub

    ''' <summary>A list grid is read only, without the new row, its columns fitted to their content.</summary>
    Private Sub fix_datagrid(ByVal dg As DataGridView)
        dg.AllowUserToAddRows = False
        dg.ReadOnly = True
        dg.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
    End Sub

    ''' <summary>Shows or hides the phone box for the messages; it always holds the store's phone.</summary>
    Private Sub SHOW_CELL(ByVal SHOW1 As Boolean)
        LabelCELL.Visible = SHOW1
        TextBoxCELL.Visible = SHOW1
        TextBoxCELL.Text = PuStorePhone
    End Sub

    ''' <summary>Refuses a message with ' or &amp;, a blank one and one over 70 characters.</summary>
    Private Sub subCheckMsg(ByVal strMsg As String)
        If strMsg.IndexOf("&") >= 0 OrElse strMsg.IndexOf("'") >= 0 Then Err.Description = "簡訊內容中，不可有這些符號 ',& 符號" : Err.Raise(1)
        If strMsg.Trim = "" Then Err.Description = "請填寫要發送的訊息資料。" : Err.Raise(1)
        If Len(strMsg) > 70 Then Err.Description = "發送內容，最多70個字，" & vbCrLf & "包括標點符號空白，不可超過，請修改簡訊內容。" : Err.Raise(1)
    End Sub

    ''' <summary>Saves the birthday card (C222) in the format ShowCardData reads, when it changed.</summary>
    Private Sub subSaveCard()
        Dim s As String = ckAuto1.Checked & "|" & If(RB4.Checked, "4", "1") & "|" & ComboT1.SelectedValue & "|" & txtT1.Text & "|" &
            comboT2.SelectedValue & "|" & txtT2.Text & "|" & txtT3.Text & "|" & ckMsg.Checked & "|" & PB4.Name
        If s = PuC222 Then Exit Sub
        UpTBA001WH("C222", s, False, "", False)
        PuC222 = s
    End Sub

    ''' <summary>
    ''' The wait before the next batch: the first call sets the resume time slp_flag minutes ahead;
    ''' msg gets the time left. False once the time has come (the resume time is then cleared).
    ''' </summary>
    Private Function GETTOTIME(ByRef strBack As String, ByVal nMinutes As Integer, ByRef msg As String) As Boolean
        If strBack = "" Then strBack = Now.AddMinutes(nMinutes).ToString("yyyy/MM/dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        Dim left As TimeSpan = Date.ParseExact(strBack, "yyyy/MM/dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) - Now
        If left.TotalSeconds <= 0 Then strBack = "" : msg = "" : Return False
        msg = Int(left.TotalMinutes) & fw("分") & left.Seconds & fw("秒")
        Return True
    End Function
End Class
