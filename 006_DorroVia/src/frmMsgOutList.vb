''' <summary>
''' Shows a modal dialog listing sent SMS batches for PubMSCompUser within a date range, and the
''' phone numbers and send times of one selected batch. gHelp opens the database connection in
''' AdoSER, shows the form, and then closes the connection and disposes the form in its Finally
''' block. The search button fills the upper grid from MS003 and loads the first row's details.
''' Clicking a row reloads the lower grid from MS004 using that row's hidden A01 key. Both queries
''' reuse AdoSER's single command and adapter, so they only work while the dialog is open.
''' </summary>
Public Class frmMsgOutList
    Dim CLle As Boolean = False '回傳
    Dim CLStr As String '回傳
    Dim AdoSER As ClassMSDB = Nothing
    Public Function gHelp(ByVal ByStr As String) As Boolean
        Dim Errstr As String = "" '判斷是否要close
        sub_FormLoadMose(True)
        Try
            ' If the connection fails, Err.Raise throws past ShowDialog. The empty Catch swallows
            ' it, so no form appears and CLle is returned unchanged.
            If Not OpenDB(AdoSER, Errstr) Then
                Err.Description = "連線簡訊主機失敗，請檢查是否可上網，或者稍後再試。"
                Err.Raise(1)
            End If
            sub_FormLoadMose(False)
            Me.ShowDialog()
        Catch ex As Exception
        Finally
            ' This runs whether or not the dialog was shown, so a form instance cannot be reused
            ' after gHelp returns.
            If AdoSER IsNot Nothing Then AdoSER.Close()
            sub_FormLoadMose(False)
            Me.Dispose()
        End Try
        Return CLle
    End Function

    Private Sub frmMsgOutList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        SetFontSize(Me)
        DataGridView1.DataSource = Nothing
        DataGridView2.DataSource = Nothing
        TxtC02L.BackColor = SelectColor
        TxtC02R.BackColor = SelectColor

        ' The default start is day 01 of the month two months before Cdays; for example, a Cdays
        ' in month 5 gives month 3, day 01.
        TxtC02L.Text = FormatDay(DateAdd(DateInterval.Month, -2, CDate(Cdays)), "yyyy/MM") & "/01"
        TxtC02R.Text = Cdays()

        ms_ttf(Me, "微軟正黑體")
    End Sub
    Private Sub TxtC02L_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC02L.DoubleClick
        TxtC02L.Text = SelectDate(TxtC02L.Text, "", False, False, False)
    End Sub
    Private Sub TxtC02R_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC02R.DoubleClick
        TxtC02R.Text = SelectDate(TxtC02R.Text, "", False, False, False)
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The string comparison is valid only because both sides use the zero-padded yyyy/MM/dd
        ' form. A start earlier than six months back is reset and no query runs. The end date is
        ' not checked.
        If FormatDay(DateAdd(DateInterval.Month, -6, CDate(Cdays)), "yyyy/MM/dd") > TxtC02L.Text.Trim Then
            MsgBox_fw("查詢最多半年資料。", MsgBoxStyle.OkOnly, "")
            TxtC02L.Text = FormatDay(DateAdd(DateInterval.Month, -6, CDate(Cdays)), "yyyy/MM/dd")
            Exit Sub
        End If
        Dim rdTB1 As New DataTable
        Dim SQLStr As String
        ' Style 111 turns C02 into yyyy/mm/dd text, so the whole end day is included. Order by 2
        ' desc puts the newest send first.
        SQLStr = " select A01,cDay=CONVERT(varchar(20),C02,120),Qty=C04,Flag=C03  from MS003 " _
                 & " where Convert(varchar(10), c02, 111)  between " & SqlInsert(TxtC02L.Text, False) & " and " & SqlInsert(TxtC02R.Text, False) _
                 & " and C01='" & Replace(PubMSCompUser, "'", "''") & "' order by 2 desc "
        AdoSER.objCmd.CommandText = SQLStr
        AdoSER.objAdapt.SelectCommand = AdoSER.objCmd
        AdoSER.objAdapt.Fill(rdTB1)
        DataGridView1.DataSource = rdTB1
        With DataGridView1
            .RowHeadersWidth = 25
            ' A01 stays hidden but is read from column 0 as the key for ShowGrid2.
            .Columns(0).Visible = False
            .Columns(1).HeaderText = "發送日期"
            .Columns(2).HeaderText = "通數"
            .Columns(3).HeaderText = "內容"
            fw_gridhand(DataGridView1)
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        End With
        If DataGridView1.Rows.Count > 0 Then
            ' The newest batch's recipients load without a click.
            If DataGridView1(0, 0).Value <> "" Then
                ShowGrid2(DataGridView1(0, 0).Value)
            End If
        End If
    End Sub
    Private Sub DataGridView1_CellContentClick1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.RowIndex >= 0 Then
            If DataGridView1.Rows.Count > 0 Then
                If DataGridView1(0, e.RowIndex).Value <> "" Then
                    ShowGrid2(DataGridView1(0, e.RowIndex).Value)
                End If
            End If
        End If
    End Sub
    Private Sub ShowGrid2(ByVal BycKey As String)
        Dim rdTB1 As New DataTable
        Dim SQLStr As String
        ' Lists one batch's recipients, oldest send time first. Single quotes in the key are
        ' doubled for the SQL literal.
        SQLStr = " select C01,C02=CONVERT(varchar(20),c02,120)  from MS004 where A01='" & Replace(BycKey, "'", "''") & "' order by 2 "
        AdoSER.objCmd.CommandText = SQLStr
        AdoSER.objAdapt.SelectCommand = AdoSER.objCmd
        AdoSER.objAdapt.Fill(rdTB1)
        DataGridView2.DataSource = rdTB1
        With DataGridView2
            .RowHeadersWidth = 25
            .Columns(0).HeaderText = "發送手機"
            .Columns(1).HeaderText = "發送時間"
            fw_gridhand(DataGridView2)
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        End With
    End Sub


End Class
