' Maintains item records from table TBA011 in a single form that switches between browsing and
' editing. subShowData looks up one row by key, taken from the current myRS record or from a key
' passed in, fills the controls and loads a matching image file. cmdAdd, cmdEdit and cmdCancel set
' myDataFlag (1 for add, 2 for edit, 0 for browse), then switch the toolbar through SetButtons2
' and lock or unlock the inputs. ChackDataDelete checks whether order, sales or return rows still
' use the key. ITEMCodeAdd and SaleCodeAdd look up keys and put the found rows at the top of mydt2
' and mydt3. Every query runs through the shared AdoConn1 command and adapter.
Partial Public Class frmItemGroup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows nothing when the binding source is empty and no key is given. A non-empty strA01 takes
    ''' priority over the current myRS record, so a key can be shown even when myRS is empty.
    ''' </summary>
    Public Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True, Optional ByVal strA01 As String = "")
        Dim dtToShow As New DataTable
        Dim strSql As String

        If myRS.Count <= 0 And strA01 = "" Then
            TxtA01.Text = ""
            TxtC01.Text = ""
            ComboC04.SelectedIndex = -1
            ComboC07.SelectedIndex = -1
            TxtC07.Text = ""
            TxtC09.Text = "0"
            TxtC30.Text = ""
            txtC38.Text = ""
            txtC39.Text = ""
            CheckC27.Checked = False
            TxtC52.Text = ""
            TxtC53.Text = ""
            TxtHttp.Text = ""
            PictureBox1.Image = Nothing
            txtPhoto.Text = ""
        Else
            strSql = " select a.* from TBA011 a where a.A01={0}"

            If strA01 = "" Then
                strSql = String.Format(strSql, SqlInsert(myRS.Current("A01"), False))
            Else
                strSql = String.Format(strSql, SqlInsert(strA01, False))
            End If

            ' Each call fills a new DataTable, so rows from an earlier query never mix with this
            ' one.
            AdoConn1.objCmd.CommandText = strSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dtToShow)

            ' A key with no matching row clears the controls the same way as the empty case, so
            ' stale values from the last record are not left on screen.
            If dtToShow.Rows.Count <= 0 Then
                TxtA01.Text = ""
                TxtC01.Text = ""
                ComboC04.SelectedIndex = -1
                ComboC07.SelectedIndex = -1
                TxtC07.Text = ""
                TxtC09.Text = "0"
                CheckC27.Checked = False
                TxtC30.Text = ""
                txtC38.Text = ""
                txtC39.Text = ""
                TxtC52.Text = ""
                TxtC53.Text = ""
                PictureBox1.Image = Nothing
                txtPhoto.Text = ""
            Else
                TxtA01.Text = Trim(dtToShow.Rows(0)("A01") & "")
                TxtC01.Text = Trim(dtToShow.Rows(0)("C01") & "")
                ComboC04.SelectedValue = dtToShow.Rows(0)("C04") & ""
                ' C07 goes to both the combo and the text box, so either one shows it even when
                ' the combo has no matching value.
                ComboC07.SelectedValue = dtToShow.Rows(0)("C07") & ""
                TxtC07.Text = Trim(dtToShow.Rows(0)("C07") & "")
                TxtC09.Text = FormatRound(dtToShow.Rows(0)("C09") & "", False, False)
                ' Only an exact "Y" after trimming ticks the box; NULL, becoming "" through the
                ' concatenation, or any other value leaves it clear.
                If Trim(dtToShow.Rows(0)("C27") & "") = "Y" Then
                    CheckC27.Checked = True
                Else
                    CheckC27.Checked = False
                End If
                TxtC30.Text = Trim(dtToShow.Rows(0)("C30") & "")
                txtC38.Text = Trim(dtToShow.Rows(0)("C38") & "")
                txtC39.Text = Trim(dtToShow.Rows(0)("C39") & "")
                TxtC52.Text = Trim(dtToShow.Rows(0)("C52") & "")
                TxtC53.Text = Trim(dtToShow.Rows(0)("C53") & "")

                ' The image path is the Image folder plus "Item" plus the key, with no separator
                ' or extension: a key A100 gives Apppath & "\Image\ItemA100".
                If My.Computer.FileSystem.FileExists(Apppath & "\Image\Item" & TxtA01.Text.Trim()) Then
                    Try
                        Dim str1 As String = Apppath & "\Image\Item" & Trim(TxtA01.Text)
                        Dim b() As Byte = My.Computer.FileSystem.ReadAllBytes(str1)
                        Dim ms As New IO.MemoryStream(b)
                        PictureBox1.Image = Image.FromStream(ms)

                        ' txtPhoto is set only after the image decodes, so an unreadable file
                        ' blanks the picture but leaves txtPhoto as it was.
                        txtPhoto.Text = Apppath & "\Image\Item" & Trim(TxtA01.Text)
                    Catch ex As Exception
                        PictureBox1.Image = Nothing
                    End Try
                Else
                    PictureBox1.Image = Nothing
                    txtPhoto.Text = ""
                End If
            End If

            ' Called after every lookup, whether or not a row was found, but not in the empty
            ' branch above.
            show_picurl("")
        End If

        ' The link is usable only when a key is on screen, including a key shown by cmdAdd before
        ' it is saved.
        If TxtA01.Text.Trim = "" Then
            LinkLabelitemid.Enabled = False
        Else
            LinkLabelitemid.Enabled = True
        End If

        If OpBoolShowGrid Then Call ShowGrid()
    End Sub
    ''' <summary>
    ''' bVal True means browse mode: navigation, add, edit and delete show, and cancel and update
    ''' hide; False reverses this. CSelect and Cquest show only when their flag is passed and bVal
    ''' is True, so the (False, True) call from cmdAdd and cmdEdit still hides Cquest.
    ''' </summary>
    Private Sub SetButtons2(ByVal bVal As Boolean, Optional ByVal WithQuest As Boolean = False, Optional ByVal WithSelect As Boolean = False, Optional ByVal WithReport As Boolean = False)
        cmdFirst.Enabled = bVal
        cmdPrevious.Enabled = bVal
        cmdNext.Enabled = bVal
        cmdLast.Enabled = bVal
        cmdAdd.Visible = bVal
        cmdEdit.Visible = bVal
        cmdCancel.Visible = Not bVal
        cmdUpdate.Visible = Not bVal
        cmdDelete.Visible = bVal
        ToolImage.Visible = bVal
        cmdHelp.Visible = bVal
        If WithSelect Then
            CSelect.Visible = bVal
        Else
            CSelect.Visible = False
        End If
        If WithQuest Then
            Cquest.Visible = bVal
        Else
            Cquest.Visible = False
        End If
        cmdClose.Visible = bVal
        cmdInput.Visible = bVal
    End Sub
    ''' <summary>
    ''' Returns the first message found, checking orders, then sales, then returns, or "" when none
    ''' matches. On MSSQL the three lookups go as one UNION ALL query. Other databases run them one
    ''' at a time and stop at the first non-empty result.
    ''' </summary>
    Private Function ChackDataDelete(Optional ByVal cFlag As String = "") As String
        Dim strSql, msg As String


        If PubDBType = "MSSQL" Then
            strSql = " Select Top 1 '錯誤!!此資料已產生「訂單」,無法刪除,修改。' From TBB011LGR where C01={0}"
            strSql &= " union all"
            strSql &= " Select Top 1 '錯誤!!此資料已產生「銷售」,無法刪除,修改。' From TBB011GR where C01={0}"
            strSql &= " union all"
            strSql &= " Select Top 1 '錯誤!!此資料已產生「退貨」,無法刪除,修改。' From TBB011RGR where C01={0}"

            strSql = String.Format(strSql, SqlInsert(TxtA01.Text, False))
            msg = Fun_GetData(AdoConn1, strSql, False)

            If msg.Trim <> "" Then
                Return msg
            End If
        Else
            strSql = " Select Top 1 '錯誤!!此資料已產生「訂單」,無法刪除,修改。' From TBB011LGR where C01={0}"
            strSql = String.Format(strSql, SqlInsert(TxtA01.Text, False))
            msg = Fun_GetData(AdoConn1, strSql, False)

            If msg.Trim = "" Then
                strSql = " Select Top 1 '錯誤!!此資料已產生「銷售」,無法刪除,修改。' From TBB011GR where C01={0}"
                strSql = String.Format(strSql, SqlInsert(TxtA01.Text, False))
                msg = Fun_GetData(AdoConn1, strSql, False)
            End If

            If msg.Trim = "" Then
                strSql = " Select Top 1 '錯誤!!此資料已產生「退貨」,無法刪除,修改。' From TBB011RGR where C01={0}"
                strSql = String.Format(strSql, SqlInsert(TxtA01.Text, False))
                msg = Fun_GetData(AdoConn1, strSql, False)
            End If

            If msg.Trim <> "" Then
                Return msg
            End If
        End If

        Return ""
    End Function
    ''' <summary>
    ''' Every non-blank key found in TBA011 becomes a new mydt2 row with quantity 1 and all three
    ''' price columns taken from C09. Each row goes in at index 0, so keys {A, B} end up with B
    ''' above A.
    ''' </summary>
    Private Sub ITEMCodeAdd(ByRef aRet() As String)
        Dim strSql As String
        Dim P1 As Int32
        Dim dt2 As New DataTable

        For P1 = 0 To UBound(aRet)
            If aRet(P1).Trim <> "" Then
                strSql = " Select A01,C01,C09 From TBA011 "
                strSql &= " Where A01=" & SqlInsert(aRet(P1), False)
                AdoConn1.objCmd.CommandText = strSql
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(dt2)

                If dt2.Rows.Count > 0 Then
                    Dim R2 As DataRow = mydt2.NewRow

                    R2("G1D") = "DL"
                    R2("C01") = dt2.Rows(0).Item("A01")
                    R2("C01Name") = dt2.Rows(0).Item("C01")
                    R2("C02") = 1
                    R2("C03") = dt2.Rows(0).Item("C09")
                    R2("C04") = dt2.Rows(0).Item("C09")
                    R2("BC09") = dt2.Rows(0).Item("C09")

                    mydt2.Rows.InsertAt(R2, 0)

                    ' Sets the image on grid row 0, expecting it to be the row just inserted into
                    ' mydt2; a missing file gets the NotImages resource instead.
                    If PubItemImageShow Then
                        Dim Photo = Apppath & "\Image\Item" & mydt2.Rows(0).Item("C01")
                        If My.Computer.FileSystem.FileExists(Photo) Then
                            Dim b() As Byte = My.Computer.FileSystem.ReadAllBytes(Photo)
                            Dim ms As New IO.MemoryStream(b)
                            DataGridView1.Rows(0).Cells(1).Value = Image.FromStream(ms)
                        Else
                            DataGridView1.Rows(0).Cells(1).Value = My.Resources.NotImages
                        End If
                    End If


                End If
                ' Cleared each pass so Rows(0) always belongs to the current key.
                dt2.Clear()
            End If

        Next


        dt2.Dispose()
    End Sub
    ''' <summary>
    ''' Follows the same pattern as ITEMCodeAdd but reads TBA015 into mydt3. Nothing entries are
    ''' skipped here, and the price columns come from C02, aliased as EC02.
    ''' </summary>
    Public Sub SaleCodeAdd(ByRef aRet() As String)
        Dim strSql As String = ""
        Dim P1 As Int32
        Dim dt2 As New DataTable

        For P1 = 0 To UBound(aRet)
            If Not aRet(P1) Is Nothing AndAlso aRet(P1).Trim <> "" Then
                strSql = " select A01,C01,C02 as EC02,C02 From TBA015 Where A01=" & SqlInsert(aRet(P1), False) & ""
                AdoConn1.objCmd.CommandText = strSql
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(dt2)

                If dt2.Rows.Count > 0 Then
                    Dim R3 As DataRow = mydt3.NewRow
                    R3("G2D") = "DL"
                    R3("C01") = dt2.Rows(0).Item("A01")
                    R3("C01Name") = dt2.Rows(0).Item("C01")
                    R3("C02") = "1"
                    R3("C03") = dt2.Rows(0).Item("EC02")
                    R3("C04") = dt2.Rows(0).Item("EC02")
                    R3("BC02") = dt2.Rows(0).Item("EC02")

                    mydt3.Rows.InsertAt(R3, 0)
                End If
                dt2.Clear()
            End If

        Next

        dt2.Dispose()
    End Sub
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            ' When PuC15 is "A", the key box gets the fw value instead of being left blank for the
            ' user to type.
            If PuC15 = "A" Then
                TxtA01.Text = fw("自動編碼[無上限]")
            Else
                TxtA01.Text = ""
            End If
            TxtC01.Text = ""
            If ComboC04.Items.Count > 0 Then
                ComboC04.SelectedIndex = 0
            Else
                ComboC04.SelectedIndex = -1
            End If
            ComboC07.SelectedIndex = -1
            TxtC09.Text = "0"
            TxtC30.Text = ""
            txtC38.Text = ""
            txtC39.Text = ""
            TxtC52.Text = Cdays()
            ' The end date is one calendar month after the start date from Cdays(), written as
            ' yyyy/MM/dd with the invariant culture. DateAdd moves a month-end start date to the
            ' last day of a shorter next month.
            TxtC53.Text = DateAdd(DateInterval.Month, 1, CDate(Cdays())).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
            CheckC27.Checked = False
            PictureBox1.Image = Nothing
            txtPhoto.Text = ""
            TxtHttp.Text = ""

            ' Add mode; any exception below sets the flag back to 0 so the form does not stay half
            ' in add mode.
            myDataFlag = 1

            ShowGrid()

            Call UnLocks()

            Call SetButtons2(False, True)
        Catch ex As Exception
            myDataFlag = 0
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Editing needs a current record. The key is read again from TBA011 first, so a row removed
    ''' from the database stops the edit before any control is unlocked.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim strSql As String
        Dim P1 As Int16 = -1, P2 As Int16
        Dim dt2 As New DataTable

        If myRS.Count <= 0 Then Exit Sub

        Try
            ' Finds the mydt1 row for the key through its primary key, so mydt1 must have one on
            ' A01.
            P1 = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {TxtA01.Text}))

            strSql = " Select A01 from TBA011 where A01=" & SqlInsert(TxtA01.Text, False)

            AdoConn1.objCmd.CommandText = strSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt2)

            If dt2.Rows.Count <= 0 Then
                Err.Description = "錯誤!!資料異常!!"
                ' Err.Raise sends control to the Catch with the Description set above, so ShowMsg
                ' shows that message and myDataFlag goes back to 0.
                Err.Raise(1)
            Else
                ' Copies values by column position into the mydt1 row; only A01 is selected, so
                ' only column 0 is written.
                For P2 = 0 To dt2.Columns.Count - 1
                    mydt1.Rows(P1).Item(P2) = dt2.Rows(0).Item(P2)
                Next

                myRS.DataSource = mydt1
                ' Rebinding after the change lets myRS.Current, which subShowData reads, show the
                ' refreshed row.
                myRS.ResetBindings(False)
            End If

            Call subShowData()

            ' Edit mode is set only after the reload succeeds.
            myDataFlag = 2

            Call UnLocks()

            Call SetButtons2(False, True)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            myDataFlag = 0
        Finally
            dt2.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Returns to browse mode and reloads the current record from the database, so unsaved changes
    ''' in the controls are lost before the inputs are locked again.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            myDataFlag = 0

            Call SetButtons2(True, True)

            Call subShowData()

            Call Locks()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

End Class
