''' <summary>
''' Shows a date-filtered list of records from table MS002 for the current PubMSCompUser. gHelp
''' opens the AdoSER connection, shows the form modally, and afterwards closes the connection and
''' disposes the form. The Load handler presets a date range, and Button1 runs the query through
''' that same AdoSER, so queries work only while gHelp's dialog is open.
''' </summary>
Public Class frmMsgInList

    Dim CLle As Boolean = False
    Dim CLStr As String
    Dim AdoSER As ClassMSDB = Nothing
    Public Function gHelp(ByVal ByStr As String) As Boolean
        Dim strExc As String = ""

        Call sub_FormLoadMose(True)
        Try
            ' If the connection fails, Err.Raise jumps to the Catch, so the dialog is skipped;
            ' Finally still closes AdoSER and disposes the form.
            If OpenDB(AdoSER, strExc) = False Then
                Err.Description = "連線簡訊主機失敗，請檢查是否可上網，或者稍後在試。"
                Err.Raise(1)
            End If

            Call sub_FormLoadMose(False)

            Me.ShowDialog()
        Catch ex As Exception
        Finally
            If AdoSER IsNot Nothing Then AdoSER.Close()
            Call sub_FormLoadMose(False)
            Me.Dispose()
        End Try
        Return CLle
    End Function
    Private Sub frmMsgInList_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = AppFromIcon()
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Call SetFontSize(Me)
        Me.DataGridView1.DataSource = Nothing
        TxtC02L.BackColor = SelectColor
        TxtC02R.BackColor = SelectColor
        ' The default start is the first day of the month two months before Cdays, and the default
        ' end is Cdays itself.
        Me.TxtC02L.Text = FormatDay(DateAdd(DateInterval.Month, -2, CDate(Cdays)), "yyyy/MM") & "/01"
        Me.TxtC02R.Text = Cdays()
        Call ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub TxtC02L_DoubleClick(sender As Object, e As EventArgs) Handles TxtC02L.DoubleClick
        TxtC02L.Text = SelectDate(TxtC02L.Text, "", False, False, False)
    End Sub

    Private Sub TxtC02R_DoubleClick(sender As Object, e As EventArgs) Handles TxtC02R.DoubleClick
        TxtC02R.Text = SelectDate(TxtC02R.Text, "", False, False, False)

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Both sides are zero-padded yyyy/MM/dd text, so string order matches date order. Only the
        ' start is limited: an earlier start is reset to six months back and no query runs.
        If FormatDay(DateAdd(DateInterval.Month, -6, CDate(Cdays)), "yyyy/MM/dd") > TxtC02L.Text.Trim Then
            MsgBox_fw("查詢最多半年資料。", , "")
            TxtC02L.Text = FormatDay(DateAdd(DateInterval.Month, -6, CDate(Cdays)), "yyyy/MM/dd")
            Exit Sub
        End If

        Dim OleDb As New DataTable
        Dim StrExc As String
        ' Style 111 turns C02 into yyyy/mm/dd text so BETWEEN compares it with the textbox
        ' strings. Quotes in the user value are doubled.
        StrExc = " select cDay=CONVERT(varchar(20),C02,120), Qty=C03 from MS002 " & _
                 " where C01='" & Replace(PubMSCompUser, "'", "''") & "' and CONVERT(varchar(10),c02,111)  between " & SqlInsert(TxtC02L.Text) & " and " & SqlInsert(TxtC02R.Text) & _
                 " order by 1 desc "
        AdoSER.objCmd.CommandText = StrExc
        AdoSER.objAdapt.SelectCommand = AdoSER.objCmd
        AdoSER.objAdapt.Fill(OleDb)

        Me.DataGridView1.DataSource = OleDb
        With DataGridView1
            .RowHeadersWidth = 25
            ' Column indexes 0 and 1 follow the SELECT order, cDay then Qty.
            .Columns.Item(0).HeaderText = fw("購買日期")
            .Columns.Item(1).HeaderText = fw("通數")

            .Columns.Item(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns.Item(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        End With
    End Sub
End Class
