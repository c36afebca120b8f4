''' <summary>
''' A modal dialog for editing a list of short text lines on sixteen buttons that are shown one page
''' at a time, and for handing the lines back as a one-column table. gHelp splits the incoming text
''' into trimmed, non-blank rows in mydt1 and pads the table with blank rows. It then shows the
''' form, whose Load event lays out page 1 through showbutton11 and load_table1. Clicking a button
''' stores that button's absolute row number in myintIndex and opens the edit panel. btnInput writes
''' the panel text back into that row and redraws from page 1. The page buttons step through mydt1
''' sixteen rows at a time, with lblPg and lblCount holding the current page and the page count as
''' text. If lReturn is True after the dialog closes, the caller's table is replaced by a copy of
''' mydt1.
''' </summary>
Public Class frmPosCodePs_p2
    Dim pub1 As New Pub
    Dim msg1 As String
    Dim STATE As String
    Dim tb As DataTable
    ''' <summary>
    ''' Holds the rows filled by showbutton1's query and expanded by subItemPs; it is disposed in
    ''' gHelp's Finally once the dialog has closed.
    ''' </summary>
    Dim mytb2 As New DataTable 'tb
    ''' <summary>
    ''' Holds one row per button slot across all pages: slot i on page p maps to row (p-1)*16+i-1.
    ''' </summary>
    Dim mydt1 As New DataTable 'tmp
    Dim flg As Boolean = False

    ''' <summary>
    ''' Result of gHelp; the caller's table is replaced only when this is True.
    ''' </summary>
    Dim lReturn As Boolean
    Dim strReturn As String
    Dim myDatamsg As String = ""
    Dim pubSplit As Boolean = False
    Public pubA01 As String = ""
    Public pubC01 As String = ""
    Dim MsgBox1 As New frmMsgBox

    ''' <summary>
    ''' Row of mydt1 being edited; a01_Click sets it and btnInput_Click writes to it.
    ''' </summary>
    Dim myintIndex As Integer = 0


    ''' <summary>
    ''' Loads the lines, shows the form modally, and on a True result hands back mydt1 through the
    ''' ByRef dt.
    ''' </summary>
    Public Function gHelp(ByVal byMsg As String, ByVal strTit As String, ByRef dt As DataTable, ByVal strA01 As String, ByVal strC01 As String, Optional bolSplit As Boolean = False) As Boolean


        gHelp = False
        lReturn = False
        Try

            Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & strTit

            myDatamsg = byMsg

            ' Every other method reads this single column, either by the name C01 or by position
            ' 0.
            mydt1.Columns.Add("C01", GetType(System.String))
            Dim arrData() As String

            ' Splits on CRLF; lines that are blank after trimming are dropped, so blank input
            ' yields zero text rows.
            arrData = Split(myDatamsg, vbCrLf)
            mydt1.Clear()
            For I = 0 To UBound(arrData)
                If Trim(arrData(I) & "") <> "" Then
                    Dim dr As DataRow = mydt1.NewRow()
                    dr("C01") = Trim(arrData(I) & "")
                    mydt1.Rows.Add(dr)
                End If
            Next
            ' Pads to a multiple of 16: 5 lines add 11 blanks to reach 16, while 16 lines add a
            ' full 16 because 16 Mod 16 is 0, so at least one blank row always follows the text.
            For I = 1 To 16 - (mydt1.Rows.Count Mod 16)
                Dim dr As DataRow = mydt1.NewRow()
                dr("C01") = ""
                mydt1.Rows.Add(dr)
            Next
            ' Two more blocks of 16 blank rows follow; 5 lines end as 48 rows across three pages,
            ' leaving empty slots for new entries.
            For i = 0 To 15
                Dim dr As DataRow = mydt1.NewRow()
                dr("C01") = ""
                mydt1.Rows.Add(dr)
            Next
            For i = 0 To 15
                Dim dr As DataRow = mydt1.NewRow()
                dr("C01") = ""
                mydt1.Rows.Add(dr)
            Next

            ' These are stored before ShowDialog because Load and the click handlers run inside
            ' that call; subItemPs reads pubSplit.
            pubSplit = bolSplit
            pubA01 = strA01
            pubC01 = strC01
            Me.ShowDialog()
            ' dt is ByRef, so assigning the copy replaces the caller's table variable, not just
            ' its rows.
            If lReturn Then
                dt.Clear()
                dt = mydt1.Copy
            End If


        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)

        Finally
            mytb2.Dispose()
        End Try
        Return lReturn
    End Function

    ''' <summary>
    ''' Runs during gHelp's ShowDialog, after mydt1 has been filled, and shows page 1 with the edit
    ''' panel hidden.
    ''' </summary>
    Private Sub frmPosCodePs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()

        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & fw("銷單備註")

        SetFontSize(Me)
        flg = True
        txtkeyin.BackColor = UnLockColor
        Call Clear_按鈕資料()
        showbutton11()
        panKey.Visible = False
        ' The narrow width hides the edit panel area; a01_Click widens the form to 900 when the
        ' panel opens.
        Me.Width = 500
        ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only Text is blanked; Tags keep their values until load_table1 overwrites them.
    ''' </summary>
    Private Sub Clear_按鈕資料()
        a01.Text = ""
        a02.Text = ""
        a03.Text = ""
        a04.Text = ""
        a05.Text = ""
        a06.Text = ""
        a07.Text = ""
        a08.Text = ""
        a09.Text = ""
        a10.Text = ""
        a11.Text = ""
        a12.Text = ""
        a13.Text = ""
        a14.Text = ""
        a15.Text = ""
        a16.Text = ""

    End Sub
    ''' <summary>
    ''' Blanks only the buttons that show one of the two placeholder captions, leaving real entries
    ''' intact.
    ''' </summary>
    Private Sub Clear_編輯按鈕資料()
        Dim mystr As String = "編輯備註"
        Dim mystr1 As String = "編輯中"

        If a01.Text = mystr Or a01.Text = mystr1 Then : a01.Text = "" : End If
        If a02.Text = mystr Or a02.Text = mystr1 Then : a02.Text = "" : End If
        If a03.Text = mystr Or a03.Text = mystr1 Then : a03.Text = "" : End If
        If a04.Text = mystr Or a04.Text = mystr1 Then : a04.Text = "" : End If
        If a05.Text = mystr Or a05.Text = mystr1 Then : a05.Text = "" : End If
        If a06.Text = mystr Or a06.Text = mystr1 Then : a06.Text = "" : End If
        If a07.Text = mystr Or a07.Text = mystr1 Then : a07.Text = "" : End If
        If a08.Text = mystr Or a08.Text = mystr1 Then : a08.Text = "" : End If
        If a09.Text = mystr Or a09.Text = mystr1 Then : a09.Text = "" : End If
        If a10.Text = mystr Or a10.Text = mystr1 Then : a10.Text = "" : End If
        If a11.Text = mystr Or a11.Text = mystr1 Then : a11.Text = "" : End If
        If a12.Text = mystr Or a12.Text = mystr1 Then : a12.Text = "" : End If
        If a13.Text = mystr Or a13.Text = mystr1 Then : a13.Text = "" : End If
        If a14.Text = mystr Or a14.Text = mystr1 Then : a14.Text = "" : End If
        If a15.Text = mystr Or a15.Text = mystr1 Then : a15.Text = "" : End If
        If a16.Text = mystr Or a16.Text = mystr1 Then : a16.Text = "" : End If

    End Sub
    Private Sub UnLock_按鈕資料()

        a01.Enabled = True
        a02.Enabled = True
        a03.Enabled = True
        a04.Enabled = True
        a05.Enabled = True
        a06.Enabled = True
        a07.Enabled = True
        a08.Enabled = True
        a09.Enabled = True
        a10.Enabled = True
        a11.Enabled = True
        a12.Enabled = True
        a13.Enabled = True
        a14.Enabled = True
        a15.Enabled = True
        a16.Enabled = True


    End Sub

    ''' <summary>
    ''' Builds page 1 from a database query instead of mydt1, using myDatamsg as the SQL command
    ''' text.
    ''' </summary>
    Private Sub showbutton1()
        lblPg.Text = "1"
        mytb2.Rows.Clear()
        mytb2.Columns.Clear()

        AdoConn1.objCmd.CommandText = myDatamsg
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mytb2)

        subItemPs()

        If mytb2.Rows.Count > 0 Then
            For i As Integer = 1 To 16

                Dim myintx As Integer = (Convert.ToInt32(lblPg.Text) - 1) * 16 + i - 1

                If myintx <= mytb2.Rows.Count - 1 Then
                    Dim VV As String = mytb2.Rows(myintx).Item(1).ToString.Trim
                    ' The Tag is stored as "column0|_|column1", the same separator that
                    ' Button1_Click_1 splits on.
                    Dim SN As String = (mytb2.Rows(myintx).Item(0).ToString.Trim & "|_|" & mytb2.Rows(myintx).Item(1).ToString.Trim)

                    load_table1(VV, SN, CInt(i))
                End If

            Next
            ' The page count rounds up through +0.5: 20 rows give CInt(1.25+0.5)=2.
            lblCount.Text = CInt(mytb2.Rows.Count / 16 + 0.5)
        Else
            a01.Text = fw("編輯備註")
            lblCount.Text = "0"
            lblPg.Text = "0"
        End If

    End Sub
    ''' <summary>
    ''' Fills page 1 from mydt1 with empty Tags and sets the page count; mydt1 is never empty here
    ''' because gHelp pads it.
    ''' </summary>
    Private Sub showbutton11()
        lblPg.Text = "1"
        Try


            If mydt1.Rows.Count > 0 Then
                For i As Integer = 1 To 16

                    Dim myintx As Integer = (CDBL_X(lblPg.Text) - 1) * 16 + i - 1

                    If myintx <= mydt1.Rows.Count - 1 Then
                        Dim VV As String = Trim(mydt1.Rows(myintx)(0))
                        Dim SN As String = ""

                        load_table1(VV, SN, CInt(i))
                    End If

                Next
                ' 48 padded rows give 3 pages; 17 rows would give 2.
                lblCount.Text = Math.Ceiling(mydt1.Rows.Count / 16)
            Else
                a01.Text = fw("編輯備註")
                lblCount.Text = "0"
                lblPg.Text = "0"
            End If

            ' When every row is blank, a01 shows the placeholder caption so the user has something
            ' to click.
            Dim bolAllEmpty As Boolean = True
            For I = 0 To mydt1.Rows.Count - 1
                If Trim(mydt1.Rows(I)("C01")) <> "" Then bolAllEmpty = False
            Next
            If bolAllEmpty Then a01.Text = "編輯備註"
        Catch ex As Exception
            ' Errors are reported in the form's own message box and are not passed to the caller.
            MsgBox1.funMsgbox(Err.Description, "Ok", "", "", "", True, False)
            Exit Try

        End Try

    End Sub
    ''' <summary>
    ''' When split mode is on, each query row becomes one row per comma- or CRLF-separated piece,
    ''' keeping column 0: ("K1","A,B" CRLF "C") becomes K1/A, K1/B, K1/C.
    ''' </summary>
    Private Sub subItemPs()
        If pubSplit AndAlso mytb2.Rows.Count > 0 Then
            Dim tb As New DataTable
            Dim tb2 As New DataTable
            tb = mytb2.Copy
            tb2 = mytb2.Copy
            tb2.Clear()
            For I = 0 To tb.Rows.Count - 1
                Dim myArr() As String = Split(tb.Rows(I).Item(1).ToString.Replace(vbCrLf, ","), ",")
                For II = 0 To UBound(myArr)
                    Dim dr As DataRow = tb2.NewRow()

                    dr(0) = tb.Rows(I).Item(0).ToString
                    dr(1) = myArr(II)
                    tb2.Rows.Add(dr)
                Next
            Next

            ' mytb2 is replaced only when the expansion produced rows, so the original query
            ' result survives an empty split.
            If tb2.Rows.Count > 0 Then
                mytb2.Clear()
                mytb2 = tb2.Copy
            End If


        End If
    End Sub
    ''' <summary>
    ''' Puts text and tag on the button for slot 1 to 16; any other slot number does nothing.
    ''' </summary>
    Private Sub load_table1(ByVal strc As String, ByVal sno As String, ByVal strc1 As Integer)

        Select Case strc1
            Case 1
                a01.Text = strc
                a01.Tag = sno.ToString
            Case 2
                a02.Text = strc
                a02.Tag = sno.ToString
            Case 3
                a03.Text = strc
                a03.Tag = sno.ToString
            Case 4
                a04.Text = strc
                a04.Tag = sno.ToString
            Case 5
                a05.Text = strc
                a05.Tag = sno.ToString

            Case 6
                a06.Text = strc
                a06.Tag = sno.ToString

            Case 7
                a07.Text = strc
                a07.Tag = sno.ToString

            Case 8
                a08.Text = strc
                a08.Tag = sno.ToString

            Case 9
                a09.Text = strc
                a09.Tag = sno.ToString

            Case 10
                a10.Text = strc
                a10.Tag = sno.ToString

            Case 11
                a11.Text = strc
                a11.Tag = sno.ToString

            Case 12
                a12.Text = strc
                a12.Tag = sno.ToString

            Case 13
                a13.Text = strc
                a13.Tag = sno.ToString

            Case 14
                a14.Text = strc
                a14.Tag = sno.ToString

            Case 15
                a15.Text = strc
                a15.Tag = sno.ToString

            Case 16
                a16.Text = strc
                a16.Tag = sno.ToString


        End Select

    End Sub


    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click, BtnPgU.Click
        ' Page 0 means there are no rows, and page 1 has nothing before it.
        If lblPg.Text = "1" Or lblPg.Text = "0" Then Exit Sub
        lblPg.Text = (Convert.ToInt32(lblPg.Text) - 1).ToString

        ' Clearing first keeps slots past the last row blank instead of showing the previous
        ' page's text.
        Call Clear_按鈕資料()

        If mydt1.Rows.Count > 0 Then
            For i As Integer = 1 To 16

                Dim myintx As Integer = (Convert.ToInt32(lblPg.Text) - 1) * 16 + i - 1

                If myintx <= mydt1.Rows.Count - 1 Then
                    Dim VV As String = Trim(mydt1.Rows(myintx)(0))
                    Dim SN As String = ""
                    load_table1(VV, SN, CInt(i))
                End If

            Next
        End If

    End Sub

    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles btnPgD.Click
        ' Moving forward requires text in the current page's sixteenth slot, so paging stops at
        ' the first page whose last slot is blank.
        If a16.Text = "" Then Exit Sub

        ' At or past the last page, lblPg is clamped to lblCount and nothing is redrawn.
        If CDBL_X(lblPg.Text) >= CDBL_X(lblCount.Text) Then
            lblPg.Text = lblCount.Text
            Exit Sub
        End If

        lblPg.Text = (Convert.ToInt32(lblPg.Text) + 1).ToString
        Call Clear_按鈕資料()
        If mydt1.Rows.Count > 0 Then
            For i As Integer = 1 To 16

                Dim myintx As Integer = (Convert.ToInt32(lblPg.Text) - 1) * 16 + i - 1

                If myintx <= mydt1.Rows.Count - 1 Then
                    Dim VV As String = Trim(mydt1.Rows(myintx)(0))
                    Dim SN As String = ""
                    load_table1(VV, SN, CInt(i))
                End If

            Next
        End If
    End Sub
    ''' <summary>
    ''' Opens the edit panel for the clicked slot and maps it to its absolute row in mydt1.
    ''' </summary>
    Private Sub a01_Click(sender As Object, e As EventArgs) Handles a01.Click, a02.Click, a03.Click, a04.Click, a05.Click, a06.Click, a07.Click,
          a08.Click, a09.Click, a10.Click, a11.Click, a12.Click, a13.Click, a14.Click, a15.Click, a16.Click
        Dim myIdx As Short
        Dim cArrayA(2) As String
        ' Re-enables whichever button was disabled by an earlier click before this one is
        ' disabled.
        Call UnLock_按鈕資料()
        Dim SHO As Short
        ' SHO is the index of the page's first row: page 2 gives 16.
        SHO = 16 * (CINT_X(lblPg.Text) - 1)

        Dim btn As Button
        btn = CType(sender, Button)

        '編輯備註按鍵還原成原狀
        If btn.Text = "編輯備註" Or btn.Text = "編輯中" Then
            ' A placeholder caption is blanked so that the edit box below starts empty.
            btn.Text = ""
        End If

        Select Case btn.Name.ToLower
            Case "a01"
                myIdx = 0 + SHO
            Case "a02"
                myIdx = 1 + SHO
            Case "a03"
                myIdx = 2 + SHO
            Case "a04"
                myIdx = 3 + SHO
            Case "a05"
                myIdx = 4 + SHO

            Case "a06"
                myIdx = 5 + SHO

            Case "a07"
                myIdx = 6 + SHO

            Case "a08"
                myIdx = 7 + SHO

            Case "a09"
                myIdx = 8 + SHO

            Case "a10"
                myIdx = 9 + SHO

            Case "a11"
                myIdx = 10 + SHO

            Case "a12"
                myIdx = 11 + SHO

            Case "a13"
                myIdx = 12 + SHO

            Case "a14"
                myIdx = 13 + SHO

            Case "a15"
                myIdx = 14 + SHO

            Case "a16"
                myIdx = 15 + SHO
        End Select


        btn.Enabled = False

        txtkeyin.Text = btn.Text
        panKey.Visible = True
        Me.Width = 900
        ' On page 2, a03 gives myIdx 2+16=18, which btnInput later writes to.
        myintIndex = myIdx
        txtkeyin.Focus()

    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs)
        mydt1.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Discards the typed text and redraws from page 1; the Finally hides the panel and restores
    ''' the width even after a swallowed error.
    ''' </summary>
    Private Sub btnClosePan_Click(sender As Object, e As EventArgs) Handles btnClosePan.Click
        Try
            Call UnLock_按鈕資料()
            Call Clear_按鈕資料()
            showbutton11()

        Catch ex As Exception

        Finally
            panKey.Visible = False
            Me.Width = 500
        End Try
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        txtkeyin.Text = ""
    End Sub

    ''' <summary>
    ''' Saves the panel text into the selected row; any error is swallowed, but the Finally still
    ''' closes the panel.
    ''' </summary>
    Private Sub btnInput_Click(sender As Object, e As EventArgs) Handles btnInput.Click

        Try
            If myintIndex <= mydt1.Rows.Count Then
                ' The text is trimmed and its CRLFs removed, so "a" CRLF "b " is stored as "ab"
                ' and each row stays a single line.
                mydt1.Rows(myintIndex)("C01") = Replace(Trim(txtkeyin.Text), vbCrLf, "")
                Call UnLock_按鈕資料()
                Call Clear_按鈕資料()
                ' The redraw always returns to page 1, whichever page was being edited.
                showbutton11()

            End If

        Catch ex As Exception

        Finally
            panKey.Visible = False
            Me.Width = 500
        End Try
    End Sub

    ''' <summary>
    ''' Opens a phrase window modally, with this form as its Owner.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim frm As New frmPhraseAll2 With {.Owner = Me}

        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Lets the user pick a row from TBA029 and copies its second part into the edit box.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Dim SelectsSN As String = ""

        Dim mySQL As String = " select A01,C01 from TBA029 order by 1"

        Dim frm As New frmPosEmp
        If frm.gHelp(SelectsSN, mySQL, "摘要 快速選取", False) Then
            If SelectsSN.Trim <> "" Then
                ' The pick is expected as "A01|_|C01"; only a value with exactly two parts fills
                ' txtkeyin, and anything else is ignored.
                Dim myArr = Split(SelectsSN, "|_|")
                If myArr.Length = 2 Then
                    txtkeyin.Text = myArr(1)
                End If
            End If
        End If
    End Sub
End Class
