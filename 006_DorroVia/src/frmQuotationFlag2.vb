' A modal dialog for editing a multi-line detail summary, one line per grid row. A caller passes
' the text to gHelp or gHelp_ReadOnly, which store it with the item code, name and flag in fields
' and then show the form. On load the text is split into rows of a one-column table bound to the
' grid. The user can edit the rows, append lines taken from the item record, blank every row, or
' cancel. cmdClose joins the non-blank rows back into CRLF-separated text and checks a length cap,
' and the caller's ByRef text is replaced only when that check passes and leOK is set.
Imports MessagingToolkit.QRCode.Codec
Public Class frmQuotationFlag2
   '抓取表單大小
   Dim PrevResizeX As Long = 0 '原來X軸間距
   Dim PrevResizeY As Long = 0 '原來Y軸間距
   Dim mydt1 As New DataTable '單明細
   Dim myDataFlag As Int16 = 0 '只允許一筆
   Dim Pr商品代碼, Pr商品名, PrFlag As String
   '副程式的參數
   Dim leOK As Boolean = False '會傳回副程式的關閉 true表確定, False表取消
   ''' <summary>
   ''' Holds the caller's text until Load splits it into rows; cmdClose then rebuilds it from the
   ''' grid as the result.
   ''' </summary>
   Dim strMyMsg As String '會傳回來的字串
   Dim my_leReadOnly As Boolean = False '全部鎖規
   ''' <summary>
   ''' leOK is reset first so an earlier result cannot carry over. ShowDialog blocks until the form
   ''' closes, and byMsg is overwritten only when cmdClose confirmed; otherwise it keeps what the
   ''' caller passed. Exceptions are swallowed, so the result is False unless confirmed.
   ''' </summary>
   Public Function gHelp(ByVal by商品代碼 As String, _
                         ByVal by商品名 As String, _
                         ByVal byFlag As String, _
                         ByRef byMsg As String _
                         ) As Boolean
      Try
         leOK = False
         strMyMsg = byMsg
         Pr商品代碼 = by商品代碼 : Pr商品名 = by商品名 : PrFlag = byFlag
         Me.ShowDialog()
         If leOK = True Then
            byMsg = strMyMsg
         End If
      Catch ex As Exception

      End Try
      Return leOK
   End Function
   ''' <summary>
   ''' Works the same as gHelp, but first stores the read-only switch, which Load and SetButtons2
   ''' read to lock the grid and hide the editing buttons.
   ''' </summary>
   Public Function gHelp_ReadOnly(ByVal by商品代碼 As String, _
                                  ByVal by商品名 As String, _
                                  ByVal byFlag As String, _
                                  ByRef byMsg As String, _
                                  ByVal by_leReadOnly As Boolean _
                                  ) As Boolean
      Try
         leOK = False
         my_leReadOnly = by_leReadOnly
         strMyMsg = byMsg
         Pr商品代碼 = by商品代碼 : Pr商品名 = by商品名 : PrFlag = byFlag
         Me.ShowDialog()
         If leOK = True Then
            byMsg = strMyMsg
         End If
      Catch ex As Exception

      End Try
      Return leOK
   End Function
   Private Sub frmQuotationFlag2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
      Dim strSQL As String = ""
      Dim da As New DataTable
      Me.Text = IIf(titletype, Pr商品名 & " 明細摘要[" & Me.Name & "]", Pr商品名 & " 明細摘要")
      Me.Icon = MBastIn.AppFromIcon()
      SetFontSize(Me)
      Try
         ' The condition 1=0 returns no rows, so Fill only gives mydt1 its C02 column; showAddGrid
         ' needs that column to exist, so it must run after this.
         strSQL = " select C02 from TBB010LF where 1=0"
         AdoConn1.objCmd.CommandText = strSQL
         AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
         AdoConn1.objAdapt.Fill(Me.mydt1)
         showAddGrid()
         DataGridView1.DataSource = Me.mydt1
         DataGridView1.Columns.Item(0).HeaderText = fw("明細摘要")
         ' The single column spans the grid's width less 140 pixels and cannot be sorted, so the
         ' line order is kept.
         DataGridView1.Columns.Item(0).Width = DataGridView1.Width - 140
         DataGridView1.Columns.Item(0).SortMode = DataGridViewColumnSortMode.NotSortable


         If my_leReadOnly = False Then
            Call UnLocks()
         Else
            Call Locks()
         End If

         Call SetButtons2(True)
         myDataFlag = 0
      Catch ex As Exception
         ' On any load failure the form closes with leOK still False, so the caller receives
         ' False.
         ShowMsg(Me, ex, Err, "", False)
         Me.Close()
      Finally
         da.Dispose()
      End Try
      ImeSet(Me, "DataGridViewTextBoxColumn", ImeMode.OnHalf, "", ImeMode.Disable)
   End Sub
   Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
      Dim strTmp As String
      strMyMsg = ""
      If Me.DataGridView1.RowCount > 0 Then
         ' Selecting a cell and calling EndEdit commits a cell still being typed into mydt1 before
         ' the rows are read.
         Me.DataGridView1.Item(0, Me.DataGridView1.RowCount - 1).Selected = True
      End If
      Me.DataGridView1.EndEdit()
      For i = 0 To mydt1.Rows.Count - 1
         ' Line breaks inside a cell are removed, blank rows are dropped, and each kept line ends
         ' with CRLF. For example, rows "A", "" and " B " give "A"+CRLF+"B"+CRLF, which is 6
         ' characters.
         strTmp = mydt1.Rows(i).Item(0).ToString.Replace(vbCrLf, "").Trim
         If strTmp.Trim <> "" Then
            strMyMsg &= strTmp & vbCrLf
         End If
      Next

      ' The cap counts the added CRLFs: 255 characters for ACCESS, 4000 otherwise. Over the cap, a
      ' message is shown and the dialog stays open with leOK False.
      If PubDBType = "ACCESS" Then
         If strMyMsg.Length > 255 Then
            leOK = False
            MsgBox_fw(pub_單Name & "/試用版 明細摘要" & strNewLine2 _
                      & "不得超過255個字" & strNewLine2 & "目前" & strMyMsg.Length & "個字", MsgBoxStyle.OkOnly, "")
            Exit Sub
         End If
         leOK = True
         Me.Close()
      Else
         If strMyMsg.Length > 4000 Then
            leOK = False
            MsgBox_fw("企業版 明細摘要" & strNewLine2 & "不得超過4000個字" & strNewLine2 & "目前" & strMyMsg.Length & "個字", MsgBoxStyle.OkOnly, "")
            Exit Sub
         End If
         leOK = True
         Me.Close()
      End If
   End Sub
   Private Sub frmQuotationFlag_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

   End Sub
   Private Sub frmQuotationFlag2_Resize(sender As Object, e As EventArgs) Handles Me.Resize
      ' The grid's height follows the form's, leaving 60 pixels below it.
      DataGridView1.Height = Me.Size.Height - DataGridView1.Top - 60
   End Sub
   Private Sub DataGridView1_DataError(sender As System.Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
      With DataGridView1
         ' Only errors raised while committing a value get a message; other contexts are ignored
         ' without one.
         Select Case e.Context
            Case DataGridViewDataErrorContexts.Commit
               MsgBox_fw("錯誤!!代號請勿重複!!", MsgBoxStyle.OkOnly, "")
         End Select
         Exit Sub
      End With
   End Sub
   ''' <summary>
   ''' The selection colours match the normal ones, so selected cells do not stand out while the
   ''' grid is read-only and has no new-row line.
   ''' </summary>
   Private Sub Locks()
      '全部鎖起來
      DataGridView1.DefaultCellStyle.ForeColor = Color.DimGray '一般資料顯示顏色
      DataGridView1.DefaultCellStyle.SelectionForeColor = Color.DimGray '一般資料被選的時顯示顏色
      DataGridView1.DefaultCellStyle.BackColor = Color.White '一般資料顯示顏色
      DataGridView1.DefaultCellStyle.SelectionBackColor = Color.White
      DataGridView1.ReadOnly = True
      DataGridView1.AllowUserToAddRows = False
   End Sub
   Private Sub UnLocks()
      '全部解除
      DataGridView1.DefaultCellStyle.ForeColor = Color.Black '一般資料顯示顏色
      DataGridView1.DefaultCellStyle.SelectionForeColor = Color.Black '一般資料顯示顏色
      DataGridView1.DefaultCellStyle.BackColor = UnLockColor
      DataGridView1.DefaultCellStyle.SelectionBackColor = UnLockColor
      DataGridView1.ReadOnly = False
      DataGridView1.AllowUserToAddRows = True
   End Sub
   ''' <summary>
   ''' cmdPS is shown only when PrFlag is not 0 or 2. In read-only mode only the close button stays,
   ''' relabelled, and Delete and Cancel are hidden.
   ''' </summary>
   Private Sub SetButtons2(ByVal bVal As Boolean, Optional ByVal WithQuest As Boolean = False, Optional ByVal WithSelect As Boolean = False, _
                          Optional ByVal WithReport As Boolean = False)
      '設定CONTROL
      cmdFirst.Enabled = False
      cmdPrevious.Enabled = False
      cmdNext.Enabled = False
      cmdLast.Enabled = False
      cmdAdd.Visible = False
      cmdEdit.Visible = False
      cmdUpdate.Visible = False
      CSelect.Visible = False : Cquest.Visible = False
      If PrFlag = 0 Or PrFlag = 2 Then
         cmdPS.Visible = False
      Else
         cmdPS.Visible = True
      End If
      cmdDelete.Visible = True
      cmdCancel.Visible = True
      cmdClose.Visible = True
      If my_leReadOnly = True Then
         cmdClose.Text = "關閉"
         cmdCancel.Visible = False
         cmdDelete.Visible = False
      End If
   End Sub

   Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click

   End Sub

   Private Sub DataGridView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridView1.KeyPress

   End Sub

   Private Sub cmdHelp_Click(sender As Object, e As EventArgs)

   End Sub

   Private Sub cmdPS_Click(sender As Object, e As EventArgs) Handles cmdPS.Click
      '抓取商品摘要
      Dim strSQL As String = ""
      Dim da As New DataTable
      Dim strPS As String = ""
      Dim strPS2 As String = ""
      Dim strTmp() As String
      Dim strTmp2() As String
      Dim drw As DataRow
      ' Reads the C38 and C39 texts of the current item. Each non-blank line becomes a new row
      ' appended after the existing rows, so earlier rows are kept.
      strSQL = " select C38,C39 from TBA011 a where a.A01=" & SqlInsert(Pr商品代碼, False)
      If Fun_GetData(AdoConn1, strSQL, da, False) Then
         strPS = da.Rows(0).Item("C38").ToString '詢價單
         strPS2 = da.Rows(0).Item("C39").ToString
      End If
      If strPS <> "" Then
         strTmp = Split(strPS, vbCrLf)
         For i = 0 To UBound(strTmp)
            If Trim(strTmp(i)) <> "" Then
               fun_access_vbLf(strTmp(i))
               '新增明細 單號不需要
               drw = mydt1.NewRow()
               drw.Item("C02") = strTmp(i)
               mydt1.Rows.Add(drw)
            End If
         Next
      End If
      ' C39 lines are added after all C38 lines, in the same way.
      If strPS2 <> "" Then
         strTmp2 = Split(strPS2, vbCrLf)
         For i = 0 To UBound(strTmp2)
            If Trim(strTmp2(i)) <> "" Then
               fun_access_vbLf(strTmp2(i))
               drw = mydt1.NewRow()
               drw.Item("C02") = strTmp2(i)
               mydt1.Rows.Add(drw)
            End If
         Next
      End If
   End Sub
   Private Sub showAddGrid()
      Dim strTmp() As String
      ' Clearing first keeps repeated calls from duplicating rows. Blank or space-only lines are
      ' skipped, so "A"+CRLF+CRLF+"B" yields two rows.
      strTmp = Split(strMyMsg, vbCrLf)
      mydt1.Clear()
      For i = 0 To UBound(strTmp)
         If Trim(strTmp(i) & "") <> "" Then
            Dim drw As DataRow = mydt1.NewRow()
            drw.Item("C02") = strTmp(i)
            mydt1.Rows.Add(drw)
         End If
      Next
   End Sub
   Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
      '清除所有
      Me.DataGridView1.Item(0, Me.DataGridView1.RowCount - 1).Selected = True
      Me.DataGridView1.EndEdit()
      For i = 0 To mydt1.Rows.Count - 1
         mydt1.Rows(i).Item(0) = ""
      Next
      DataGridView1.Refresh()
   End Sub

   Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
      ' leOK stays False, so the caller's text is left unchanged.
      Me.Close()
   End Sub
End Class
