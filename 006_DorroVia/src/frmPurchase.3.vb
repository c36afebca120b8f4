' Supplies the purchase form's edit guard, link and button handlers, unit conversion and photo
' helpers. ChackDataDelete queries the database for the order number in TxtA01 and returns the
' first blocking message, or an empty string when the order may be changed. Several handlers open
' child forms owned by this form. Some of them then refill mydt1 with mycnStr, rebind myRS and
' move back to the same A01/A02 record before calling subShowData. Detail lines live in mydt2,
' read partly by fixed column positions and partly by column name, while the photo helpers share
' objPicBox and per-order paths under Apppath and act only when PuC772 is "A".
Partial Public Class frmPurchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Positions of the C04 and C05 detail columns in mydt2. cmdZero_Click and both unit conversion
    ''' routines index rows by these numbers, so they must match the table's column order.
    ''' </summary>
    Private Const ColC04 As Integer = 10
    Private Const ColC05 As Integer = 11

    ''' <summary>
    ''' Returns a user message naming why the current order cannot be edited, or "" when every check
    ''' passes, and stops at the first hit. byDEL is not read here. The order of the checks decides
    ''' which message wins when several apply, and that order differs between the two database
    ''' branches.
    ''' </summary>
    Private Function ChackDataDelete(Optional ByVal byDEL As Boolean = False) As String
        Dim strSQL As String, strNote As String, dt As New DataTable, mydt1 As New DataTable

        strNote = ""

        ' The MSSQL branch builds one SELECT from Top 1 scalar subqueries, so it returns a single
        ' row even when nothing matches. A missing match comes back as NULL, which & "" turns into
        ' an empty string before Trim.
        If PubDBType = "MSSQL" Then
            Dim sbSql As New Text.StringBuilder
            sbSql.Clear()
            strSQL = " (select Top 1 A01 From TBB022 where A01="
            strSQL &= SqlInsert(TxtA01.Text, False)
            strSQL &= ""
            strSQL &= " and A02='A'"
            strSQL &= " and C06<>'') as TBB022A01"
            sbSql.AppendLine(strSQL & ",")
            strSQL = " (select Top 1 C20 From TBB022 where A01="
            strSQL &= SqlInsert(TxtA01.Text, False)
            strSQL &= ""
            strSQL &= " and A02='A' ) as TBB022C20"
            sbSql.AppendLine(strSQL & ",")

            strSQL = " (select Top 1 C25 From TBB022 where A01="
            strSQL &= SqlInsert(TxtA01.Text, False)
            strSQL &= ""
            strSQL &= " and A02='A') as TBB022C25"
            sbSql.AppendLine(strSQL & ",")

            strSQL = " (select Top 1 A01 From TBB015 where C08="
            strSQL &= SqlInsert(TxtA01.Text, False)
            strSQL &= ""
            strSQL &= " and A02='A') as TBB015A01"
            sbSql.AppendLine(strSQL & ",")

            strSQL = " (select Top 1 A01 From TBB023 where A01="
            strSQL &= SqlInsert(TxtA01.Text, False)
            strSQL &= ""
            strSQL &= " and A02='A'"
            strSQL &= " and C06<>0) as TBB023A01"
            sbSql.AppendLine(strSQL & ",")

            strSQL = " (select Top 1 A01 From TBB023 where A01="
            strSQL &= SqlInsert(TxtA01.Text, False)
            strSQL &= ""
            strSQL &= " and A02='A'"
            strSQL &= " and C08<>'') as TBB023C08"
            sbSql.AppendLine(strSQL)

            ' Prefixing "Select " gives a query of the form Select (select Top 1 A01 ...) as
            ' TBB022A01, ... as TBB023C08. Each alias is then read back by name below.
            AdoConn1.objCmd.CommandText = "Select " & sbSql.ToString
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            ' The tests run in this order: C06 set (closed), C20 set (foreign), a TBB015 row, a
            ' TBB023 row with nonzero C06, then C25.
            If Trim(mydt1.Rows(0).Item("TBB022A01") & "") <> "" Then
                Return ("錯誤!!採購單已結案,無法變更.")
            ElseIf Trim(mydt1.Rows(0).Item("TBB022C20") & "") <> "" Then
                Return ("錯誤!!國外採購單,無法變更與刪除")
            ElseIf Trim(mydt1.Rows(0).Item("TBB015A01") & "") <> "" Then
                Return ("錯誤!!採購單已開始進貨,無法變更." & vbCrLf & _
                        "若需異動，請先刪除進貨單:" & Trim(mydt1.Rows(0).Item("TBB015A01") & ""))
            ElseIf Trim(mydt1.Rows(0).Item("TBB023A01") & "") <> "" Then
                Return ("錯誤!!採購單已開始進貨,無法變更.")
            ElseIf Fun_App.CDBL_X(mydt1.Rows(0).Item("TBB022C25") & "") > 0 Then     '帳款已完成付款
                Dim strMsg As String = ""
                If Not CheckCloseDate(ComboC09.SelectedValue & "", TxtC01.Text, strMsg, "") Then
                    Return (strMsg)
                End If
            End If
            ' Clear and Reset drop both the rows and the alias columns, so the next Fill builds a
            ' fresh table with just A01.
            mydt1.Clear()
            mydt1.Reset()
            strSQL = " select A01 from TBB014Dep "
            strSQL &= String.Format(" where C01={0}",
                 SqlInsert(TxtA01.Text, False))
            AdoConn1.objCmd.CommandText = strSQL
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            ' Any TBB014Dep row whose C01 is this order blocks the edit. The first row's A01 is
            ' quoted so the user knows which document to delete first.
            If mydt1.Rows.Count > 0 Then
                Return ("錯誤!!採購單訂金，進貨單已使用." & vbCrLf2 & _
                         "若需異動，請先刪除進貨單:" & mydt1.Rows(0).Item("A01") & "")
            End If
            ' Looks for a TBB101AP entry with C04 equal to the deposit out-code and C01 equal to
            ' this order. Fun_GetData returns its A01 as text, and any non-blank value is named in
            ' the message.
            strSQL = " select A01 from TBB101AP "
            strSQL &= " where C04='" & AdoConn1.puAllPay_OutCode_採購訂金 & "'"
            strSQL &= " and C01=" & SqlInsert(TxtA01.Text, False)
            strNote = Fun_GetData(AdoConn1, strSQL, False)
            If strNote.Trim <> "" Then
                Return ("錯誤!!此張單據已使用「付款作業」，無法編輯，修改，刪除。" & vbCrLf2 & _
                        "如需異動請點擊連結﹕訂金已付款" & vbCrLf2 & _
                        "將該單據﹕" & Trim(strNote & "") & " 刪除。")
            End If
        Else
            ' This branch sends each check as a separate query through Fun_GetData. It tests
            ' TBB015 before C20, so an order that is both foreign and already received gets the
            ' receipt message here but the foreign message on MSSQL.
            strSQL = " select A01 From TBB022 where A01="
            strSQL &= SqlInsert(TxtA01.Text, False)
            strSQL &= ""
            strSQL &= " and A02='A'"
            strSQL &= " and C06<>''"
            If Trim(Fun_GetData(AdoConn1, strSQL, False)) <> "" Then
                Return ("錯誤!!採購單已結案,無法變更.")
            End If
            strSQL = " select A01 From TBB015 where C08="
            strSQL &= SqlInsert(TxtA01.Text, False)
            strSQL &= ""
            strSQL &= " and A02='A'"
            strNote = Fun_GetData(AdoConn1, strSQL, False)
            If Trim(strNote) <> "" Then
                Return ("錯誤!!採購單已開始進貨,無法變更." & strNewLine2 & _
                        "若需異動，請先刪除進貨單:" & strNote)
            End If
            strSQL = " select C20 From TBB022 where A01="
            strSQL &= SqlInsert(TxtA01.Text, False)
            strSQL &= ""
            strSQL &= " and A02='A'"
            If Trim(Fun_GetData(AdoConn1, strSQL, False)) <> "" Then
                Return ("錯誤!!國外採購單,無法變更與刪除")
            End If
            strSQL = " select A01 From TBB023 where A01="
            strSQL &= SqlInsert(TxtA01.Text, False)
            strSQL &= ""
            strSQL &= " and A02='A'"
            strSQL &= " and C06<>0"
            If Trim(Fun_GetData(AdoConn1, strSQL, False)) <> "" Then
                Return ("錯誤!!採購單已開始進貨,無法變更.")
            End If
            strSQL = " select C25 From TBB022 where A01="
            strSQL &= SqlInsert(TxtA01.Text, False)
            strSQL &= ""
            strSQL &= " and A02='A'"
            If Fun_App.CDBL_X(Fun_GetData(AdoConn1, strSQL, False)) > 0 Then '帳款已完成付款
                Dim strMsg As String = ""
                If Not CheckCloseDate(ComboC09.SelectedValue & "", TxtC01.Text, strMsg, "") Then
                    Return (strMsg)
                End If
            End If
            mydt1.Clear()
            mydt1.Reset()
            strSQL = " select A01 from TBB014Dep "
            strSQL &= String.Format(" where C01={0}",
                                         SqlInsert(TxtA01.Text, False))
            AdoConn1.objCmd.CommandText = strSQL
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            If mydt1.Rows.Count > 0 Then
                Return ("錯誤!!採購單訂金，進貨單已使用." & vbCrLf2 & _
                         "若需異動，請先刪除進貨單:" & mydt1.Rows(0).Item("A01") & "")
            End If
            ' The final two guards, TBB014Dep and TBB101AP, match the MSSQL branch exactly.
            strSQL = " select A01 from TBB101AP where C04='" & AdoConn1.puAllPay_OutCode_採購訂金 & "' and C01=" & SqlInsert(TxtA01.Text, False)
            strNote = Fun_GetData(AdoConn1, strSQL, False)
            If strNote.Trim <> "" Then
                Return ("錯誤!!此張單據已使用「付款作業」，無法編輯，修改，刪除。" & vbCrLf2 & _
                        "如需異動請點擊連結﹕訂金已付款" & vbCrLf2 & _
                        "將該單據﹕" & Trim(strNote & "") & " 刪除。")
            End If
        End If

        ' An empty string is the success value.
        Return ("")

    End Function

    ''' <summary>
    ''' Opens supplier maintenance modally with this form as owner. Nothing is read back afterward.
    ''' </summary>
    Private Sub LKC02_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC02.LinkClicked
        Dim f As New frmSupplier
        f.Owner = Me
        f.ShowDialog()
    End Sub

    Private Sub LKIR_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKIR.LinkClicked

        ' Without an order number there is nothing to show, so the click is ignored.
        If TxtA01.Text <> "" Then
            Dim frm As New frmItemReceived
            frm.Owner = Me
            frm.gHelp(TxtA01.Text, True)
        End If
    End Sub

    ''' <summary>
    ''' Sets columns 5, 7, 9 and ColC05 to zero on every detail row, leaving ColC04 as it is. An
    ''' empty table returns before the grid is touched.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero.Click
        Dim mintCou As Integer
        Dim intI As Integer

        If mydt2.Rows.Count = 0 Then Exit Sub

        mintCou = mydt2.Rows.Count - 1
        For intI = 0 To mintCou
            mydt2.Rows(intI).Item(5) = 0
            mydt2.Rows(intI).Item(7) = 0
            mydt2.Rows(intI).Item(9) = 0
            mydt2.Rows(intI).Item(ColC05) = 0
            DataGridView1.DataSource = mydt2
            DataGridView1.Refresh()
        Next
    End Sub


    ''' <summary>
    ''' Mail sending needs both an order number and a supplier in TxtC02. A missing supplier shows a
    ''' prompt and stops.
    ''' </summary>
    Private Sub LinkLabelEMAIL_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelEMAIL.LinkClicked
        If (TxtA01.Text.Trim <> "") Then
            If TxtC02.Text = "" _
            Then
                MsgBox_fw(fw("請先輸入進貨廠商"), MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If

            subSendMail(True)
        End If
    End Sub

    ''' <summary>
    ''' Switches the logo to ComboC09's value for printing, then restores the PuWarehouse logo
    ''' whichever way gHelp returns. Only a True result from frmPurchasePrn triggers the record
    ''' reload.
    ''' </summary>
    Private Sub subSendMail(Optional ByVal bolSendMail As Boolean = False)
        subLogoSet(Me.ComboC09.SelectedValue, True, True)
        Dim frm As New frmPurchasePrn
        frm.Owner = Me
        If frm.gHelp(TxtA01.Text, TxtC02.Text, bolSendMail) Then

            ' mycnStr is rebuilt and kept, so later refreshes such as cmdReceived_Click reuse this
            ' query.
            mycnStr = fun_FormSQL_formLoad(CType(Me, Form), "", "", False, "", "", False, "")
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            myRS.ResetBindings(False)      'Reset the record number and CurrentYN disappear
            ' Rows.Find needs mydt1 to have a primary key of A01 then A02. The pair {TxtA01,
            ' ComboA02} finds the row, and IndexOf turns it into the position myRS shows.
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {TxtA01.Text, ComboA02.SelectedValue}))
            subShowData(True, False)
        End If

        subLogoSet(PuWarehouse, True, True)

    End Sub

    ''' <summary>
    ''' For each mydt2 row, non-numeric values in column 9 and ColC04 are set to 0. C03 and UnitQty
    ''' then go to fun_單位換算, and strQty1 and strQty2, as left by that call, are stored in PurQty and
    ''' PurQtyMod.
    ''' </summary>
    Private Sub SubUnitPurToUnit()
        Dim strQty1 As String, strQty2 As String
        Dim intI As Integer, mintCou As Integer

        strQty1 = ""
        strQty2 = ""
        mintCou = mydt2.Rows.Count - 1
        For intI = 0 To mintCou
            If Not IsNumeric(mydt2.Rows(intI).Item(9)) Then mydt2.Rows(intI).Item(9) = 0
            If Not IsNumeric(mydt2.Rows(intI).Item(ColC04)) Then mydt2.Rows(intI).Item(ColC04) = 0
            fun_單位換算(mydt2.Rows(intI).Item("C03"), mydt2.Rows(intI).Item("UnitQty"), "", "", strQty1, strQty2)
            mydt2.Rows(intI).Item("PurQty") = strQty1
            mydt2.Rows(intI).Item("PurQtyMod") = strQty2
        Next
    End Sub

    ''' <summary>
    ''' Does the same conversion on a table passed in by the caller. That table must have the same
    ''' layout: positions 9 and ColC04, plus named columns C03, UnitQty, PurQty and PurQtyMod.
    ''' </summary>
    Private Sub SubUnitPurToUnit_P2(ByRef refdt As DataTable)
        Dim strQty1 As String, strQty2 As String
        Dim intI As Integer, mintCou As Integer

        strQty1 = ""
        strQty2 = ""
        mintCou = refdt.Rows.Count - 1
        For intI = 0 To mintCou
            If Not IsNumeric(refdt.Rows(intI).Item(9)) Then refdt.Rows(intI).Item(9) = 0
            If Not IsNumeric(refdt.Rows(intI).Item(ColC04)) Then refdt.Rows(intI).Item(ColC04) = 0
            fun_單位換算(refdt.Rows(intI).Item("C03"), refdt.Rows(intI).Item("UnitQty"), "", "", strQty1, strQty2)
            refdt.Rows(intI).Item("PurQty") = strQty1
            refdt.Rows(intI).Item("PurQtyMod") = strQty2
        Next
    End Sub

    ''' <summary>
    ''' Opens the photo dialog for the loaded order. When myDataFlag is 0 with no image shown it
    ''' does nothing. With an image it disables the three slots and fills their paths, while any
    ''' other myDataFlag enables the slots for editing. Afterward PictureBox1 is reloaded from
    ''' prtxtPhoto1.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        If TxtA01.Text = "" Then Exit Sub
        If (myDataFlag = 0 And PictureBox1.Image Is Nothing) Then Exit Sub

        If myDataFlag = 0 Then
            objPicBox.pic1.Enabled = False
            objPicBox.pic2.Enabled = False
            objPicBox.pic3.Enabled = False

            SetPicbox()
        Else
            objPicBox.pic1.Enabled = True
            objPicBox.pic2.Enabled = True
            objPicBox.pic3.Enabled = True
        End If

        objPicBox.Owner = Me
        objPicBox.ShowDialog()
        Call load_pic(Me.prtxtPhoto, Me.PictureBox1, Me.objPicBox.prtxtPhoto1)
    End Sub

    Private Sub ClearPicbox()
        ' Clears the three pending photo paths. SavePicBox calls this once all three saves
        ' succeed.
        If PuC772 = "A" Then    '啟用存入相片
            objPicBox.prtxtPhoto1 = ""
            objPicBox.prtxtPhoto2 = ""
            objPicBox.prtxtPhoto3 = ""
        End If
    End Sub

    Private Sub ShowPicbox()
        If PuC772 = "A" Then    '啟用存入相片
            ' For order P001 this loads Apppath\Image\purchaseP001-1, a name with no file
            ' extension.
            Call load_pic(Me.prtxtPhoto, Me.PictureBox1, Apppath & "\Image\purchase" & TxtA01.Text.Trim & "-1")
        End If
    End Sub

    ''' <summary>
    ''' Points the three dialog slots at the -1, -2 and -3 files for the trimmed order number.
    ''' </summary>
    Private Sub SetPicbox()
        If PuC772 = "A" Then    '啟用存入相片
            objPicBox.prtxtPhoto1 = Apppath & "\Image\purchase" & TxtA01.Text.Trim & "-1"
            objPicBox.prtxtPhoto2 = Apppath & "\Image\purchase" & TxtA01.Text.Trim & "-2"
            objPicBox.prtxtPhoto3 = Apppath & "\Image\purchase" & TxtA01.Text.Trim & "-3"
        End If
    End Sub

    ''' <summary>
    ''' Saves each slot to its fixed per-order path. An exception in any SavePic call is shown
    ''' through ShowMsg and skips ClearPicbox, so the pending paths stay set.
    ''' </summary>
    Private Sub SavePicBox()
        If PuC772 = "A" Then    '啟用存入相片
            Try
                SavePic(objPicBox.pic1, objPicBox.prtxtPhoto1, Apppath & "\Image\purchase" & TxtA01.Text.Trim & "-1", "purchase" & TxtA01.Text.Trim & "-1")
                SavePic(objPicBox.pic2, objPicBox.prtxtPhoto2, Apppath & "\Image\purchase" & TxtA01.Text.Trim & "-2", "purchase" & TxtA01.Text.Trim & "-2")
                SavePic(objPicBox.pic3, objPicBox.prtxtPhoto3, Apppath & "\Image\purchase" & TxtA01.Text.Trim & "-3", "purchase" & TxtA01.Text.Trim & "-3")
                Call ClearPicbox()
            Catch ex As Exception
                ShowMsg(Me, ex, Err, "", False)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Edits C05, C30 and C31 together through frmMessage1, but only when myDataFlag is neither 1
    ''' nor 2 and an order is loaded. The three values travel as one pipe-joined string such as
    ''' "a|b|c" and are split by position after gHelp returns True. Indexing (2) needs the returned
    ''' text to still hold three fields.
    ''' </summary>
    Private Sub LKC05_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC05.LinkClicked
        If myDataFlag = 1 Or myDataFlag = 2 Then Exit Sub
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim mystr As String = TxtC05.Text & "|" & TxtC30.Text & "|" & TxtC31.Text
        Dim objfrm As New frmMessage1
        objfrm.Owner = Me
        Dim mybln As Boolean = objfrm.gHelp(TxtA01.Text, mystr, "1")
        If mybln Then
            TxtC05.Text = mystr.Split("|")(0)
            TxtC30.Text = mystr.Split("|")(1)
            TxtC31.Text = mystr.Split("|")(2)

            ' Writes the values straight into the bound current record, then refreshes the
            ' last-editor label for document type "6".
            myRS.Current("C05") = TxtC05.Text
            myRS.Current("C30") = TxtC30.Text
            myRS.Current("C31") = TxtC31.Text
            LabEditEND.Text = fun_User最後修改者資訊(AdoConn1, "6", TxtA01.Text.Trim, "")
        End If
    End Sub

    ''' <summary>
    ''' Runs the receipt step through frmItemReceived.gHelp1 and disposes that form. It then always
    ''' refreshes with the stored mycnStr and reselects the same record, showing any refresh error
    ''' in a message box.
    ''' </summary>
    Private Sub cmdReceived_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReceived.Click
        Dim frm As frmItemReceived

        If TxtA01.Text <> "" Then
            frm = New frmItemReceived
            frm.Owner = Me
            frm.gHelp1(TxtA01.Text, TxtC01.Text, ComboC09.SelectedValue & "")
            frm.Close()
            frm.Dispose()
        Else
            Exit Sub
        End If

        Try
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            myRS.ResetBindings(False)      'Reset the record number and CurrentYN disappear
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {TxtA01.Text, ComboA02.SelectedValue}))
            subShowData(True, False)
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim f As New frmCustOrder
        Dim strSQL As String
        Dim mydt1 As New DataTable
        strSQL = "select A01 from TBB009L where C91='C' and C88=" & SqlInsert(TxtA01.Text.Trim, False)
        ' Finds the TBB009L row with C91 'C' whose C88 is this order. frmCustOrder opens on its
        ' A01 with ToolStripButton1 hidden only when Fun_GetData returns True.
        If Fun_GetData(AdoConn1, strSQL, mydt1, False) Then
            If f.ToolStripButton1.Visible Then
                f.ToolStripButton1.Visible = False
            End If
            f.gHelp(mydt1.Rows(0).Item("A01"), False, False, False, False, False, "", "")
        End If
    End Sub

    ''' <summary>
    ''' Toggles the C14 amount on C07. A nonzero C14 is subtracted back out of C07 and cleared.
    ''' Otherwise C14 becomes C07 × PuC725, rounded by RoundS with intRound, and is added to C07.
    ''' With PuC725 at 0.05, C07 of 1000 becomes 1050 with C14 of 50, and a second click restores
    ''' 1000 and 0.
    ''' </summary>
    Private Sub LKC14_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC14.LinkClicked
        If Fun_App.CDBL_X(TxtC14.Text) <> "0" Then
            TxtC07.Text = FormatRound(Convert.ToDouble(TxtC07.Text) - Convert.ToDouble(TxtC14.Text), False, False)
            TxtC14.Text = "0"
        Else
            TxtC14.Text = FormatRound(RoundS(Convert.ToDouble(TxtC07.Text) * PuC725, intRound), False, False)
            TxtC07.Text = FormatRound(Convert.ToDouble(TxtC07.Text) + Convert.ToDouble(TxtC14.Text), False, False)
        End If
    End Sub

    ''' <summary>
    ''' Imports lines from frmPurchaseInput. On True it starts a new order through cmdAdd_Click,
    ''' loads mydt1's rows, sets ComboC09 to the returned source and locks it.
    ''' </summary>
    Private Sub cmdInput1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInput1.Click
        Dim aryColumn() As String = Nothing
        Dim objSource As String = ""
        Dim bolFlag As Boolean = False
        Dim mydt1 As New DataTable
        Dim objfrm As New frmPurchaseInput
        objfrm.Owner = Me
        bolFlag = objfrm.gHelp(aryColumn, mydt1, objSource)
        objfrm.Close()
        objfrm.Dispose()
        If bolFlag Then 'True 指有傳回
            ' The form is disabled and the grid hidden while the import runs. Finally restores
            ' both even if a step throws.
            Me.Enabled = False
            DataGridView1.Visible = False
            Try
                Call cmdAdd_Click(cmdAdd, System.EventArgs.Empty)
                SaleCodeAdd_pur_Import(mydt1)
                ComboC09.SelectedValue = objSource
                ComboC09.Enabled = False

                reGVHight(DataGridView1, PuBigImageHight, 55, 3)
                getGVHeadSum(DataGridView1, mydt2, True, 2, 3, 9, False, Nothing, False)
            Catch ex As Exception
                MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
            Finally
                DataGridView1.Visible = True
                DataGridView1.Refresh()
                Me.Enabled = True
            End Try
        End If 'True 指有傳回

    End Sub

    Private Sub CprnLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CprnLabel.Click
        ' Needs detail rows. With an order number, labels come from mydt2's C01, C01Name and C03
        ' columns. Otherwise frmLabel.gHelp1 gets the trimmed TxtA01 text and the form is
        ' disposed.
        If mydt2.Rows.Count < 1 Then Exit Sub
        If TxtA01.Text <> "" Then
            pri_datatable_item_itemname_qty(mydt2, "C01", "C01Name", "C03", ComboC09.SelectedValue & "")
        Else
            Dim frm As New frmLabel
            frm.gHelp1(Trim(TxtA01.Text))
            frm.Close()
            frm.Dispose()
            Exit Sub
        End If
    End Sub

End Class
