' Shows a modal lookup list for one of several code tables and returns the chosen row to the
' caller. gHelp uses the mode key to pick a loader. The loader queries through AdoConn1 into mydt,
' sets its primary key, binds myRS to it and gives the grid a copy, mydtShow. gHelp then styles
' the grid from the column arrays the loader filled and shows the form. Typing in TxtA01 filters
' only the copy; a click or double-click finds the chosen key in mydt and moves myRS there, and
' gHelp copies that row out after the dialog closes.
Imports System.Data.OleDb

Public Class sHelpSEL
    ''' <summary>
    ''' Set True only by the cell click handlers once a row is located; gHelp returns it and copies
    ''' a row out only when it is True.
    ''' </summary>
    Private lReturn As Boolean
    Private aReturn() As String
    ''' <summary>
    ''' Full query result with a primary key; myRS is bound to it, so rows handed back to the caller
    ''' always come from here, never from the filtered grid copy.
    ''' </summary>
    Private mydt As New DataTable
    ''' <summary>
    ''' Copy of mydt that the grid displays; TxtA01 filters its DefaultView, so grid row indexes do
    ''' not match mydt row indexes while a filter is active.
    ''' </summary>
    Private mydtShow As New DataTable

    ''' <summary>
    ''' Mode key passed to gHelp; the Load, click, KeyUp and LKAdd handlers all branch on its
    ''' upper-cased value.
    ''' </summary>
    Private mycIn As String
    ''' <summary>
    ''' Kept with the mycData fields so LKAdd can rerun the same loader with the caller's original
    ''' arguments after a record is added.
    ''' </summary>
    Private myInFromName As String = ""
    Private mycData1 As String
    Private mycData2 As String
    Private mycData3 As String
    Private mycData4 As String

    ''' <summary>
    ''' Runs when gHelp calls ShowDialog, so mycIn and the grid are already set up by then.
    ''' </summary>
    Private Sub sHelp_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Try
            SetFontSize(Me)
            ms_ttf(Me, "微軟正黑體")
            TxtA01.BackColor = UnLockColor
            ' The TBA012 loader already hides the link; this repeats that for the form as first
            ' shown.
            If mycIn.ToUpper = "TBA012".ToUpper Then
                LKAdd.Visible = False
            End If
        Catch ex As Exception
            MsgBox_fw(Err.Description)
            Exit Try
        End Try

    End Sub

    ''' <summary>
    ''' Entry point: fills the list for mode cIn, shows it modally and, if a row was picked, resizes
    ''' aRet to mydt's column count and fills it with that row's values as strings. cData1 to cData4
    ''' are mode-specific filters, each interpreted differently by its loader. Returns False when
    ''' nothing is picked, on an unknown mode, or when an exception is reported.
    ''' </summary>
    Public Function gHelp(ByVal cIn As String, ByVal byFromName As String, ByRef aRet() As String, Optional ByVal cData1 As String = "", Optional ByVal cData2 As String = "", Optional ByVal cData3 As String = "", Optional ByVal cData4 As String = "") As Boolean
        Dim i As Integer
        Dim cFname() As String = Nothing
        Dim leNumeric() As Boolean = Nothing
        Dim cStype() As String = Nothing
        Dim leVisible() As Boolean = Nothing
        Dim nVisibleStep As Integer = 0

        ' Reset first so that a closed dialog, a header click or an exception all yield False.
        Me.lReturn = False

        mycIn = cIn
        mycData1 = cData1
        mycData2 = cData2
        mycData3 = cData3
        mycData4 = cData4
        Me.myInFromName = byFromName
        Try
            ' The Case labels are upper-case literals compared with cIn.ToUpper, so callers may
            ' pass the mode key in any case.
            Select Case cIn.ToUpper
                Case "TBB009AC".ToUpper
                    Call sHelpSelTBB009AC(byFromName, cFname, cStype, leNumeric, leVisible, cData1, cData2, cData3, cData4)
                Case "TBA103"
                    Call sHelpSelTBA103(byFromName, cFname, cStype, leNumeric, leVisible, cData1, cData2, cData3, cData4)
                Case "TBA140"
                    Call sHelpSelTBA140(byFromName, cFname, cStype, leNumeric, leVisible, cData1, cData2, cData3, cData4)
                Case "TBA140_1"
                    Call sHelpSelTBA140_1(byFromName, cFname, cStype, leNumeric, leVisible, cData1, cData2, cData3, cData4)
                Case "TBA140_in_Select".ToUpper
                    Call sHelpSelTBA140_in_Select(byFromName, cFname, cStype, leNumeric, leVisible, cData1, cData2, cData3, cData4)
                Case "TBB170"
                    Call sHelpSelTBB170(byFromName, cFname, cStype, leNumeric, leVisible, cData1, cData2, cData3, cData4)
                Case "TBA012"
                    Call sHelpSelTBA012(byFromName, cFname, cStype, leNumeric, leVisible, cData1, cData2, cData3, cData4)
                Case "TBA015_RES"
                    Call sHelpSelTBA015_RES(byFromName, cFname, cStype, leNumeric, leVisible, cData1, cData2, cData3, cData4)
                    ' Pre-fills the search box with cData1; KeyUp applies the filter, so the grid
                    ' stays unfiltered until the user presses a key.
                    TxtA01.Text = mycData1
                ' The raised error is caught by the Catch below, reported through ShowMsg, and the
                ' form is still disposed in Finally.
                Case Else
                    Err.Description = "開發人員注意，參數送錯!!"
                    Err.Raise(1)
            End Select

            Me.DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor
            Me.DataGridView1.Width = Me.Width - 25

            With Me.DataGridView1
                .RowHeadersWidth = 25
                For i = 0 To cFname.Length - 1
                    .Columns(i).HeaderText = cFname(i)
                    .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                    ' A blank style leaves the column's default alignment; an unknown non-blank
                    ' code falls back to left.
                    If Trim(cStype(i) & "") <> "" Then
                        Select Case Trim(cStype(i) & "")
                            Case "L"
                                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                            Case "R"
                                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                            Case "C"
                                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            Case Else
                                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        End Select
                    End If
                    ' Numeric columns get the shared PubNumericGrid format string; the cell values
                    ' are not changed.
                    If leNumeric(i) Then
                        .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                    End If
                    .Columns(i).Visible = leVisible(i)
                    If leVisible(i) Then
                        nVisibleStep = nVisibleStep + 1
                    End If
                Next
                ' Counts visible columns; with exactly one visible, column 0 is set to the grid
                ' width minus 50.
                If nVisibleStep = 1 Then
                    .Columns(0).Width = Me.DataGridView1.Width - 50
                End If
            End With
            Call fw_gridhand(Me.DataGridView1)

            ' Blocks until a click handler or the user closes the form; lReturn and myRS's
            ' position are read afterwards.
            Me.ShowDialog()

            If Me.lReturn Then
                ' Upper bound is column count minus one; with 3 columns aRet gets indexes 0 to 2,
                ' taken from the current myRS row with Nothing turned into "".
                ReDim aRet(mydt.Columns.Count - 1)
                For i = 0 To UBound(aRet)
                    aRet(i) = Me.myRS.Current(i) & ""
                Next
            End If

        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "")
            Exit Try
        Finally
            ' The form is disposed here in every outcome, so an instance serves a single gHelp
            ' call.
            mydt.Dispose()
            MyBase.Dispose()
        End Try

        Return Me.lReturn
    End Function

    ''' <summary>
    ''' Single-click selection, active only when puC9001 is "A"; CellDoubleClick handles the other
    ''' setting, so exactly one of the two selects.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If puC9001 = "A" Then
            ' A header click (RowIndex -1) selects nothing, but the form still closes below with
            ' lReturn unchanged.
            If e.RowIndex < 0 Then
            Else
                Dim cA01 As String
                Dim cA02 As String
                Select Case Me.mycIn.ToUpper
                    Case "TBB009AC".ToUpper
                        ' The key is read from the displayed copy and looked up in mydt by primary
                        ' key, because the filtered grid row index does not point at the same row
                        ' in mydt. For example, if only mydt row 3 passes the filter it shows as
                        ' grid row 0, Find returns mydt row 3 and Position becomes 3.
                        cA01 = Me.DataGridView1.Item(0, e.RowIndex).Value & ""
                        Me.myRS.Position = Me.mydt.Rows.IndexOf(Me.mydt.Rows.Find(New Object() {cA01}))
                        Me.lReturn = True
                    Case "TBA103".ToUpper
                        ' TBA103 has a two-part key (A01, A02), taken from grid columns 0 and 1.
                        cA01 = Me.DataGridView1.Item(0, e.RowIndex).Value & ""
                        cA02 = Me.DataGridView1.Item(1, e.RowIndex).Value & ""
                        Me.myRS.Position = Me.mydt.Rows.IndexOf(Me.mydt.Rows.Find(New Object() {cA01, cA02}))
                        ' Copies the two fee columns from the grid into the bound row through
                        ' CDBL_X, so the caller receives them as numbers converted to text.
                        Me.myRS.Current(4) = CDBL_X(Me.DataGridView1.Item(4, e.RowIndex).Value & "")
                        Me.myRS.Current(5) = CDBL_X(Me.DataGridView1.Item(5, e.RowIndex).Value & "")
                        Me.lReturn = True
                    Case Else
                        cA01 = Me.DataGridView1.Item(0, e.RowIndex).Value & ""
                        Me.myRS.Position = Me.mydt.Rows.IndexOf(Me.mydt.Rows.Find(New Object() {cA01}))
                        Me.lReturn = True
                End Select
            End If
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same selection logic as CellClick, used when puC9001 is anything other than "A".
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If puC9001 <> "A" Then
            If e.RowIndex < 0 Then
            Else
                Dim cA01 As String
                Dim cA02 As String
                Select Case Me.mycIn.ToUpper
                    Case "TBB009AC".ToUpper
                        cA01 = Me.DataGridView1.Item(0, e.RowIndex).Value & ""
                        Me.myRS.Position = Me.mydt.Rows.IndexOf(Me.mydt.Rows.Find(New Object() {cA01}))
                        Me.lReturn = True
                    Case "TBA103".ToUpper
                        cA01 = Me.DataGridView1.Item(0, e.RowIndex).Value & ""
                        cA02 = Me.DataGridView1.Item(1, e.RowIndex).Value & ""
                        Me.myRS.Position = Me.mydt.Rows.IndexOf(Me.mydt.Rows.Find(New Object() {cA01, cA02}))
                        Me.myRS.Current(4) = CDBL_X(Me.DataGridView1.Item(4, e.RowIndex).Value & "")
                        Me.myRS.Current(5) = CDBL_X(Me.DataGridView1.Item(5, e.RowIndex).Value & "")
                        Me.lReturn = True
                    Case Else
                        cA01 = Me.DataGridView1.Item(0, e.RowIndex).Value & ""
                        Me.myRS.Position = Me.mydt.Rows.IndexOf(Me.mydt.Rows.Find(New Object() {cA01}))
                        Me.lReturn = True
                End Select
            End If
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid filter on every key release from the text as typed; whitespace-only text
    ''' clears the filter. Typing 11 in TBA140 mode gives A01 LIKE'11%' OR C01 LIKE'11%'.
    ''' </summary>
    Private Sub TxtA01_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtA01.KeyUp
        Try
            Select Case mycIn.ToUpper
                Case "TBB009AC".ToUpper
                    If TxtA01.Text.Trim <> "" Then
                        Me.mydtShow.DefaultView.RowFilter = "C01 LIKE'" & TxtA01.Text & "%'"
                    Else
                        Me.mydtShow.DefaultView.RowFilter = ""
                    End If
                Case "TBA103".ToUpper
                    If TxtA01.Text.Trim <> "" Then
                        ' TBA103 also matches the BC01 alias, which is TBA104's C01 in the
                        ' loader's query.
                        Me.mydtShow.DefaultView.RowFilter = "A01 LIKE'" & TxtA01.Text & "%'  OR C01 LIKE'" & TxtA01.Text & "%' OR BC01 LIKE'" & TxtA01.Text & "%'"
                    Else
                        Me.mydtShow.DefaultView.RowFilter = ""
                    End If
                Case "TBA140".ToUpper
                    If TxtA01.Text.Trim <> "" Then
                        Me.mydtShow.DefaultView.RowFilter = "A01 LIKE'" & TxtA01.Text & "%'  OR C01 LIKE'" & TxtA01.Text & "%'"
                    Else
                        Me.mydtShow.DefaultView.RowFilter = ""
                    End If
                Case "TBA140_1".ToUpper, "TBA140_in_Select".ToUpper
                    If TxtA01.Text.Trim <> "" Then
                        Me.mydtShow.DefaultView.RowFilter = "A01 LIKE'" & TxtA01.Text & "%'  OR C01 LIKE'" & TxtA01.Text & "%'"
                    Else
                        Me.mydtShow.DefaultView.RowFilter = ""
                    End If
                Case "TBB170".ToUpper
                    If TxtA01.Text.Trim <> "" Then
                        Me.mydtShow.DefaultView.RowFilter = "A01 LIKE'" & TxtA01.Text & "%'  OR C01 LIKE'" & TxtA01.Text & "%'"
                    Else
                        Me.mydtShow.DefaultView.RowFilter = ""
                    End If
                Case "TBA012".ToUpper
                    If TxtA01.Text.Trim <> "" Then
                        Me.mydtShow.DefaultView.RowFilter = "A01 LIKE'" & TxtA01.Text & "%'  OR C01 LIKE'" & TxtA01.Text & "%'"
                    Else
                        Me.mydtShow.DefaultView.RowFilter = ""
                    End If
                Case "TBA015_RES".ToUpper
                    If TxtA01.Text.Trim <> "" Then
                        ' Unlike the prefix matches above, the name column matches anywhere in the
                        ' text, so "ab" finds C03 values containing ab.
                        Me.mydtShow.DefaultView.RowFilter = "A01 LIKE'" & TxtA01.Text & "%'  OR C03 LIKE '%" & TxtA01.Text & "%'"
                    Else
                        Me.mydtShow.DefaultView.RowFilter = ""
                    End If
                ' Modes without a filter rule show a message on every key release.
                Case Else
                    MsgBox_fw("開發人員注意，漏寫(條件)處理!!")
            End Select

        Catch ex As Exception
            ' Any exception, such as an invalid filter expression built from the typed text, is
            ' discarded without a message.
            Exit Try
        End Try

    End Sub

    ''' <summary>
    ''' Opens the maintenance form for the current mode modally, then reruns the mode's loader with
    ''' the stored caller arguments so that new or edited entries appear in the list.
    ''' </summary>
    Private Sub LKAdd_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKAdd.LinkClicked

        Dim cFname() As String = Nothing
        Dim leNumeric() As Boolean = Nothing
        Dim cStype() As String = Nothing
        Dim leVisible() As Boolean = Nothing

        ' Clearing the search text first avoids leaving an old filter string in the box after the
        ' loader replaces mydtShow with an unfiltered copy.
        TxtA01.Text = ""

        Select Case Me.mycIn.ToUpper
            Case "TBB009AC".ToUpper
                Dim f02 As New frmPhraseAll
                With f02
                    .Owner = Me
                    .lblAcc.Text = "TBB009AC"
                    .ShowDialog()
                    .Close()
                End With
                ' The column arrays the loader returns are not reapplied to the grid here.
                Call sHelpSelTBB009AC(Me.myInFromName, cFname, cStype, leNumeric, leVisible, mycData1, mycData2, mycData3, mycData4)
            Case "TBA103".ToUpper
                Dim f02 As New frmLogistics
                With f02
                    .Owner = Me
                    .ShowDialog()
                    .Close()
                End With
                Call sHelpSelTBA103(Me.myInFromName, cFname, cStype, leNumeric, leVisible, mycData1, mycData2, mycData3, mycData4)
            Case "TBA140_1".ToUpper
                Dim f02 As New frmACS
                With f02
                    .Owner = Me
                    .ShowDialog()
                    .Close()
                    .Dispose()
                End With
                Call sHelpSelTBA140_1(Me.myInFromName, cFname, cStype, leNumeric, leVisible, mycData1, mycData2, mycData3, mycData4)
            Case "TBA140_in_Select".ToUpper
                Dim f02 As New frmACS
                With f02
                    .Owner = Me
                    .ShowDialog()
                    .Close()
                    .Dispose()
                End With
                Call sHelpSelTBA140_in_Select(Me.myInFromName, cFname, cStype, leNumeric, leVisible, mycData1, mycData2, mycData3, mycData4)
            Case "TBA140".ToUpper
                Dim f02 As New frmACS
                With f02
                    .Owner = Me
                    .ShowDialog()
                    .Close()
                    .Dispose()
                End With
                Call sHelpSelTBA140(Me.myInFromName, cFname, cStype, leNumeric, leVisible, mycData1, mycData2, mycData3, mycData4)
            ' The modes whose loaders hide the link (TBB170, TBA012, TBA015_RES) reach this
            ' branch. This handler has no Try, so the raised error leaves the event handler.
            Case Else
                Err.Description = "開發人員注意，參數送錯!!"
                Err.Raise(1)
        End Select

        TxtA01.Focus()

    End Sub

    ''' <summary>
    ''' Loads TBB009AC rows whose C03 is not 'Y'. A01 and C02 are returned but hidden, and only C01
    ''' shows in the grid.
    ''' </summary>
    Private Function sHelpSelTBB009AC(ByVal byFromName As String, ByRef cFname() As String, ByRef cStype() As String, ByRef leNumeric() As Boolean, ByRef leVisible() As Boolean, Optional ByVal cData1 As String = "", Optional ByVal cData2 As String = "", Optional ByVal cData3 As String = "", Optional ByVal cData4 As String = "") As Boolean
        ' Clear keeps the table's columns, so a reload from LKAdd fills into the existing schema.
        Me.mydt.Clear()
        Me.mydtShow.Clear()

        Dim cSel As String = ""
        Try
            Me.Text = fw("收款方式")
            Me.LabMsg2.Text = fw("(方式名稱)")
            Me.LKAdd.Text = fw("新增 收款方式")
            Me.LKAdd.Visible = True

            ReDim cFname(2)
            ReDim cStype(2)
            ReDim leNumeric(2)
            ReDim leVisible(2)

            cFname(0) = "方式代號" : cStype(0) = "L" : leNumeric(0) = False : leVisible(0) = False
            cFname(1) = "方式名稱" : cStype(1) = "L" : leNumeric(1) = False : leVisible(1) = True
            cFname(2) = "自動沖帳" : cStype(2) = "L" : leNumeric(2) = False : leVisible(2) = False

            ' The '00004' code is excluded unless PuC140 is "B", in which case it is excluded only
            ' for callers named frmDailySale.
            If PuC140 = "B" Then
                If byFromName = "frmDailySale" Then
                    cSel = " select A01,C01,C02 from TBB009AC where C03<>'Y' and A01 <> '00004'"
                Else
                    cSel = " select A01,C01,C02 from TBB009AC where C03<>'Y' and 1=1"
                End If
            Else
                cSel = " select A01,C01,C02 from TBB009AC where C03<>'Y' and A01 <> '00004'"
            End If

            ' cData1 excludes one code, with single quotes doubled so it stays a valid literal.
            If cData1.Trim <> "" Then
                cSel = cSel & String.Format(" and A01<>'{0}'", cData1.Replace("'", "''"))
            End If
            ' cData2 is inserted verbatim into NOT IN, so the caller passes a ready list such as
            ' '00001','00002'.
            If cData2.Trim <> "" Then
                cSel = cSel & String.Format(" and A01 not in ({0}) ", cData2)
            End If

            ' Sorted by C11, then code; the grid has sorting turned off, so this order is what the
            ' user sees.
            cSel = cSel & " order by C11,A01"

            AdoConn1.objCmd.CommandText = cSel
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(Me.mydt)
            ' The primary key is what the click handlers' Rows.Find uses to map a grid row back
            ' into mydt.
            Me.mydt.PrimaryKey = New DataColumn() {Me.mydt.Columns("A01")}
            ' The copy takes mydt's rows and key but is a separate table, so filtering it never
            ' moves myRS.
            Me.mydtShow = Me.mydt.Copy
            ' ResetBindings makes myRS pick up the refreshed rows after a reload.
            Me.myRS.DataSource = Me.mydt
            Me.myRS.ResetBindings(False)
            Me.DataGridView1.DataSource = Me.mydtShow
        Catch ex As Exception
            MsgBox_fw(Err.Description)
            Return False
            Exit Try
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Lists TBA104 entries joined to their TBA103 parent where the parent's C10 is empty and the
    ''' entry's C06 is not 'Y'. All six columns show, and the last two are centered and formatted as
    ''' numbers.
    ''' </summary>
    Private Function sHelpSelTBA103(ByVal byFromName As String, ByRef cFname() As String, ByRef cStype() As String, ByRef leNumeric() As Boolean, ByRef leVisible() As Boolean, Optional ByVal cData1 As String = "", Optional ByVal cData2 As String = "", Optional ByVal cData3 As String = "", Optional ByVal cData4 As String = "") As Boolean
        Dim cSel As String = ""
        Me.mydt.Clear()
        Me.mydtShow.Clear()
        Try
            Me.Text = fw("物流選擇")
            Me.LabMsg2.Text = fw("(物流商碼、物流、貨運)")
            Me.LKAdd.Text = fw("新增 物流方式")
            Me.LKAdd.Visible = True

            ReDim cFname(5) : ReDim cStype(5) : ReDim leNumeric(5) : ReDim leVisible(5)

            cFname(0) = "物流商碼" : cStype(0) = "L" : leNumeric(0) = False : leVisible(0) = True
            cFname(1) = "方式代碼" : cStype(1) = "L" : leNumeric(1) = False : leVisible(1) = True
            cFname(2) = "物流商" : cStype(2) = "L" : leNumeric(2) = False : leVisible(2) = True
            cFname(3) = "物流方式" : cStype(3) = "L" : leNumeric(3) = False : leVisible(3) = True
            cFname(4) = "收取費用" : cStype(4) = "C" : leNumeric(4) = True : leVisible(4) = True
            cFname(5) = "支付物流商費用" : cStype(5) = "C" : leNumeric(5) = True : leVisible(5) = True

            ' Column order A01, A02, C01, BC01, C03, C02 matches the six header entries; columns 4
            ' and 5 are the ones the click handlers convert with CDBL_X.
            cSel = "Select b.A01,b.A02,a.C01,b.C01 as BC01,b.C03,b.C02 "
            cSel = cSel & " from TBA103 a "
            cSel = cSel & " inner join TBA104 b on a.A01=b.A01"
            cSel = cSel & " where a.C10='' and b.C06<>'Y'"
            cSel = cSel & " order by b.A01,b.A02"

            AdoConn1.objCmd.CommandText = cSel
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(Me.mydt)
            ' Two-column key because A01 alone repeats across the TBA104 entries of one parent.
            Me.mydt.PrimaryKey = New DataColumn() {Me.mydt.Columns("A01"), Me.mydt.Columns("A02")}
            Me.mydtShow = Me.mydt.Copy
            Me.myRS.DataSource = Me.mydt
            Me.myRS.ResetBindings(False)
            Me.DataGridView1.DataSource = Me.mydtShow
        Catch ex As Exception
            MsgBox_fw(Err.Description)
            Return False
            Exit Try
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Lists TBA140 codes and names with optional filters from the caller.
    ''' </summary>
    Private Function sHelpSelTBA140(ByVal byFromName As String, ByRef cFname() As String, ByRef cStype() As String, ByRef leNumeric() As Boolean, ByRef leVisible() As Boolean, Optional ByVal cData1 As String = "", Optional ByVal cData2 As String = "", Optional ByVal cData3 As String = "", Optional ByVal cData4 As String = "") As Boolean
        Dim cSel As String = ""
        Me.mydt.Clear()
        Me.mydtShow.Clear()
        Try
            Me.Text = fw("科目選擇")
            Me.LabMsg2.Text = fw("(科目代號)")
            Me.LKAdd.Text = "新增/修改 科目"
            Me.LKAdd.Visible = True

            ReDim cFname(1)
            ReDim cStype(1)
            ReDim leNumeric(1)
            ReDim leVisible(1)

            cFname(0) = "科目代號" : cStype(0) = "L" : leNumeric(0) = False : leVisible(0) = True
            cFname(1) = "科目名稱" : cStype(1) = "L" : leNumeric(1) = False : leVisible(1) = True

            cSel = "Select A01,C01 "
            cSel = cSel & " from TBA140 "
            cSel = cSel & " where 1=1 "
            ' cData1 keeps codes starting with its trimmed value, passed through SqlInsert with a
            ' trailing %.
            If cData1 <> "" Then
                cSel = cSel & String.Format(" and A01 like {0}", SqlInsert(cData1.Trim & "%"))
            End If
            ' Any non-empty cData2 switches on the four-character rule; its content is not used.
            If cData2 <> "" Then
                cSel = cSel & String.Format(" and len(rtrim(A01)) =4")
            End If
            ' cData3 is appended verbatim before ORDER BY, so it must be a complete clause
            ' fragment starting with " and".
            If cData3 <> "" Then
                cSel = cSel & cData3
            End If
            cSel = cSel & " order by A01 "

            AdoConn1.objCmd.CommandText = cSel
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(Me.mydt)
            Me.mydt.PrimaryKey = New DataColumn() {Me.mydt.Columns("A01"), Me.mydt.Columns("A02")}
            Me.mydtShow = Me.mydt.Copy
            Me.myRS.DataSource = Me.mydt
            Me.myRS.ResetBindings(False)
            Me.DataGridView1.DataSource = Me.mydtShow
        Catch ex As Exception
            MsgBox_fw(Err.Description)
            Return False
            Exit Try
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Lists TBA140 codes whose first character is '1'; it takes no caller filters.
    ''' </summary>
    Private Function sHelpSelTBA140_1(ByVal byFromName As String, ByRef cFname() As String, ByRef cStype() As String, ByRef leNumeric() As Boolean, ByRef leVisible() As Boolean, Optional ByVal cData1 As String = "", Optional ByVal cData2 As String = "", Optional ByVal cData3 As String = "", Optional ByVal cData4 As String = "") As Boolean
        Dim cSel As String = ""
        Me.mydt.Clear()
        Me.mydtShow.Clear()
        Try
            Me.Text = fw("科目選擇")
            Me.LabMsg2.Text = fw("(科目代號)")
            Me.LKAdd.Text = fw("新增/修改 科目")
            Me.LKAdd.Visible = True

            ReDim cFname(1)
            ReDim cStype(1)
            ReDim leNumeric(1)
            ReDim leVisible(1)

            cFname(0) = "科目代號" : cStype(0) = "L" : leNumeric(0) = False : leVisible(0) = True
            cFname(1) = "科目名稱" : cStype(1) = "L" : leNumeric(1) = False : leVisible(1) = True

            cSel = "Select A01,C01 "
            cSel = cSel & " from TBA140 "
            cSel = cSel & " where 1=1 "
            cSel = cSel & " and left(A01,1) = '1'"
            cSel = cSel & " order by A01 "

            AdoConn1.objCmd.CommandText = cSel
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(Me.mydt)
            Me.mydt.PrimaryKey = New DataColumn() {Me.mydt.Columns("A01"), Me.mydt.Columns("A02")}
            Me.mydtShow = Me.mydt.Copy
            Me.myRS.DataSource = Me.mydt
            Me.myRS.ResetBindings(False)
            Me.DataGridView1.DataSource = Me.mydtShow
        Catch ex As Exception
            MsgBox_fw(Err.Description)
            Return False
            Exit Try
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Lists TBA140 codes whose first character is in the list passed as cData1.
    ''' </summary>
    Private Function sHelpSelTBA140_in_Select(ByVal byFromName As String, ByRef cFname() As String, ByRef cStype() As String, ByRef leNumeric() As Boolean, ByRef leVisible() As Boolean, Optional ByVal cData1 As String = "", Optional ByVal cData2 As String = "", Optional ByVal cData3 As String = "", Optional ByVal cData4 As String = "") As Boolean
        Dim cSel As String = ""
        Me.mydt.Clear()
        Me.mydtShow.Clear()
        Try
            Me.Text = fw("科目選擇")
            Me.LabMsg2.Text = fw("(科目代號)")
            Me.LKAdd.Text = fw("新增/修改 科目")
            Me.LKAdd.Visible = True

            ReDim cFname(1)
            ReDim cStype(1)
            ReDim leNumeric(1)
            ReDim leVisible(1)

            cFname(0) = "科目代號" : cStype(0) = "L" : leNumeric(0) = False : leVisible(0) = True
            cFname(1) = "科目名稱" : cStype(1) = "L" : leNumeric(1) = False : leVisible(1) = True

            cSel = "Select A01,C01 "
            cSel = cSel & " from TBA140 "
            ' An empty list yields WHERE 1=0, so the query returns the columns with no rows and
            ' the grid is still built.
            If cData1.Trim = "" Then
                cSel = cSel & " where 1=0 "
            Else
                ' cData1 is inserted verbatim, so the caller passes quoted characters such as
                ' '1','2'.
                cSel = cSel & " where left(A01,1) in (" & cData1 & ")"
            End If
            cSel = cSel & " order by A01 "

            AdoConn1.objCmd.CommandText = cSel
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(Me.mydt)
            Me.mydt.PrimaryKey = New DataColumn() {Me.mydt.Columns("A01"), Me.mydt.Columns("A02")}
            Me.mydtShow = Me.mydt.Copy
            Me.myRS.DataSource = Me.mydt
            Me.myRS.ResetBindings(False)
            Me.DataGridView1.DataSource = Me.mydtShow
        Catch ex As Exception
            MsgBox_fw(Err.Description)
            Return False
            Exit Try
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Lists TBA140 codes whose C02 is greater than 4; the add link is hidden for this mode.
    ''' </summary>
    Private Function sHelpSelTBB170(ByVal byFromName As String, ByRef cFname() As String, ByRef cStype() As String, ByRef leNumeric() As Boolean, ByRef leVisible() As Boolean, Optional ByVal cData1 As String = "", Optional ByVal cData2 As String = "", Optional ByVal cData3 As String = "", Optional ByVal cData4 As String = "") As Boolean
        Dim cSel As String = ""
        Me.mydt.Clear()
        Me.mydtShow.Clear()
        Try
            Me.Text = fw("科目選擇")
            Me.LabMsg2.Text = fw("(科目代號)")
            Me.LKAdd.Text = ""
            Me.LKAdd.Visible = False

            ReDim cFname(1)
            ReDim cStype(1)
            ReDim leNumeric(1)
            ReDim leVisible(1)

            cFname(0) = "科目代號" : cStype(0) = "L" : leNumeric(0) = False : leVisible(0) = True
            cFname(1) = "科目名稱" : cStype(1) = "L" : leNumeric(1) = False : leVisible(1) = True

            cSel = "Select A01,C01 "
            cSel = cSel & " from TBA140 "
            cSel = cSel & " where 1=1 "
            cSel = cSel & " and C02>4 "
            cSel = cSel & " order by A01 "

            AdoConn1.objCmd.CommandText = cSel
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(Me.mydt)
            Me.mydt.PrimaryKey = New DataColumn() {Me.mydt.Columns("A01"), Me.mydt.Columns("A02")}
            Me.mydtShow = Me.mydt.Copy
            Me.myRS.DataSource = Me.mydt
            Me.myRS.ResetBindings(False)
            Me.DataGridView1.DataSource = Me.mydtShow
        Catch ex As Exception
            MsgBox_fw(Err.Description)
            Return False
            Exit Try
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Lists TBA012 codes that have a non-empty C01, with an optional raw clause in cData3 appended
    ''' like the TBA140 loader's.
    ''' </summary>
    Private Function sHelpSelTBA012(ByVal byFromName As String, ByRef cFname() As String, ByRef cStype() As String, ByRef leNumeric() As Boolean, ByRef leVisible() As Boolean, Optional ByVal cData1 As String = "", Optional ByVal cData2 As String = "", Optional ByVal cData3 As String = "", Optional ByVal cData4 As String = "") As Boolean
        Dim cSel As String = ""
        Me.mydt.Clear()
        Me.mydtShow.Clear()
        Try
            Me.Text = fw("科目選擇")
            Me.LabMsg2.Text = fw("(科目代號)")
            Me.LKAdd.Text = ""
            Me.LKAdd.Visible = False

            ReDim cFname(1)
            ReDim cStype(1)
            ReDim leNumeric(1)
            ReDim leVisible(1)

            cFname(0) = "科目代號" : cStype(0) = "L" : leNumeric(0) = False : leVisible(0) = True
            cFname(1) = "科目名稱" : cStype(1) = "L" : leNumeric(1) = False : leVisible(1) = True

            ' A01 is right-trimmed in SQL, so the key the click handlers read from the grid
            ' matches the stored key without trailing blanks.
            cSel = "Select rtrim(A01) as A01,C01 "
            cSel = cSel & " from TBA012 "
            cSel = cSel & " where 1=1 "
            cSel = cSel & " and C01<>'' "
            If cData3 <> "" Then
                cSel = cSel & cData3
            End If
            cSel = cSel & " order by A01 "

            AdoConn1.objCmd.CommandText = cSel
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(Me.mydt)
            Me.mydt.PrimaryKey = New DataColumn() {Me.mydt.Columns("A01")}
            Me.mydtShow = Me.mydt.Copy
            Me.myRS.DataSource = Me.mydt
            Me.myRS.ResetBindings(False)
            Me.DataGridView1.DataSource = Me.mydtShow
        Catch ex As Exception
            MsgBox_fw(Err.Description)
            Return False
            Exit Try
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Lists TBA015 codes with a non-empty C11, showing trimmed code and C03; KeyUp matches C03
    ''' anywhere in the text.
    ''' </summary>
    Private Function sHelpSelTBA015_RES(ByVal byFromName As String, ByRef cFname() As String, ByRef cStype() As String, ByRef leNumeric() As Boolean, ByRef leVisible() As Boolean, Optional ByVal cData1 As String = "", Optional ByVal cData2 As String = "", Optional ByVal cData3 As String = "", Optional ByVal cData4 As String = "") As Boolean
        Dim cSel As String = ""
        Me.mydt.Clear()
        Me.mydtShow.Clear()
        Try
            Me.Text = fw("回數券選擇")
            Me.LabMsg2.Text = fw("(代號、名稱)")
            Me.LKAdd.Text = ""
            Me.LKAdd.Visible = False

            ReDim cFname(1)
            ReDim cStype(1)
            ReDim leNumeric(1)
            ReDim leVisible(1)

            cFname(0) = "代號" : cStype(0) = "L" : leNumeric(0) = False : leVisible(0) = True
            cFname(1) = "名稱" : cStype(1) = "L" : leNumeric(1) = False : leVisible(1) = True

            cSel = "Select rtrim(A01) as A01,rtrim(C03) as C03 "
            cSel = cSel & " from TBA015  "
            cSel = cSel & " where 1=1 "
            cSel = cSel & " and C11<>'' "
            cSel = cSel & " order by A01 "

            AdoConn1.objCmd.CommandText = cSel
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(Me.mydt)
            ' Keyed on the trimmed A01, which the default branch of the click handlers looks up.
            Me.mydt.PrimaryKey = New DataColumn() {Me.mydt.Columns("A01")}
            Me.mydtShow = Me.mydt.Copy
            Me.myRS.DataSource = Me.mydt
            Me.myRS.ResetBindings(False)
            Me.DataGridView1.DataSource = Me.mydtShow
        Catch ex As Exception
            MsgBox_fw(Err.Description)
            Return False
            Exit Try
        End Try

        Return True
    End Function

End Class
