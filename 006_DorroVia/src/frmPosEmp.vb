''' <summary>
''' Shows a modal picker of up to 32 buttons per page, filled from the rows of a SQL query, and
''' hands back the chosen row. gHelp stores the query and display options, then calls ShowDialog.
''' The Load handler runs the query into tb1 and fills page 1, and the page buttons refill a01 to
''' a32 from tb1 for other pages. A choice button puts its Tag into strReturn and sets lReturn
''' before hiding the form, which ends ShowDialog so gHelp can copy the result out. Each Tag joins
''' the row's first two or three columns with "|_|".
''' </summary>
Public Class frmPosEmp
    Private pub1 As New Pub
    Private msg1 As String
    Private STATE As String

    Private tb As DataTable
    Private tb1 As DataTable = New DataTable

    Dim flg As Boolean = False

    Dim lReturn As Boolean
    Dim strReturn As String


    Dim MsgBox1 As New frmMsgBox


    Dim Sqlstring As String = ""

    ''' <summary>
    ''' Returns True only when a captioned choice button with a non-empty Tag was clicked; otherwise
    ''' strTemp is left untouched. Sqlstring and showid must be set before ShowDialog, because the
    ''' Load handler reads them to fill the buttons.
    ''' </summary>
    Public Function gHelp(ByRef strTemp As String, ByVal strSQL As String, ByVal strTit As String, Optional show_id As Boolean = True) As Boolean
        lReturn = False
        Try
            ' The bracketed form name is put before the caption only when titletype is true.
            Text = IIf(titletype, "[" & Name & "]", "") & strTit
            Sqlstring = strSQL
            showid = show_id
            ' Blocks until the form is hidden, either by a choice button or by Button5.
            ShowDialog()
            If lReturn = True Then
                strTemp = strReturn
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' Runs on every exit path, including after an exception, so the query rows are dropped
            ' once the dialog closes.
            tb1.Rows.Clear()
            tb1.Dispose()
        End Try
        Return lReturn
    End Function


    Private Sub frmPosEmp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()

        If PubleTest Then Me.WindowState = FormWindowState.Maximized

        SetFontSize(Me)

        flg = True

        If tb IsNot Nothing Then
            tb.Rows.Clear()
        End If

        If tb1 IsNot Nothing Then
            tb1.Rows.Clear()
        End If

        ' Order matters: captions are blanked first, showbutton11 writes page 1, and only then
        ' does clrtable2 hide the buttons still blank and size the form.
        clrtable1()
        showbutton11()
        clrtable2()

        ms_ttf(Me, "微軟正黑體")
    End Sub
    Dim showid As Boolean = False

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Hiding without touching lReturn makes gHelp return False.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Blanks the Text of every direct child button whose Name starts with lowercase "a". Tags are
    ''' kept, so a01_Click relies on an empty Text to ignore stale buttons. Buttons inside
    ''' containers are not reached by this loop.
    ''' </summary>
    Private Sub clrtable1()
        For Each a As Control In Me.Controls
            If TypeOf a Is Button Then
                If a.Name.Substring(0, 1) = "a" Then
                    a.Text = ""
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Shows only the "a" buttons that carry text, then sizes the form from a base height of 760.
    ''' </summary>
    Private Sub clrtable2()
        For Each a As Control In Me.Controls
            If TypeOf a Is Button Then
                If a.Name.Substring(0, 1) = "a" Then
                    If a.Text = "" Then
                        a.Visible = False
                    Else
                        a.Visible = True
                    End If
                End If
            End If
        Next

        If Me.Owner IsNot Nothing Then
            If Me.Owner.Name = "frmDailySalePOSEZ" Then Me.Top = 0
        End If
        Me.Height = 760
        ' Each of a29, a25, a21 and a17 that is empty removes its own height. For example, a page
        ' of 20 rows fills a01 to a20, leaving a21, a25 and a29 empty, so the form shrinks by
        ' three button heights.
        If a29.Text = "" Then Me.Height -= a29.Height
        If a25.Text = "" Then Me.Height -= a25.Height
        If a21.Text = "" Then Me.Height -= a21.Height
        If a17.Text = "" Then Me.Height -= a17.Height

    End Sub
    ''' <summary>
    ''' Fills tb1 from Sqlstring without clearing it first, then fills page 1 the same way as
    ''' showbutton11.
    ''' </summary>
    Private Sub showbutton1()

        lblPg.Text = "1"

        AdoConn1.objCmd.CommandText = Sqlstring

        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd

        AdoConn1.objAdapt.Fill(tb1)

        If tb1.Rows.Count > 0 Then
            For i = 1 To 32
                Dim ix = (Convert.ToInt32(lblPg.Text) - 1) * 32 + i - 1
                If ix <= tb1.Rows.Count - 1 Then
                    Dim stitle, sno As String

                    If showid Then
                        stitle = tb1.Rows(ix).Item(1).ToString.Trim & strNewLine & "[" & tb1.Rows(ix).Item(0).ToString.Trim & "]"
                    Else
                        stitle = tb1.Rows(ix).Item(1).ToString.Trim
                    End If
                    If tb1.Columns.Count = 3 Then
                        sno = tb1.Rows(ix).Item(0).ToString.Trim & "|_|" & tb1.Rows(ix).Item(1).ToString.Trim & "|_|" & tb1.Rows(ix).Item(2).ToString.Trim
                    Else
                        sno = tb1.Rows(ix).Item(0).ToString.Trim & "|_|" & tb1.Rows(ix).Item(1).ToString.Trim
                    End If

                    Call load_table1(stitle, sno, i)
                End If
            Next
            lblCount.Text = CInt(tb1.Rows.Count / 32 + 0.5)
        Else
            lblCount.Text = "0"
            lblPg.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Reloads tb1 from Sqlstring and shows page 1. Any failure is reported through MsgBox1 instead
    ''' of being raised, and the buttons keep whatever they held before.
    ''' </summary>
    Private Sub showbutton11()

        lblPg.Text = "1"


        Try
            tb1.Rows.Clear()
            ' Columns are cleared as well, so that Columns.Count matches the current query; the
            ' three-column check below depends on it.
            tb1.Columns.Clear()

            AdoConn1.objCmd.CommandText = Sqlstring

            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd

            AdoConn1.objAdapt.Fill(tb1)


            If tb1.Rows.Count > 0 Then
                For i = 1 To 32
                    ' Row index for slot i on the current page. For example, page 2, slot 1 gives
                    ' (2-1)*32+1-1 = 32, which is the 33rd row.
                    Dim ix = (Convert.ToInt32(lblPg.Text) - 1) * 32 + i - 1
                    If ix <= tb1.Rows.Count - 1 Then
                        Dim stitle, sno As String
                        ' With showid set, the caption is column 1 with column 0 in brackets on a
                        ' second line; otherwise the caption is only column 1.
                        If showid Then
                            stitle = tb1.Rows(ix).Item(1).ToString.Trim & strNewLine & "[" & tb1.Rows(ix).Item(0).ToString.Trim & "]"
                        Else
                            stitle = tb1.Rows(ix).Item(1).ToString.Trim
                        End If
                        ' A three-column result adds column 2 to the Tag. Any other column count
                        ' uses only columns 0 and 1, so the query needs at least two columns.
                        If tb1.Columns.Count = 3 Then
                            sno = tb1.Rows(ix).Item(0).ToString.Trim & "|_|" & tb1.Rows(ix).Item(1).ToString.Trim & "|_|" & tb1.Rows(ix).Item(2).ToString.Trim
                        Else
                            sno = tb1.Rows(ix).Item(0).ToString.Trim & "|_|" & tb1.Rows(ix).Item(1).ToString.Trim
                        End If

                        Call load_table1(stitle, sno, i)
                    End If
                Next
                ' The exact-multiple case is split off because CInt rounds half to even: 32 rows
                ' would give 1 + 0.5 = 1.5, which rounds to 2 pages. Otherwise, 40 rows give 1.25
                ' + 0.5 = 1.75, which rounds to 2.
                If tb1.Rows.Count Mod 32 = 0 Then
                    lblCount.Text = CInt(tb1.Rows.Count / 32)
                Else
                    lblCount.Text = CInt(tb1.Rows.Count / 32 + 0.5)
                End If

            Else
                ' Page 0 marks an empty result, and the page-up handler refuses to move from it.
                lblCount.Text = "0"
                lblPg.Text = "0"
            End If
        Catch ex As Exception
            MsgBox1.funMsgbox(Err.Description, "Ok", "", "", "", True, False)

        End Try

    End Sub


    ''' <summary>
    ''' Writes the caption and Tag into whichever button a01 to a32 is chosen by the slot number
    ''' strc1. A value outside 1 to 32 changes nothing.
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
            Case 17
                a17.Text = strc
                a17.Tag = sno.ToString
            Case 18
                a18.Text = strc
                a18.Tag = sno.ToString
            Case 19
                a19.Text = strc
                a19.Tag = sno.ToString
            Case 20
                a20.Text = strc
                a20.Tag = sno.ToString
            Case 21
                a21.Text = strc
                a21.Tag = sno.ToString
            Case 22
                a22.Text = strc
                a22.Tag = sno.ToString
            Case 23
                a23.Text = strc
                a23.Tag = sno.ToString
            Case 24
                a24.Text = strc
                a24.Tag = sno.ToString
            Case 25
                a25.Text = strc
                a25.Tag = sno.ToString
            Case 26
                a26.Text = strc
                a26.Tag = sno.ToString
            Case 27
                a27.Text = strc
                a27.Tag = sno.ToString
            Case 28
                a28.Text = strc
                a28.Tag = sno.ToString
            Case 29
                a29.Text = strc
                a29.Tag = sno.ToString
            Case 30
                a30.Text = strc
                a30.Tag = sno.ToString
            Case 31
                a31.Text = strc
                a31.Tag = sno.ToString
            Case 32
                a32.Text = strc
                a32.Tag = sno.ToString
        End Select

    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click, BtnPgU.Click
        ' Stops on the first page and on the empty-result marker 0.
        If lblPg.Text = "1" Or lblPg.Text = "0" Then Exit Sub


        lblPg.Text = (Convert.ToInt32(lblPg.Text) - 1).ToString

        ' Clears old captions so that slots past the end of the page stay blank and are then
        ' hidden by clrtable2.
        Call clrtable1()

        If tb1.Rows.Count > 0 Then

            For i = 1 To 32
                Dim ix = (Convert.ToInt32(lblPg.Text) - 1) * 32 + i - 1
                If ix <= tb1.Rows.Count - 1 Then
                    Dim stitle, sno As String
                    If showid Then
                        stitle = tb1.Rows(ix).Item(1).ToString.Trim & strNewLine & "[" & tb1.Rows(ix).Item(0).ToString.Trim & "]"
                    Else
                        stitle = tb1.Rows(ix).Item(1).ToString.Trim
                    End If

                    If tb1.Columns.Count = 3 Then
                        sno = tb1.Rows(ix).Item(0).ToString.Trim & "|_|" & tb1.Rows(ix).Item(1).ToString.Trim & "|_|" & tb1.Rows(ix).Item(2).ToString.Trim
                    Else
                        sno = tb1.Rows(ix).Item(0).ToString.Trim & "|_|" & tb1.Rows(ix).Item(1).ToString.Trim
                    End If
                    Call load_table1(stitle, sno, i)

                End If
            Next
        End If

        Call clrtable2()

    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPgD.Click
        ' Moving forward is allowed only while slot 16 is filled and visible, so a page with fewer
        ' than 16 rows is treated as the last one.
        If a16.Text = "" Or a16.Visible = False Then Exit Sub

        lblPg.Text = (Convert.ToInt32(lblPg.Text) + 1).ToString

        Call clrtable1()

        If tb1.Rows.Count > 0 Then

            For i = 1 To 32
                Dim ix = (Convert.ToInt32(lblPg.Text) - 1) * 32 + i - 1
                If ix <= tb1.Rows.Count - 1 Then
                    Dim stitle, sno As String
                    If showid Then
                        stitle = tb1.Rows(ix).Item(1).ToString.Trim & strNewLine & "[" & tb1.Rows(ix).Item(0).ToString.Trim & "]"
                    Else
                        stitle = tb1.Rows(ix).Item(1).ToString.Trim
                    End If
                    If tb1.Columns.Count = 3 Then
                        sno = tb1.Rows(ix).Item(0).ToString.Trim & "|_|" & tb1.Rows(ix).Item(1).ToString.Trim & "|_|" & tb1.Rows(ix).Item(2).ToString.Trim
                    Else
                        sno = tb1.Rows(ix).Item(0).ToString.Trim & "|_|" & tb1.Rows(ix).Item(1).ToString.Trim
                    End If
                    Call load_table1(stitle, sno, i)
                End If
            Next
        End If

        ' If the new page turned out empty, page-up restores the previous page and its layout. For
        ' example, with 20 rows, page 2 starts at index 32 and fills no slot, so the handler
        ' returns to page 1.
        If a01.Text = "" Then Button16_Click(BtnPgU, System.EventArgs.Empty)

        Call clrtable2()

    End Sub

    ''' <summary>
    ''' Shared by all 32 choice buttons. A click on a blank button does nothing. A captioned button
    ''' closes the dialog, but counts as a choice only when its Tag is non-empty.
    ''' </summary>
    Private Sub a01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles a01.Click, a02.Click, a03.Click, a04.Click, a05.Click, a06.Click, a07.Click, a08.Click, a09.Click, a10.Click, a11.Click, a12.Click, a13.Click,
                                                                                              a14.Click, a15.Click, a16.Click, a17.Click, a18.Click, a19.Click, a20.Click, a21.Click, a22.Click, a23.Click, a24.Click, a25.Click, a26.Click, a27.Click, a28.Click,
                                                                                              a29.Click, a30.Click, a31.Click, a32.Click
        Dim sno(2) As String
        Dim vCat As Button

        vCat = CType(sender, Button)
        If vCat.Text <> "" Then
            If vCat.Tag <> "" Then
                strReturn = vCat.Tag
                lReturn = True
            End If
            Me.Hide()
        End If

    End Sub

End Class
