''' <summary>
''' Shows a modal picker of shelf locations for one warehouse and hands back the chosen code and
''' name. gHelp first calls sHelpSel架位 to query and bind the data, then lays out the grid columns
''' and blocks in ShowDialog. A cell click or a double-click, chosen by puC9001, records the choice
''' in lReturn and in the myRS position. The grid shows mydtShow, a copy that the search box
''' filters, while the choice is resolved by key against the unfiltered mydt. The form and mydt are
''' disposed when gHelp ends, so each instance serves one call.
''' </summary>
Public Class sHelpStand
    Dim lReturn As Boolean
    Dim aReturn() As String

    Dim mydt As New DataTable
    Dim mydtShow As New DataTable

    Dim mycIn As String
    Dim myInFromName As String = ""

    Dim mycData1 As String
    Dim mycData2 As String
    Dim mycData3 As String
    Dim mycData4 As String

    Dim s據點 As String

    Private Sub sHelp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        Me.Text = IIf(titletype, "[" + Me.Name + "]", "") & Me.Text
        Try

            SetFontSize(Me)

            Call ms_ttf(Me, "微軟正黑體")

            TxtA01.BackColor = UnLockColor

        Catch oExcept As Exception
            MsgBox_fw(Err.Description)
        End Try
    End Sub


    ''' <summary>
    ''' Returns True only when a row was picked; aRet and aRetName are resized and filled only in
    ''' that case.
    ''' </summary>
    Public Function gHelp(ByVal sWareHouse As String, ByRef aRet() As String, ByRef aRetName() As String) As Boolean

        Dim cFname() As String = Nothing
        Dim leNumeric() As Boolean = Nothing
        Dim cStype() As String = Nothing
        Dim leVisible() As Boolean = Nothing

        Dim nCols As Int32 = 0
        lReturn = False
        Try

            ' Must run before the column loop: it fills the column spec arrays and binds the grid,
            ' so its columns exist when they are styled below.
            Call sHelpSel架位(sWareHouse, cFname, cStype, leNumeric, leVisible)

            DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor

            DataGridView1.Width = Me.Width - 15


            With DataGridView1

                .RowHeadersWidth = 25

                Dim i As Int32
                ' cFname has two entries, matching the two columns (C01, C02) selected by the
                ' query.
                For i = 0 To cFname.Length - 1

                    .Columns(i).HeaderText = cFname(i)
                    .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    'v15.1  2016-07-29
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable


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

                    If leNumeric(i) Then
                        .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                    End If

                    .Columns(i).Visible = leVisible(i)

                    If leVisible(i) Then
                        nCols += 1
                    End If

                Next

                ' With the default spec only the name column is visible, so nCols is 1 here.
                If nCols = 1 Then
                    .Columns(0).Width = DataGridView1.Width - 50
                End If

                fw_gridhand(DataGridView1)
            End With

            ' Blocks until a click handler or the user closes the form; lReturn stays False unless
            ' a data row was chosen.
            Me.ShowDialog()

            If lReturn Then

                ' The query returns two columns, so Count - 2 = 0 and each array gets a single
                ' element, index 0.
                ReDim aRet(mydt.Columns.Count - 2)
                ReDim aRetName(mydt.Columns.Count - 2)

                Dim iU As Int32 = UBound(aRet)
                For i As Int32 = 0 To iU

                    ' myRS was positioned by the click handler; item 0 is C01 (code) and item 1 is
                    ' C02 (name).
                    aRet(i) = myRS.Current(i) & ""

                    aRetName(i) = myRS.Current(i + 1) & ""

                Next

            End If

        Catch oExcept As Exception

            ShowMsg(Me, oExcept, Err, "", False)
        Finally

            mydt.Dispose()
            Me.Dispose()
        End Try

        Return lReturn

    End Function

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' In mode "A" a single click selects; any other mode selects on double-click instead (see
        ' CellDoubleClick).
        If puC9001 = "A" Then
            If e.RowIndex >= 0 Then
                ' Column 0 holds C01 even though hidden; the row is looked up by key in mydt
                ' because the grid shows the filtered copy, whose row indexes need not match mydt.
                Dim iaY As String = DataGridView1.Item(0, e.RowIndex).Value & ""
                Dim iaRow As DataRow = mydt.Rows.Find(New Object() {iaY})
                myRS.Position = mydt.Rows.IndexOf(iaRow)
                lReturn = True
            End If
            ' Clicking a header (RowIndex -1) still closes the form, but without a selection.
            Me.Close()

        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        If puC9001 <> "A" Then
            If e.RowIndex >= 0 Then
                Dim iaY As String = DataGridView1.Item(0, e.RowIndex).Value & ""
                Dim iaRow As DataRow = mydt.Rows.Find(New Object() {iaY})
                myRS.Position = mydt.Rows.IndexOf(iaRow)
                lReturn = True
            End If
            Me.Close()

        End If


    End Sub

    Private Sub TxtA01_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtA01.KeyUp
        Try

            If TxtA01.Text.Trim() <> "" Then
                ' Prefix match on the name: typing O'B gives "C02 LIKE'O''B%'", the quote doubled
                ' so the filter expression stays valid. Any error from the expression is ignored.
                mydtShow.DefaultView.RowFilter = "C02 LIKE'" + Replace(TxtA01.Text, "'", "''") + "%'"

            Else
                mydtShow.DefaultView.RowFilter = ""

            End If
        Catch oExcept As Exception
        End Try
    End Sub

    Private Sub LKAdd_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LKAdd.LinkClicked
        Dim f As New frmDailySalePOSAreaC
        f.Owner = Me
        f.ShowDialog()

    End Sub

    ''' <summary>
    ''' Sets up a two-column spec (hidden code, visible name), loads the warehouse's shelves sorted
    ''' by name, and binds both tables.
    ''' </summary>
    Private Function sHelpSel架位(ByVal sWarHuse As String, ByRef cFname() As String, ByRef cStype() As String, ByRef leNumeric() As Boolean, ByRef leVisible() As Boolean) As Boolean
        mydt.Clear()
        mydtShow.Clear()


        Dim sSql As String = ""
        Try
            Text = fw("選擇架位")

            LabMsg2.Text = fw("(架位名稱)")

            ReDim cFname(1)
            ReDim cStype(1)
            ReDim leNumeric(1)
            ReDim leVisible(1)

            cFname(0) = "架位代號" : cStype(0) = "L" : leNumeric(0) = False : leVisible(0) = False
            cFname(1) = "架位名稱" : cStype(1) = "L" : leNumeric(1) = False : leVisible(1) = True

            ' Single quotes in the warehouse value are doubled before being placed in the SQL
            ' literal.
            sSql = " select C01,C02 from t028C where C03= '" + Replace(sWarHuse & "", "'", "''") + "'"

            sSql = sSql & " order by C02"

            AdoConn1.objCmd.CommandText = sSql

            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd

            AdoConn1.objAdapt.Fill(mydt)

            Dim colNameguid As DataColumn = mydt.Columns("C01")
            Dim KeyColumns(0) As DataColumn
            KeyColumns(0) = colNameguid
            ' The primary key on C01 is what lets Rows.Find work in the click handlers.
            mydt.PrimaryKey = KeyColumns

            ' Copy makes a separate table, so filtering the grid never changes mydt or myRS.
            mydtShow = mydt.Copy

            myRS.DataSource = mydt
            myRS.ResetBindings(False)

            DataGridView1.DataSource = mydtShow

        Catch oExcept As Exception
            MsgBox_fw(Err.Description)
            Return False

        End Try

        Return True

    End Function

End Class
