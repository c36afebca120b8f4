' Windows Forms logic for editing a sales discount rule: it validates and appends quantity tiers
' to mydt6, builds a TBA160 query string, and composes a suggested item name in TxtC01 from the
' shared tables mydt2 to mydt6. Grid edits and new tiers both call pri_nameadd, which only writes
' while myDataFlag is "1" and leC01Auto is still true. Typing in TxtC01 clears leC01Auto, so
' manual names stay. Other handlers open modal dialogs, show help and fit the grids to the form's
' height.
Imports System.Text
Partial Public Class frmCostFeedback5
    Inherits System.Windows.Forms.Form

    Public Sub SaleCodeAdd(ByRef aRet() As String, Optional ByRef dtP As DataTable = Nothing, Optional bolInput As Boolean = False) '庫存
        Dim I As Integer
        Dim myQDT As New DataTable
        Dim myA01All As String = ""
        Dim s As New StringBuilder
        ' UBound gives the last index, so the loop covers every element of aRet.
        Dim myi = UBound(aRet)
        For I = 0 To myi
            ' Blank entries are skipped, so an all-blank array leaves myA01All empty and triggers
            ' the early exit below.
            If aRet(I).Trim <> "" Then
                myA01All = myA01All & SqlInsert(aRet(I)) & ","
            End If
        Next
        If myA01All.Trim = "" Then
            myQDT.Clear() : myQDT.Dispose()
            Exit Sub
        End If
        ' Drops the trailing comma left by the join loop, so "x,y," becomes "x,y".
        myA01All = Microsoft.VisualBasic.Left(myA01All, myA01All.Length - 1)
        For I = 0 To myQDT.Rows.Count - 1
            Dim i21 As DataRow
            i21 = CType(mydt2, DataTable).NewRow
            i21("G1D") = "DL"
            i21("類別代號") = Trim(myQDT.Rows(I)("A01"))
            i21("類別名稱") = Trim(myQDT.Rows(I)("C01"))
            i21("項目代號") = myQDT.Rows(I)("Unit")
            i21("項目名稱") = fw("查詢")
            CType(mydt2, DataTable).Rows.InsertAt(i21, 0)
        Next
        myQDT.Clear() : myQDT.Dispose()
    End Sub
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        If Not IsNumeric_X(TxtCount.Text) Then
            MsgBox_fw("輸入的銷售" + my_s數量_金額 + "不為數字")
            TxtCount.Text = "" : TxtCount.Focus()
            Exit Sub
        End If
        If CDBL_X(TxtCount.Text) <= 0 Then
            MsgBox_fw("輸入的銷售" + my_s數量_金額 + "必須大於0")
            TxtCount.Text = "" : TxtCount.Focus()
            Exit Sub
        End If
        Dim myQDT As New DataTable
        ' The filter runs on a copy, so applying RowFilter leaves mydt6's own view unchanged.
        myQDT = mydt6.Copy
        myQDT.DefaultView.RowFilter = String.Format("G2數量={0}", CDBL_X(TxtCount.Text))
        ' Quantities act as tier keys. Entering 3 when a tier with G2數量 = 3 already exists is
        ' rejected.
        If myQDT.DefaultView.Count >= 1 Then '資料重複
            MsgBox_fw("【折扣方式】銷售" + my_s數量_金額 + vbCrLf2 + "不可重複")
            TxtCount.Text = "" : TxtCount.Focus()
            Exit Sub
        End If
        myQDT.Clear()

        Try
            Dim i21 As DataRow
            ' The new tier starts with blank discount settings, no gifts and "N" for the
            ' lowest-gift flag. It is inserted at Rows.Count, which places it at the end of the
            ' table.
            i21 = CType(mydt6, DataTable).NewRow
            i21("G2D") = "DL"
            i21("G2數量") = CDBL_X(TxtCount.Text)
            i21("G2折扣類型") = ""
            i21("G2折扣依據") = ""
            i21("G2金額折數") = 0
            i21("G2贈品一代號") = ""
            i21("G2贈品一") = ""
            i21("G2數量1") = 0
            i21("G2贈品二代號") = ""
            i21("G2贈品二") = ""
            i21("G2數量2") = 0
            i21("G2贈品三代號") = ""
            i21("G2贈品三") = ""
            i21("G2數量3") = 0
            i21("G2最低贈品") = "N"
            i21("G2數量4") = 0
            i21("G2紅標數") = 0
            i21("G2藍標數") = 0
            CType(mydt6, DataTable).Rows.InsertAt(i21, CType(mydt6, DataTable).Rows.Count)

            pri_nameadd()
            TxtCount.Text = "" : TxtCount.Focus()
        Catch ex As Exception
            MsgBox_fw(Err.Description)
        End Try
    End Sub
    Private Function SetUpdateWhereStr() As String
        Dim sqlstr As String
        sqlstr = ""
        sqlstr = " Select a.* from TBA160 a "
        sqlstr = sqlstr + " where a.C11='' "
        ' Single quotes in the category are doubled so the value stays inside its SQL literal.
        sqlstr = sqlstr & String.Format(" and a.C14='{0}'", Replace(my商品_分類, "'", "''"))


        ' AND binds tighter than OR. Rows therefore match either (C11 empty and C14 equal to the
        ' category) or A01 equal to the TxtA01 text.
        sqlstr = sqlstr + String.Format(" or (a.A01 ={0})", SqlInsert(TxtA01.Text))

        sqlstr = sqlstr + " order by 1"
        Return sqlstr
    End Function
    ' 產生品名
    Private Function pri_nameadd() As String
        Dim Ret, myC01, myC011, C01All As String
        C01All = ""


        Ret = ""
        ' The name is composed only in data state "1" and only while auto-naming is still enabled.
        If myDataFlag <> "1" Then
            pri_nameadd = ""
            Exit Function
        End If
        If leC01Auto = False Then
            pri_nameadd = ""
            Exit Function
        End If

        Try
            '定價
            For K = 0 To mydt2.Rows.Count - 1
                If Trim(mydt2.Rows(K)("G1類別名稱")) <> "" Then
                    C01All = C01All + String.Format("{0},{1},", Trim(mydt2.Rows(K)("G1類別名稱")), Trim(mydt2.Rows(K)("G1項目名稱")))
                    Exit For
                End If
            Next

            ' Only the first tier with a non-blank quantity is used. Its basis label and value are
            ' added only when the discount type maps to a known label, and unrecognised codes
            ' leave the labels empty.
            For K = 0 To mydt6.Rows.Count - 1
                If Trim(mydt6.Rows(K)("G2數量")) <> "" Then
                    Dim C01, C01a1, C01b1, R3 As String
                    C01 = "" : C01a1 = "" : C01b1 = "" : R3 = ""
                    Select Case Trim(mydt6.Rows(K)("G2折扣依據"))
                        Case "A" : C01a1 = fw("單價")
                        Case "C" : C01a1 = fw("總價")
                        Case "" : C01a1 = ""
                    End Select
                    Select Case Trim(mydt6.Rows(K)("G2折扣類型"))
                        Case "A" : C01 = fw("特價")
                        Case "B" : C01 = fw("折價")
                        Case "C" : C01 = fw("折數")
                        Case "" : C01 = ""
                    End Select
                    If C01.Trim <> "" Then
                        C01All = C01All & String.Format("{0},", Trim(C01a1))
                    End If
                    If C01.Trim <> "" Then
                        C01All = C01All & String.Format("{0},", Trim(C01))
                    End If
                    If C01.Trim <> "" And C01.Trim <> "" Then
                        R3 = FormatRound(mydt6.Rows(K)("G2金額折數"))
                        C01All = C01All & String.Format("{0},", Trim(R3))
                    End If
                    Exit For
                End If
            Next

            myC01 = "" : myC01 = ""
            ' Collects restricted dates, locations and customer identities into one list, which
            ' gets the 限定： prefix when it is not blank.
            For K = 0 To mydt5.Rows.Count - 1
                If Trim(mydt5.Rows(K)("G5指定日期")) <> "" Then
                    myC01 += String.Format("{0},", Trim(mydt5.Rows(K)("G5指定日期")))
                End If
            Next

            For K = 0 To mydt3.Rows.Count - 1
                If Trim(mydt3.Rows(K)("G3據點名稱")) <> "" Then
                    myC01 += String.Format("{0},", Trim(mydt3.Rows(K)("G3據點名稱")))
                End If
            Next

            For K = 0 To mydt4.Rows.Count - 1
                If Trim(mydt4.Rows(K)("G4顧客身份名稱")) <> "" Then
                    myC01 += String.Format("{0},", Trim(mydt4.Rows(K)("G4顧客身份名稱")))
                End If
            Next

            If myC01.Trim <> "" Then
                myC01 = fw("限定：") + myC01
            End If

            C01All += myC01

            If C01All.Trim <> "" Then
                ' Every part ends with a comma, so the last character is removed. For example,
                ' "A,B," becomes "A,B".
                C01All = Microsoft.VisualBasic.Left(C01All, C01All.Length - 1)
            End If
            ' Only the first 250 characters are shown in TxtC01, but the return value keeps the
            ' full string.
            Me.TxtC01.Text = Microsoft.VisualBasic.Left(C01All, 250)
            pri_nameadd = C01All
        Catch
            ' Any failure while building the name returns an empty string and leaves TxtC01
            ' unchanged.
            pri_nameadd = ""
        End Try
    End Function
    Private Sub DataGridView2_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged

        ' Grid changes are ignored while myDataFlag is 0. Otherwise the name is rebuilt after each
        ' cell edit.
        If myDataFlag = 0 Then Exit Sub
        pri_nameadd()
    End Sub

    Private Sub TxtC01_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtC01.KeyUp
        ' Any keystroke in the name box turns off auto-naming, so later edits no longer overwrite
        ' the typed name.
        leC01Auto = False
    End Sub

    Private Sub cmdInput_Click(sender As Object, e As EventArgs) Handles cmdInput.Click
        Dim aa As New frmItemInput6
        aa.ShowDialog()
        aa.Close()
        aa.Dispose()
    End Sub

    Private Sub cmdOutput_Click(sender As Object, e As EventArgs) Handles cmdOutput.Click
        Dim aa As New frmCostFeedback5DataOut
        aa.Owner = Me
        aa.ShowDialog()
        aa.Close()
        aa.Dispose()
    End Sub

    Private Sub cmdHelp_Click(sender As Object, e As EventArgs) Handles cmdHelp.Click
        ' PuC957 selects which help topic opens.
        If PuC957 = "B" Then
            frmHelp.gHelp("4-09", "4", "")
        Else
            frmHelp.gHelp("4-08", "4", "")
        End If
    End Sub

    Private Sub frmCostFeedback5_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then Power_show(Me, False, myFromID)
    End Sub
    Private Sub frmCostFeedback5_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        ' The first resize only records the size. Later, a width change of more than 10 pixels
        ' from that recorded width calls SubAutoFromX.
        If PrevResizeX = 0 Then
            PrevResizeX = Me.Size.Width
            PrevResizeY = Me.Size.Height
        ElseIf Math.Abs(CType(PrevResizeX - Me.Size.Width, System.Int64)) > 10 Then

            SubAutoFromX(Me, PrevResizeX)
        End If

        ' Stretches the group boxes and grids to the form's height. For example, a height of 600
        ' with gb.Top at 100 gives gb.Height 460, and DataGridView5 at Top 20 then gets a height
        ' of 410.
        gb.Height = Me.Height - gb.Top - 40
        DataGridView5.Height = gb.Height - DataGridView5.Top - 30
        GroupBox2.Height = Me.Height - GroupBox2.Top - 40
        DataGridView2.Height = GroupBox2.Height - DataGridView2.Top - 30
    End Sub
End Class
