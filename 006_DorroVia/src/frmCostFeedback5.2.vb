' Maintains records of tiered discount rules (a record list plus item rows in mydt2 and tier rows
' in mydt6) in a form used as a modal dialog. Callers enter through gHelp_ADD or gHelp, which set
' shared fields before ShowDialog so that Load can read them. Load picks quantity or amount mode,
' fills the combo lists, queries TBA160 into mydt1 and binds it to myRS, then shows the last
' record. In add mode it also prefills a new record from the supplied items. The navigation
' buttons move myRS and redraw through subShowData.
Partial Public Class frmCostFeedback5
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Load reads both fields, so they are set before ShowDialog. The result is False only when
    ''' showing the dialog throws, and True otherwise, whatever the user did in the form.
    ''' </summary>
    Public Function gHelp_ADD(ByVal sdt_item As DataTable) As Object
        Try
            my_條件新增 = True
            my_addItem = sdt_item.Copy
            Me.ShowDialog()
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' A non-blank number set here makes Load query only that A01 record and turns the form into a
    ''' display-only view.
    ''' </summary>
    Public Function gHelp(ByVal by單號 As String) As Boolean
        Try
            myby單號 = by單號
            Me.ShowDialog()
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' The order of steps matters here: the mode sets the title and category filter, the combos are
    ''' filled before subShowData runs, and add mode runs last, after locks and buttons are set.
    ''' </summary>
    Private Sub frmTransferRequisition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SQL As New System.Text.StringBuilder
        Dim DT As New System.Data.DataTable("DT")

        Me.Icon = MBastIn.AppFromIcon()

        Call Fun_frmAuto.SetFontSize(Me)

        If PubleTest = True Then
            Me.WindowState = FormWindowState.Maximized
        End If

        ' A "B" code means quantity mode with an empty category filter. Any other value means
        ' amount mode with category "F". The filter also feeds the TBA165 check below.
        If Fun_Days.PuC957 = "B" Then
            Me.Text = "多元折扣(消費數量,滿額折扣)"
            my商品_分類 = ""
            my_s數量_金額 = "數量"
        Else
            Me.Text = "多元折扣(消費金額,滿額折扣)"
            my商品_分類 = "F"
            my_s數量_金額 = "金額"
        End If
        ' When titletype is True the form name is put in front of the title, e.g.
        ' "[frmCostFeedback5]多元折扣(...)".
        Me.Text = IIf(Fun_Days.titletype = True, "[" & Me.Name & "]", "") & Me.Text

        Label4.Text = String.Format("銷售{0}", my_s數量_金額)

        Try

            ' my_le贈品3 is True only if some joined row has a non-blank C09 and a C14 equal to the
            ' filter. A blank or whitespace-only result gives False.
            If AdoConn1.GetData(AdoConn1, String.Format("select top 1 a.A01 from TBA165 a inner join TBA160 b on a.A01=b.A01 where a.C09<>'' and b.C14='{0}'", my商品_分類), False).Trim = "" Then
                my_le贈品3 = False
            Else
                my_le贈品3 = True
            End If


            '---a="", l="不折扣"---a="A", l="單價"---a="C", l="總價"
            Dim a() As String = {"", "A", "C"}
            Dim L() As String = {Fun_frmAuto.fw("不折扣"), Fun_frmAuto.fw("單價"), Fun_frmAuto.fw("總價")}
            ' Codes and labels are parallel arrays, so index i of the codes pairs with index i of
            ' the labels. The codes are the stored values, and the labels pass through fw.
            Call Fun_Days.ComboListsNotDB(Me.G2折扣依據, a, L)
            '------------------------------------------------------------------------------------
            '---a="", l="無"---a="A", l="特價"---a="B", l="折價"---a="C", l="折數"
            Dim b() As String = {"", "A", "B", "C"}
            Dim M() As String = {Fun_frmAuto.fw("無"), Fun_frmAuto.fw("特價"), Fun_frmAuto.fw("折價"), Fun_frmAuto.fw("折數")}
            Call Fun_Days.ComboListsNotDB(Me.G2折扣類型, b, M)
            '------------------------------------------------------------------------------------
            Dim d() As String = {"N", "Y"}
            Dim J() As String = {"N", "Y"}
            Call Fun_Days.ComboListsNotDB(Me.G2最低贈品, d, J)
            '------------------------------------------------------------------------------------
            '---a="", l="不使用"---a="A", l="紅標"---a="B", l="藍標"
            Dim p() As String = {"", "A", "B"}
            Dim q() As String = {"不使用", "紅標", "藍標"}
            Call Fun_Days.ComboListsNotDB(Me.G1紅藍標, p, q)
            '------------------------------------------------------------------------------------


            If myby單號.Trim <> "" Then
                '---只展示,不允許維護
                mycnStr = " Select a.* from TBA160 a "
                mycnStr &= String.Format(" where a.A01 ={0}", SqlInsert(myby單號, False))
                ' In display-only mode the add, delete, Cquest, input and output buttons are
                ' disabled.
                Me.cmdAdd.Enabled = False
                Me.cmdDelete.Enabled = False
                Me.Cquest.Enabled = False
                Me.cmdInput.Enabled = False
                Me.cmdOutput.Enabled = False
            Else
                mycnStr = Me.SetUpdateWhereStr
            End If

            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            ' A01 becomes the primary key after Fill, so rows in mydt1 can be looked up by record
            ' number.
            mydt1.PrimaryKey = New DataColumn() {mydt1.Columns("A01")}

            Me.myRS.DataSource = mydt1
            ' The first record shown is the last row of the query result.
            Me.myRS.MoveLast()
            Me.myRS.ResetBindings(False)

            Call Me.subShowData(True)

            Call Me.Locks()
            Call Me.SetButtons2(True, True, False, False)
            myDataFlag = 0

            Me.DataGridView2.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False

            Dim frmMain2 As Form = Me
            ' Text boxes get half-width IME on, except TxtA01, which gets IME disabled.
            Call ImeSet(frmMain2, "TextBox", ImeMode.OnHalf, "TxtA01", ImeMode.Disable)

            ' In add mode the new record is prefilled, and the A01, C01 and CkC11 fields are
            ' hidden.
            If my_條件新增 Then
                Call pri_additem()
                Me.LabA01.Visible = False
                Me.TxtA01.Visible = False
                Me.LabC01.Visible = False
                Me.TxtC01.Visible = False
                Me.CkC11.Visible = False

            End If


        Catch ex As Exception

            ' Any failure during loading shows a message and closes the form, so the caller's
            ' ShowDialog returns.
            Dim frmMain1 As Form = Me
            Call ShowMsg(frmMain1, ex, Err, "", True)
            Me.Close()

        Finally
            DT.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Simulates an add click, then fills mydt2 from my_addItem and appends one default tier row to
    ''' mydt6. Errors are shown, but True is still returned.
    ''' </summary>
    Private Function pri_additem() As Boolean
        Try
            Me.cmdAdd_Click(Me.cmdAdd, EventArgs.Empty)

            ' mydt2 is cleared only when at least one item was supplied. With an empty table,
            ' mydt2 stays as the add click left it.
            If my_addItem.Rows.Count >= 1 Then
                mydt2.Clear()
            End If

            For Each mydr As DataRow In my_addItem.Rows
                Dim dr2 As DataRow = mydt2.NewRow
                dr2("G1D") = "DL"
                dr2("G1類別代號") = "A"
                dr2("G1類別名稱") = "商品"
                dr2("G1項目代號") = mydr("itemcode").ToString()
                dr2("G1項目名稱") = mydr("itemname").ToString()
                dr2("G1紅藍標") = ""
                ' Inserting at index 0 reverses the order, so items X, Y, Z end up as Z, Y, X.
                mydt2.Rows.InsertAt(dr2, 0)
            Next

            ' The default tier has quantity 1, type "C" (折數), basis "A" (單價) and 100 in G2金額折數. It
            ' has no gifts, minimum gift "N", and zero red and blue counts.
            Dim dr6 As DataRow = mydt6.NewRow
            dr6("G2D") = "DL"
            dr6("G2數量") = CDBL_X("1")
            dr6("G2折扣類型") = "C"
            dr6("G2折扣依據") = "A"
            dr6("G2金額折數") = 100
            dr6("G2贈品一代號") = ""
            dr6("G2贈品一") = ""
            dr6("G2數量1") = 0
            dr6("G2贈品二代號") = ""
            dr6("G2贈品二") = ""
            dr6("G2數量2") = 0
            dr6("G2贈品三代號") = ""
            dr6("G2贈品三") = ""
            dr6("G2數量3") = 0
            dr6("G2最低贈品") = "N"
            dr6("G2數量4") = 0
            dr6("G2紅標數") = 0
            dr6("G2藍標數") = 0
            ' Inserting at Rows.Count appends the row at the end.
            mydt6.Rows.InsertAt(dr6, mydt6.Rows.Count)

            Call Me.pri_nameadd()

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return True
    End Function

    Private Sub frmTransferRequisition_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        mydt1.Dispose()
        mydt2.Dispose()
        Me.Dispose()
    End Sub

    Private Sub frmTransferRequisition_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Nothing is re-laid out while minimized. The first call only records the size. After
        ' that, only a width change of more than 10 pixels from PrevResizeX counts: from 800, a
        ' width of 805 is ignored but 815 triggers SubAutoFromX.
        If Me.WindowState = FormWindowState.Minimized Then
            Exit Sub
        End If
        If PrevResizeX = 0 Then
            PrevResizeX = Me.Size.Width
            PrevResizeY = Me.Size.Height
            ' The grid is sized to the form width minus 25, and its height stops 50 pixels above
            ' the form's bottom edge.
            Me.DataGridView1.Width = Me.Size.Width - 25
            Me.DataGridView1.Height = Me.Size.Height - Me.DataGridView1.Top - 50
        Else
            If Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
                Dim frmMain As Form = Me
                Call SubAutoFromX(frmMain, PrevResizeX)
                Me.DataGridView1.Width = Me.Size.Width - 25
                Me.DataGridView1.Height = Me.Size.Height - Me.DataGridView1.Top - 50
            End If
        End If
    End Sub

    Private Sub frmTransferRequisition_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If Me.ActiveControl.Name = Me.DataGridView1.Name Then

        End If
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' Each navigation button moves only when not already at the boundary, then redraws. At the
        ' end it shows message 1220, and at the start message 1221. With no records it does
        ' nothing.
        If myRS.Count > 0 Then
            If myRS.Position < myRS.Count - 1 Then
                myRS.MoveNext()
                Call Me.subShowData(True)
            Else
                MsgBox_fw(MBastIn.LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        If myRS.Count > 0 Then
            If myRS.Position > 0 Then
                myRS.MovePrevious()
                Call Me.subShowData(True)
            Else
                MsgBox_fw(MBastIn.LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub

    Private Sub cmdFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFirst.Click
        If myRS.Count > 0 Then
            If myRS.Position > 0 Then
                ' First reuses Previous's boundary check and message, so pressing it on the first
                ' row only shows 1221.
                myRS.MoveFirst()
                Call Me.subShowData(True)
            Else
                MsgBox_fw(MBastIn.LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub

    Private Sub cmdLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLast.Click
        If myRS.Count > 0 Then
            If myRS.Position < myRS.Count - 1 Then
                ' Last mirrors Next: on the final row it shows 1220 instead of moving.
                myRS.MoveLast()
                Call Me.subShowData(True)
            Else
                MsgBox_fw(MBastIn.LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub

End Class
