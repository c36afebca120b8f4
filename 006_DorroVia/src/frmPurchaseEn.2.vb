' Part of a purchase-order form that holds helper routines. ChackDataDelete checks the order
' number in TxtA01 against several tables in a fixed order and returns the first blocking message,
' or an empty string when nothing blocks. Link and key handlers open other dialogs. Grid routines
' zero amount columns or split quantities in the detail table mydt2. subSendMail runs the
' print/mail form, then reloads the header table mydt1 and moves the binding source myRS back to
' the current order. For MSSQL the checks run as one combined query; otherwise each check is a
' separate query, in the same order.
Partial Public Class frmPurchaseEn
    Inherits System.Windows.Forms.Form

#Region "Old Code"

    ''' <summary>
    ''' Column indexes into mydt2: ColC04 and ColC05 are used by the grid routines, and ColC06 is
    ''' passed as text ("12") to frmPhraseAll2.
    ''' </summary>
    Const ColC04 As Integer = 10
    Const ColC05 As Integer = 11
    Const ColC06 As Integer = 12

    ''' <summary>
    ''' Check order on both branches: TBB022 with C06 set, TBB015 rows with C08 equal to the order,
    ''' TBB023 with C06&lt;&gt;0, the close-date check when C25&gt;0, TBB023 with C08 set, TBB014Dep
    ''' rows, then TBB101AP payment rows. The first hit returns its message and later checks are not
    ''' run.
    ''' </summary>
    Private Function ChackDataDelete(Optional ByVal byDEL As Boolean = False) As String
        Dim str As String = ""
        Dim dt As DataTable = New DataTable
        Dim Str1 As String
        Dim Tmp1 As New DataTable

        If Fun_Days.PubDBType = "MSSQL" Then
            Dim sbSQL As New System.Text.StringBuilder
            sbSQL.Clear()
            ' Each check is a scalar subquery with Top 1 and its own alias, so the combined query
            ' returns one row with one column per check, NULL where nothing matched.
            Str1 = " (select Top 1 A01 From TBB022 where A01=" & Fun_Days.SqlInsert(TxtA01.Text, False) & ""
            Str1 = Str1 & " and A02='A'"
            Str1 = Str1 & " and C06<>'') as TBB022A01"
            sbSQL.AppendLine(Str1 & ",")

            Str1 = " (select Top 1 C20 From TBB022 where A01=" & Fun_Days.SqlInsert(TxtA01.Text, False) & ""
            Str1 = Str1 & " and A02='A' ) as TBB022C20"
            sbSQL.AppendLine(Str1 & ",")

            Str1 = " (select Top 1 C25 From TBB022 where A01=" & Fun_Days.SqlInsert(TxtA01.Text, False) & ""
            Str1 = Str1 & " and A02='A') as TBB022C25"
            sbSQL.AppendLine(Str1 & ",")

            Str1 = " (select Top 1 A01 From TBB015 where C08=" & Fun_Days.SqlInsert(TxtA01.Text, False) & ""
            Str1 = Str1 & " and A02='A') as TBB015A01"
            sbSQL.AppendLine(Str1 & ",")

            Str1 = " (select Top 1 A01 From TBB023 where A01=" & Fun_Days.SqlInsert(TxtA01.Text, False) & ""
            Str1 = Str1 & " and A02='A'"
            Str1 = Str1 & " and C06<>0) as TBB023A01"
            sbSQL.AppendLine(Str1 & ",")

            Str1 = " (select Top 1 A01 From TBB023 where A01=" & Fun_Days.SqlInsert(TxtA01.Text, False) & ""
            Str1 = Str1 & " and A02='A'"
            Str1 = Str1 & " and C08<>'') as TBB023C08"
            ' The last subquery gets no trailing comma because it ends the select list.
            sbSQL.AppendLine(Str1)

            ' A SELECT with no FROM always yields exactly one row, which is why dt.Rows(0) is read
            ' without a row-count test.
            Fun_Days.AdoConn1.objCmd.CommandText = "Select " & sbSQL.ToString
            Fun_Days.AdoConn1.objAdapt.SelectCommand = Fun_Days.AdoConn1.objCmd
            Fun_Days.AdoConn1.objAdapt.Fill(dt)
            ' Appending "" turns a NULL column into an empty string, so a blank value means the
            ' check found nothing.
            If Fun_App10.Trim(dt.Rows(0)("TBB022A01") & "") <> "" Then
                Return "錯誤!!採購單已結案,無法變更."
            End If
            If Fun_App10.Trim(dt.Rows(0)("TBB015A01") & "") <> "" Then
                ' This message also carries the matching TBB015 A01 so the user knows which
                ' document blocks the change.
                Return "錯誤!!採購單已開始進貨,無法變更." & vbCrLf & "若需異動，請先刪除進貨單:" & dt.Rows(0)("TBB015A01") & ""
            End If
            If Fun_App10.Trim(dt.Rows(0)("TBB023A01") & "") <> "" Then
                Return "錯誤!!採購單已開始進貨,無法變更."
            End If
            ' When C25 is above zero, CheckCloseDate decides with ComboC09 and the date in TxtC01,
            ' and its own error text is returned on failure.
            If Fun_App.CDBL_X(dt.Rows(0)("TBB022C25") & "") > 0 Then
                Dim strErrMsg As String = ""
                If Fun_App10.CheckCloseDate(ComboC09.SelectedValue & "", TxtC01.Text, strErrMsg, "") = False Then
                    Return strErrMsg
                End If
            End If
            If Fun_App10.Trim(dt.Rows(0)("TBB023C08") & "") <> "" Then
                Return "錯誤!!錯誤!!申購單拋轉單據,無法變更"
            End If
            ' Reset also drops the columns from the combined query, so dt can be refilled with the
            ' different shape of the next query.
            dt.Clear() : dt.Reset()
            Str1 = " select A01 from TBB014Dep "
            Str1 = Str1 & String.Format(" where C01={0}", Fun_Days.SqlInsert(Me.TxtA01.Text, False))
            Fun_Days.AdoConn1.objCmd.CommandText = Str1
            Fun_Days.AdoConn1.objAdapt.SelectCommand = Fun_Days.AdoConn1.objCmd
            Fun_Days.AdoConn1.objAdapt.Fill(dt)
            ' Any TBB014Dep row whose C01 equals the order number blocks the change, and the first
            ' row's A01 is named in the message.
            If dt.Rows.Count > 0 Then
                Return "錯誤!!採購單訂金，進貨單已使用." & Fun_Days.vbCrLf2 & "若需異動，請先刪除進貨單:" & dt.Rows(0)("A01") & ""
            End If

            Str1 = " select A01 from TBB101AP "
            ' This filter quotes the order number by doubling apostrophes, not through SqlInsert,
            ' and restricts C04 to the code held in puAllPay_OutCode_採購訂金.
            Str1 = Str1 & " where C04='" & Fun_Days.AdoConn1.puAllPay_OutCode_採購訂金 & "'"
            Str1 = Str1 & " and C01='" & Me.TxtA01.Text.Replace("'", "''") & "'"
            str = Fun_Days.Fun_GetData(Fun_Days.AdoConn1, Str1, False)
            ' An empty result passes. Otherwise the returned A01 is put into the message.
            If str.Trim = "" Then
            Else
                Return "錯誤!!此張【採購單】，已使用「付款作業」，無法編輯，修改，刪除。" & Fun_Days.vbCrLf2 & "如需異動請點擊連結﹕【查看採購單】" & Fun_Days.vbCrLf2 & "在點擊【訂金已付款】" & Fun_Days.vbCrLf2 & "將該單據﹕" & Fun_App10.Trim("" & str) & " 刪除。"
            End If
        Else
            ' On other database types each check runs as its own query, and a non-blank string
            ' from Fun_GetData counts as a hit.
            Str1 = " select A01 From TBB022 where A01=" & Fun_Days.SqlInsert(TxtA01.Text, False) & ""
            Str1 = Str1 & " and A02='A'"
            Str1 = Str1 & " and C06<>''"
            If Fun_App10.Trim(Fun_Days.Fun_GetData(Fun_Days.AdoConn1, Str1, False)) <> "" Then
                Return "錯誤!!採購單已結案,無法變更."
            End If

            Str1 = " select A01 From TBB015 where C08=" & Fun_Days.SqlInsert(TxtA01.Text, False) & ""
            Str1 = Str1 & " and A02='A'"
            str = Fun_Days.Fun_GetData(Fun_Days.AdoConn1, Str1, False)
            If Fun_App10.Trim(str) <> "" Then
                Return "錯誤!!採購單已開始進貨,無法變更." & Fun_Days.strNewLine2 & "若需異動，請先刪除進貨單:" & str
            End If

            Str1 = " select A01 From TBB023 where A01=" & Fun_Days.SqlInsert(TxtA01.Text, False) & ""
            Str1 = Str1 & " and A02='A'"
            Str1 = Str1 & " and C06<>0"
            If Fun_App10.Trim(Fun_Days.Fun_GetData(Fun_Days.AdoConn1, Str1, False)) <> "" Then
                Return "錯誤!!採購單已開始進貨,無法變更."
            End If

            ' C25 is read as a single value. Only a numeric value above zero triggers the
            ' close-date check.
            Str1 = " select C25 From TBB022 where A01=" & Fun_Days.SqlInsert(TxtA01.Text, False) & ""
            Str1 = Str1 & " and A02='A'"
            If Fun_App.CDBL_X(Fun_Days.Fun_GetData(Fun_Days.AdoConn1, Str1, False)) > 0 Then
                Dim strErrMsg As String = ""
                If Fun_App10.CheckCloseDate(ComboC09.SelectedValue & "", TxtC01.Text, strErrMsg, "") = False Then
                    Return strErrMsg
                End If
            End If

            Str1 = " select A01 From TBB023 where A01=" & Fun_Days.SqlInsert(TxtA01.Text, False) & ""
            Str1 = Str1 & " and A02='A'"
            Str1 = Str1 & " and C08<>''"
            If Fun_App10.Trim(Fun_Days.Fun_GetData(Fun_Days.AdoConn1, Str1, False)) <> "" Then
                Return "錯誤!!申購單拋轉單據,無法變更."
            End If
            dt.Clear() : dt.Reset()
            Str1 = " select A01 from TBB014Dep "
            Str1 = Str1 & String.Format(" where C01={0}", Fun_Days.SqlInsert(Me.TxtA01.Text, False))
            Fun_Days.AdoConn1.objCmd.CommandText = Str1
            Fun_Days.AdoConn1.objAdapt.SelectCommand = Fun_Days.AdoConn1.objCmd
            Fun_Days.AdoConn1.objAdapt.Fill(dt)
            If dt.Rows.Count > 0 Then
                Return "錯誤!!採購單訂金，進貨單已使用." & Fun_Days.vbCrLf2 & "若需異動，請先刪除進貨單:" & dt.Rows(0)("A01") & ""
            End If
            Str1 = " select A01 from TBB101AP where C04='" & Fun_Days.AdoConn1.puAllPay_OutCode_採購訂金 & "' and C01='" & Me.TxtA01.Text.Replace("'", "''") & "'"
            str = Fun_Days.Fun_GetData(Fun_Days.AdoConn1, Str1, False)
            If str.Trim = "" Then

            Else
                Return "錯誤!!此張【採購單】，已使用「付款作業」，無法編輯，修改，刪除。" & Fun_Days.vbCrLf2 & "如需異動請點擊連結﹕【查看採購單】" & Fun_Days.vbCrLf2 & "在點擊【訂金已付款】" & Fun_Days.vbCrLf2 & "將該單據﹕" & Fun_App10.Trim("" & str) & " 刪除。"
            End If
        End If
        ' An empty string tells the caller that every check passed.
        Return ""
    End Function

    Private Sub LKC02_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC02.LinkClicked
        ' The supplier form opens modally with this form as its owner.
        Dim fd As New frmSupplier()
        fd.Owner = Me
        fd.ShowDialog()

    End Sub

    ''' <summary>
    ''' Column 1 width depends on whether the grid sits at Y=55. Pictures load only while load_pic_x
    ''' is 0, so only the first scroll after a reset of that counter pays the loading cost.
    ''' </summary>
    Private Sub DataGridView1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        If Fun_Days.PubItemImageShow Then
            If Me.DataGridView1.Location.Y = 55 Then
                Me.DataGridView1.Columns(1).Width = Fun_Days.PuBigImageHight
            Else
                Me.DataGridView1.Columns(1).Width = 60
            End If
            If load_pic_x = 0 Then
                ' lblimg is shown and refreshed before the picture load so it is painted while
                ' loading runs, then hidden the same way.
                Me.lblimg.Visible = True
                Me.lblimg.Refresh()
                Fun_App.grid_load_pic(Me.DataGridView1, Me.mydt2, 1, 0, "C01")
                Me.lblimg.Visible = False
                Me.lblimg.Refresh()
                load_pic_x += 1
            End If
        End If
    End Sub

    Private Sub LKIR_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKIR.LinkClicked

    End Sub

    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero.Click
        ' An empty detail table returns at once. Otherwise columns 5, 7, 9 and ColC05 (11) are set
        ' to 0 on every row.
        If Me.mydt2.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim i As Integer
        For i = 0 To Me.mydt2.Rows.Count - 1
            Me.mydt2.Rows(i).Item(5) = 0
            Me.mydt2.Rows(i).Item(7) = 0
            Me.mydt2.Rows(i).Item(9) = 0
            Me.mydt2.Rows(i).Item(ColC05) = 0
            Me.DataGridView1.DataSource = Me.mydt2
            DataGridView1.Refresh()
        Next
    End Sub

    Private Sub LinkLabelEMAIL_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelEMAIL.LinkClicked
        ' A blank order number does nothing. A missing supplier shows a prompt and stops before
        ' any mail is prepared.
        If Me.TxtA01.Text.Trim <> "" Then
            If Me.TxtC02.Text = "" Then
                Fun_Days.MsgBox_fw(Fun_frmAuto.fw("請先輸入進貨廠商"), MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If
            subSendMail(True)
        End If
    End Sub

    Private Sub subSendMail(Optional ByVal bolSendMail As Boolean = False)
        ' The print logo is set from ComboC09 before the print form runs, and it is set back to
        ' PuWarehouse at the end.
        Fun_Print.subLogoSet(CStr(Me.ComboC09.SelectedValue), True, True)

        Dim f As New frmPurchasePrnEn
        f.Owner = Me

        ' Header data is reloaded only when gHelp returns True.
        If f.gHelp(Me.TxtA01.Text, Me.TxtC02.Text, bolSendMail) Then
            Me.mycnStr = fun_FromTSQL.fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            Fun_Days.AdoConn1.objCmd.CommandText = Me.mycnStr
            Fun_Days.AdoConn1.objAdapt.SelectCommand = Fun_Days.AdoConn1.objCmd
            Fun_Days.AdoConn1.objAdapt.Fill(Me.mydt1)
            Me.myRS.DataSource = Me.mydt1
            Me.myRS.ResetBindings(False)
            ' Rows.Find matches on mydt1's primary key, so that key must be the order number
            ' followed by ComboA02's value.
            Me.myRS.Position = Me.mydt1.Rows.IndexOf(Me.mydt1.Rows.Find(New Object() {Me.TxtA01.Text, ComboA02.SelectedValue}))
            subShowData(True, False)
        End If

        Fun_Print.subLogoSet(Fun_Days.PuWarehouse, True, True)

    End Sub

    ''' <summary>
    ''' For each row, PurQty is the whole number of purchase units in C03 and PurQtyMod is the
    ''' remainder. For example, C03=25 and UnitQty=12 give 2 and 1.
    ''' </summary>
    Private Sub SubUnitPurToUnit()
        '轉換單位數量
        Dim str, str2 As String

        Dim i As Integer
        For i = 0 To Me.mydt2.Rows.Count - 1
            ' Column 9 and ColC04 are forced to 0 when they are not numeric.
            If IsNumeric(Me.mydt2.Rows(i)(9)) = False Then
                Me.mydt2.Rows(i)(9) = 0
            End If
            If IsNumeric(Me.mydt2.Rows(i)(ColC04)) = False Then
                Me.mydt2.Rows(i)(ColC04) = 0
            End If

            ' A UnitQty of 0 makes the quotient infinite, and the Integer conversion then throws.
            str = CType(Fix(CType(Me.mydt2.Rows(i)("C03").ToString, Double) / CType(Me.mydt2.Rows(i)("UnitQty").ToString, Double)), Integer)
            str2 = CType(Me.mydt2.Rows(i)("C03").ToString, Double) Mod CType(Me.mydt2.Rows(i)("UnitQty").ToString, Double)
            Me.mydt2.Rows(i)("PurQty") = str
            Me.mydt2.Rows(i)("PurQtyMod") = str2
        Next

    End Sub

    Private Sub TxtC78_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim MyTab As String = "TBA116"
        Dim MyField As String = "COL3"
        Dim MyP1 As String = ""
        Dim MyP2 As String = ""
        Dim MyP3 As String = ""
        Dim MyP4 As String = ""
        Dim BolShowWhere As Boolean = True
        Dim strOK As String = ""

        Dim xCombo As ComboBox = Nothing
        ' The lookup on TBA116/COL3 returns fields joined by "|_|". At least three parts are
        ' needed, or the gg indexes fail.
        strOK = ShowHelp.GetHelp(MyTab, MyField, MyP1, MyP2, MyP3, MyP4, BolShowWhere, xCombo, "", "")
        If strOK.Trim <> "" Then
            Dim gg() As String

            gg = Split(strOK, "|_|")
            ' Part one goes to TxtC78, part two plus "匯率" becomes LinkC37's caption, and part
            ' three goes to TxtC79, the rate used by pri_匯率金額.
            Me.TxtC78.Text = gg(0)
            Me.LinkC37.Text = gg(1) & "匯率"
            Me.TxtC79.Text = gg(2)
        End If


    End Sub

    Private Sub LinkC37_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        Dim fp As New frmPhraseAll2
        fp.Owner = Me
        fp.lblAcc.Text = CStr(ColC06)
        fp.ShowDialog()


    End Sub

    Private Sub frmPurchaseEn_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then
            ' F8 opens the permission display for this form's myFromID.
            Fun_App.Power_show(Me, True, Me.myFromID)
        End If
    End Sub

    Private Sub LKC14_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' The link toggles C14. A nonzero C14 is subtracted from C07 and cleared. Otherwise C14 =
        ' C07 × PuC725, rounded to PuC749 places, and is added to C07. For example, C07=100 with
        ' PuC725=0.05 gives C14=5 and C07=105, and a second click restores 100 and 0.
        If Fun_App.CDBL_X(Me.TxtC14.Text) <> "0" Then
            Me.TxtC07.Text = Fun_App10.FRd_9Q((Convert.ToDouble(Me.TxtC07.Text) - Convert.ToDouble(Me.TxtC14.Text)), Fun_Days.PuC749, False)
            Me.TxtC14.Text = "0"
        Else
            Me.TxtC14.Text = Fun_App10.FRd_9Q(Fun_Days.RoundS((Convert.ToDouble(Me.TxtC07.Text) * Fun_Days.PuC725), Fun_Days.PuC749), Fun_Days.PuC749, False)
            Me.TxtC07.Text = Fun_App10.FRd_9Q((Convert.ToDouble(Me.TxtC07.Text) + Convert.ToDouble(Me.TxtC14.Text)), Fun_Days.PuC749, False)
        End If
    End Sub

    Private Function pri_匯率金額(ByVal by金額 As String) As String

        ' The amount times the TxtC79 rate is rounded to intRound places. For example, rate 30 and
        ' amount 2.5 give 75.
        Dim rate As Double = Fun_App.CDBL_X(Me.TxtC79.Text)
        Dim qty As Double = Fun_App.CDBL_X(by金額)
        Return Fun_Days.RoundS((rate * qty), Fun_Days.intRound)

    End Function

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' A frmPurchase instance runs gHelp for the current order, then is closed and disposed at
        ' once.
        Dim Fm As New frmPurchase
        Fm.gHelp(Me.TxtA01.Text, False, "")
        Fm.Close()
        Fm.Dispose()
    End Sub

#End Region


End Class
