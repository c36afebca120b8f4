' Shows a modal pick list: gHelp runs a SQL query into a table, binds it to the grid, labels and
' formats the columns from 1-based arrays, then waits while the user chooses a row. The cell click
' handlers record the chosen row's position and set the shared lReturn flag before closing the
' form, and gHelp then copies that row into aRet. When the query returns no rows, a message chosen
' by the cIn code is raised instead. For employee code 1, the user may add an employee and the
' lookup is retried. Each call disposes the data table and the form when it ends.
Imports EzTooL.Fun_Days
Imports EzTooL.Fun_App10
Imports EzTooL.MBastIn
Imports EzTooL.Fun_frmAuto
Imports EzTooL.ModuleA_Communication
Imports EzTooL.ModuleCheck
Imports EzTooL.ModuleCreateDb
Imports EzTooL.EZTDwZip
Public Class sHelp

    ''' <summary>
    ''' Set True only by a cell handler after it moves the position to a real data row; gHelp resets
    ''' it to False at the start and returns it.
    ''' </summary>
    Private lReturn As Boolean
    Private aReturn() As String
    Private mydt As New DataTable
    Private mycIn As String

    'Inputs:  cIn--查詢或是回傳欄位傳入值 例如：3,4,5......(代表第2欄位, 若3, 3或5 則代表第2欄位明細 fix3.2009.0924)
    '         cHname--SelectView名稱,說明
    '         rStr--SQL Command 語法
    '         cFname--欄位備註
    'Outputs: aRet()--回傳值


    Private err_times1 As Integer = 0

    ''' <summary>
    ''' cFname, rColLen and aRet are read from index 1. If cFname has upper bound 3, grid columns 0
    ''' to 2 get the headers cFname(1) to cFname(3), and cFname(0) is ignored.
    ''' </summary>
    Public Function gHelp(ByVal cIn As String, ByVal cHname As String, ByVal rStr As String, ByVal cFname() As String, ByVal rColLen() As String, ByRef aRet() As String) As Boolean

        'set default return data
        lReturn = False

        mycIn = cIn
        Try
            Me.mydt.Clear()
            AdoConn1.objCmd.CommandText = rStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            ' Fill adds rows to mydt; the Clear above keeps rows from an earlier call out of the
            ' list.
            AdoConn1.objAdapt.Fill(Me.mydt)

            myRS.DataSource = mydt
            myRS.ResetBindings(False)

            If myRS.Count > 0 Then
                Dim i As Integer
                Me.DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor
                Me.DataGridView1.Width = Me.Width - 20
                Me.DataGridView1.Height = Me.Height - 45
                Me.DataGridView1.DataSource = Me.myRS.DataSource
                With DataGridView1
                    Dim EzColl2 As String
                    .RowHeadersWidth = 25
                    For i = 0 To UBound(cFname) - 1
                        .Columns(i).HeaderText = cFname(i + 1)
                        .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                        ' N centers the column. Y also applies the numeric format in
                        ' PubNumericGrid. Any other text leaves the column as it is.
                        If Trim(rColLen(i + 1) & "") <> "" Then
                            EzColl2 = Trim(rColLen(i + 1) & "")
                            Select Case EzColl2
                                Case "N"
                                    .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                Case "Y"
                                    .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                                    .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                Case Else
                            End Select
                        End If
                    Next

                    fw_gridhand(DataGridView1)
                    ' Both sides are lowered, so the case of the code passed in does not matter.
                    If mycIn.ToLower = "4".ToLower Then
                        .Columns(0).Visible = False
                        .Columns(2).Visible = False
                    ElseIf mycIn.ToLower = "4_1".ToLower Then
                        .Columns(0).Visible = False
                    ElseIf (mycIn.ToLower = "TBB005GS".ToLower) Then
                        If PuC841 = "A" Then
                            .Columns(2).Visible = True
                        Else
                            .Columns(2).Visible = False
                        End If
                        If PuC842 = "A" Then
                            .Columns(3).Visible = True
                        Else
                            .Columns(3).Visible = False
                        End If
                        .Columns(4).Visible = False
                        .Columns(5).Visible = False
                    End If
                    ' A single-column list is widened to the grid width less 50 instead of sizing
                    ' to its cells.
                    If UBound(cFname) = 1 Then
                        .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                        .Columns(0).Width = Me.DataGridView1.Width - 50
                    End If


                End With

                ' Blocks until a cell handler or the user closes the form.
                Me.ShowDialog()

                If lReturn Then
                    ' aRet(0) is left alone, and aRet(i) takes column i-1 of the chosen row. An
                    ' aRet with upper bound 2 gets columns 0 and 1, hidden ones included.
                    For i = 1 To UBound(aRet)
                        aRet(i) = Me.myRS.Current(i - 1) & ""
                    Next
                End If

            Else
                ' Err.Raise throws, so control passes to the Catch below with Err.Number set. Only
                ' employee code 1 raises number 9, which leads to the retry.
                Select Case mycIn.ToLower
                    Case "TBA111".ToLower, "PosTBA111".ToLower, "PosTBA111-1".ToLower, "TBA111-1".ToLower
                        Err.Description = "尚未設定儲值方案" & vbCrLf2 &
                                       "請至【主畫面】→【設定】→【銷售】→【功能使用】→【預收】" & vbCrLf2 &
                                       "設定儲值方案"
                        Err.Raise(1)

                    Case "1".ToLower
                        Err.Description = "員工資料請至少建立一筆，並且不為離職狀態" & vbCrLf2 &
                                       "請先新增員工資料"
                        Err.Raise(9)
                    Case "1UN".ToLower
                        Err.Description = "員工資料，沒有離職狀態的員工" & vbCrLf2 &
                                       "請重新選擇條件"
                        Err.Raise(1)
                    Case "TBB005GS".ToLower
                        Err.Description = "批號/" & pub_有效日 & vbCrLf2 &
                                       "無資料可供選擇!!" & vbCrLf2 &
                                       "請查詢相關【批號/" & pub_有效日 & "】的庫存。"
                        Err.Raise(1)
                    Case Else
                        Err.Description = LanguageText("1297", "")
                        Err.Raise(1)
                End Select


            End If

        Catch ex As Exception

            ' err_times1 is never reset. On one instance, only the first two failures with number
            ' 9 show the message and open the employee form; from the third on, nothing is shown.
            ' After the employee form closes, the same query runs again, and the outer call
            ' returns the lReturn field, which the retry may have set.
            If Err.Number = "9" Then
                err_times1 += 1
                If err_times1 < 3 Then
                    ShowMsg(Me, ex, Err, "", False)
                    Dim ofrmEmp = New frmEmployee
                    ofrmEmp.Owner = Me
                    ofrmEmp.ShowDialog()
                    gHelp(mycIn, cHname, rStr, cFname, rColLen, aRet)
                End If
            Else
                ShowMsg(Me, ex, Err, "", False)
            End If

        Finally
            ' Runs on every path, including after the retry, so the form is disposed once gHelp
            ' returns.
            mydt.Dispose()
            Me.Dispose()
        End Try
        Return lReturn

    End Function

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' When puC9001 is A, a single click picks a row; otherwise the double-click handler does.
        ' A header click (RowIndex -1) closes the list with lReturn still False.
        If puC9001 = "A" Then
            If e.RowIndex >= 0 Then
                myRS.Position = e.RowIndex
                lReturn = True
            End If
            Me.Close()
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Same as the click handler, for when puC9001 is not A.
        If puC9001 <> "A" Then
            If e.RowIndex >= 0 Then
                myRS.Position = e.RowIndex
                lReturn = True
            End If
            Me.Close()
        End If
    End Sub

    Private Sub sHelp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        ' When titletype is True, the title is prefixed with the form's name in brackets.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        SetFontSize(Me)
        ms_ttf(Me, "微軟正黑體")
    End Sub
End Class
