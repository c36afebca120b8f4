' Splits chosen item lines of an order into a new order. gHelp loads the order header into
' read-only boxes and its lines into mydt2, adding an empty mark column SValue and a zero split
' quantity NewQty, and then shows the form. The grid handlers set SValue and NewQty per line.
' Button3 moves the marked quantities to a new order in one transaction, using two temporary
' tables, and sets lReturn, which gHelp returns once the dialog closes.
Partial Public Class frmCustOrderOpen

    ''' <summary>A grid value that doesn't fit its column is dropped without the grid's own error box.</summary>
    Private Sub Grids_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError, DataGridView3.DataError
        e.ThrowException = False
    End Sub

    ''' <summary>
    ''' A value of 0 means no baseline width has been recorded yet.
    ''' </summary>
    Dim PrevResizeX As Long = 0

    Private Sub frmCustOrderOpen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype = True, "[" & Name & "]", "") & Text
        ' Only the designer's columns are shown, bound by DataPropertyName. Load runs inside
        ' gHelp's ShowDialog, after mydt2 already holds the order lines, so the grid binds to
        ' them.
        DataGridView2.AutoGenerateColumns = False : DataGridView2.DataSource = mydt2
        DataGridView3.AutoGenerateColumns = False : DataGridView3.DataSource = mydt3
    End Sub

    Private Sub frmCustOrderOpen_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If WindowState = FormWindowState.Minimized Then Exit Sub
        If PrevResizeX = 0 Then
            PrevResizeX = Size.Width
        ElseIf Math.Abs(PrevResizeX - Size.Width) > 10 Then
            SubAutoFromX(Me, PrevResizeX)
        End If
    End Sub

    ''' <summary>Double-clicking a column header enlarges the item grid to the form, or puts it back, as the service grid does.</summary>
    Private Sub DataGridView2_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView2.ColumnHeaderMouseDoubleClick
        DataGridView2.BringToFront()
        ' A top of 0 means the grid is enlarged, so it goes back under Label26 with the small
        ' picture height. Otherwise it fills the form from the top with the big picture height.
        If DataGridView2.Location.Y = 0 Then
            reGVitem(DataGridView2, Label26.Location.Y + 50, Me.Size.Width - 10, Me.Size.Height - (Label26.Location.Y + 50 + 35), PuImageHight, ItemColImage, False)
        Else
            reGVitem(DataGridView2, 0, Me.Size.Width - 10, Me.Size.Height - 35, PuBigImageHight, ItemColImage, True)
        End If
    End Sub

    ''' <summary>The item pictures, when they are shown.</summary>
    Private Sub DataGridView2_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView2.DataBindingComplete
        DataGridView2.Columns(ItemColImage).Visible = PubItemImageShow
        If PubItemImageShow Then grid_load_pic(DataGridView2, mydt2, ItemColImage, PuImageHight, "C01")
    End Sub

    ''' <summary>選取: a click marks the line for the split ("V"), or unmarks it.</summary>
    Private Sub Grids_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick, DataGridView3.CellClick
        Dim gv As DataGridView = CType(sender, DataGridView)
        ' Only the SValue column reacts, and each click switches the mark between "V" and empty.
        If e.RowIndex < 0 OrElse gv.Columns(e.ColumnIndex).DataPropertyName <> "SValue" Then Exit Sub
        Dim r As DataRowView = TryCast(gv.Rows(e.RowIndex).DataBoundItem, DataRowView)
        If r IsNot Nothing Then r("SValue") = If(Trim(r("SValue") & "") = "V", "", "V")
    End Sub

    ''' <summary>拆單數量: the quantity of the line that goes to the new order; a line with one is marked.</summary>
    Private Sub Grids_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick, DataGridView3.CellContentClick
        Dim gv As DataGridView = CType(sender, DataGridView)
        If e.RowIndex < 0 OrElse gv.Columns(e.ColumnIndex).DataPropertyName <> "NewQty" Then Exit Sub
        Dim r As DataRowView = TryCast(gv.Rows(e.RowIndex).DataBoundItem, DataRowView)
        If r Is Nothing Then Exit Sub
        ' The input box offers the line's whole order quantity C02.
        Dim s As String = InputBox(fw("請輸入拆單數量") & " (" & Trim(r("C01Name") & "") & ")", Me.Text, CDBL_X(r("C02")).ToString)
        ' An empty answer, including Cancel, leaves the line as it was.
        If s.Trim = "" Then Exit Sub
        ' The quantity must run from 0 up to C02. With C02 = 5, "3" is taken, while "6" and "-1"
        ' are refused; 0 is taken and removes the mark.
        If Not IsNumeric(s) OrElse CDBL_X(s) < 0 OrElse CDBL_X(s) > CDBL_X(r("C02")) Then MsgBox_fw(fw("錯誤!!拆單數量不可超過訂單量。"), MsgBoxStyle.OkOnly, "") : Exit Sub
        r("NewQty") = CDBL_X(s)
        r("SValue") = If(CDBL_X(s) > 0, "V", "")
    End Sub

    ''' <summary>A double click on a line's picture shows it large.</summary>
    Private Sub Grids_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentDoubleClick, DataGridView3.CellContentDoubleClick
        Dim gv As DataGridView = CType(sender, DataGridView)
        ' Only column 0 opens a picture. The file is Apppath\Image\Item followed by the item code,
        ' and nothing is opened when no such file exists.
        If e.RowIndex < 0 OrElse e.ColumnIndex <> 0 Then Exit Sub
        Dim r As DataRowView = TryCast(gv.Rows(e.RowIndex).DataBoundItem, DataRowView)
        If r Is Nothing Then Exit Sub
        Dim f As String = Apppath & "\Image\Item" & Trim(r("C01") & "")
        If My.Computer.FileSystem.FileExists(f) Then frmLoadImage.gHelp(f)
    End Sub

    ''' <summary>Shows order byA01 (A02 'A': its header and item lines, stock at byWHID, the order's store) for a split; True when it was split.</summary>
    Public Function gHelp(ByVal byA01 As String, ByVal byWHID As String) As Boolean
        ' The order and the warehouse are kept for Button3.
        prOrderNo = byA01 : pr倉庫代號 = byWHID
        Dim h As DataTable = SqlP_Table(AdoConn1, "select A01,C46,C49,C50,C51 from TBB009L where A01=? and A02='A'", byA01)
        ' When there is no A02 'A' header, the form is not shown and False is returned.
        If h.Rows.Count = 0 Then Return False
        For Each t As TextBox In {TxtA01, TxtC46, TxtC49, TxtC50, TxtC51}
            ' Each box name without its "Txt" prefix is the column it shows, for example TxtC46
            ' shows C46.
            t.Text = Trim(h.Rows(0)(t.Name.Substring(3)) & "") : t.ReadOnly = True
        Next
        ' NewQty is a.C02*0, so it starts at 0 with the quantity's type. Qty sums TBB005.C01 for
        ' the item at the warehouse. byWHID comes first in the argument list because its
        ' placeholder, in the subquery, comes before the one for the order number.
        mydt2 = SqlP_Table(AdoConn1, "select '' as SValue,a.*,a.C02*0 as NewQty," & Ft_IIF_Isnull("k.C01", "''") & " as C01Name," & Ft_IIF_Isnull("u.C01", "''") & " as Unit," &
            "rtrim(" & Ft_IIF_Isnull("g.C03", "''") & ") as GS1,rtrim(" & Ft_IIF_Isnull("g.C04", "''") & ") as GS2,(select sum(C01) from TBB005 where A01=a.C01 and A03=?) as Qty" &
            " from ((TBB011L a left join TBA011 k on a.C01=k.A01) left join TBA105 u on k.C07=u.A01) left join TBB011LGS g on a.A01=g.A01 and a.A03=g.A03" &
            " where a.A01=? and a.A02='A' order by a.A03", byWHID, byA01)
        ' Every column is made writable so the handlers can set SValue and NewQty.
        For Each c As DataColumn In mydt2.Columns : c.ReadOnly = False : Next
        ShowDialog()
        Return lReturn
    End Function

    ''' <summary>
    ''' 拆單: the marked item lines move with their split quantity (InData_mydt2Exe, through the temp tables, taking them off this
    ''' order) to a new order, a copy of this order's header under the next number without its deposit, fees and services;
    ''' both orders' totals are summed again as the order's save does (C10 items, C15 = C35+C36+C10+C11).
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' At least one line must be both marked and given a quantity above 0.
        If mydt2.Select("SValue='V' and NewQty>0").Length = 0 Then MsgBox_fw(fw("請點選要拆單的商品並輸入拆單數量"), MsgBoxStyle.OkOnly, "") : Exit Sub
        Dim tmp As String = Ft_TableTemp("TBB011LTemp"), tmpGS As String = Ft_Tb("TBB011LGSTemp"), no As String = ""
        ' The same column list is used on both sides of the copy into TBB011LGS.
        Dim gs As String = "A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11"
        ' DoEvents lets the busy panel paint before the work starts.
        AA03.Visible = True : Application.DoEvents()
        Try
            ' Empty copies of the line tables are created, from their structure only, before the
            ' transaction begins.
            SqlP_Exec(AdoConn1, "select * into " & tmp & " from TBB011L where 1=0")
            SqlP_Exec(AdoConn1, "select * into " & tmpGS & " from TBB011LGS where 1=0")
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            Try
                InData_mydt2Exe(pr倉庫代號)
                Dim h As DataTable = SqlP_Table(AdoConn1, "select * from TBB009L where A01=? and A02='A'", prOrderNo)
                ' The header is read again inside the transaction. If it is gone, the exception
                ' rolls everything back.
                If h.Rows.Count = 0 Then Throw New Exception("訂單:" & prOrderNo & ",已被改變,請重新查詢.")
                no = NumberMY(AdoConn1, "TBB009L", "A01", Cdays())
                Dim r As DataRow = h.Rows(0)
                r("A01") = no : r("C11") = 0 : r("C35") = 0 : r("C36") = 0 : r("C46") = 0
                ' The copied header gets fresh time stamps and the current login in C81 to C84.
                r("C81") = dayHms() : r("C82") = dayHms() : r("C83") = PubLoginID : r("C84") = PubLoginID
                Dim cols As List(Of String) = h.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToList
                ' The values are given in column order (ItemArray), matching the column list.
                SqlP_Exec(AdoConn1, "insert into TBB009L (" & String.Join(",", cols) & ") values (" & String.Join(",", cols.Select(Function(c) "?")) & ")", r.ItemArray)
                ' The moved lines in the temporary tables take the new order number before they
                ' are copied in.
                SqlP_Exec(AdoConn1, "update " & tmp & " set A01=?", no)
                SqlP_Exec(AdoConn1, "update " & tmpGS & " set A01=?", no)
                SqlP_Exec(AdoConn1, "insert into TBB011L select " & LangTBHand("TBB011L") & " from " & tmp)
                SqlP_Exec(AdoConn1, "insert into TBB011LGS (" & gs & ") select " & gs & " from " & tmpGS)
                ' For each of the two orders, C10 becomes the sum of the lines' C04, and C15 is
                ' then computed from that new C10. For the new order, whose C11, C35 and C36 were
                ' set to 0, lines of 300 and 200 give C10 = C15 = 500.
                For Each a01 As String In {prOrderNo, no}
                    SqlP_Exec(AdoConn1, "update TBB009L set C10=(select " & Ft_IIF_ISnull_Sum("C04") & " from TBB011L where A01=? and A02='A') where A01=? and A02='A'", a01, a01)
                    SqlP_Exec(AdoConn1, "update TBB009L set C15=C35+C36+C10+C11 where A01=? and A02='A'", a01)
                Next
                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                ' After the rollback the error is raised again, so the outer handler shows it.
                ' lReturn then stays False and the form stays open.
                AdoConn1.objCmd.Transaction.Rollback()
                Throw
            End Try
            ' The split counts as done only after the commit.
            lReturn = True
            MsgBox_fw(fw("拆單完成，新訂單：") & no, MsgBoxStyle.OkOnly, "")
            Close()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' Both temporary tables are dropped in every case. A failed drop, for example of a
            ' table that was never created, is ignored.
            For Each t As String In {tmp, tmpGS}
                Try
                    SqlP_Exec(AdoConn1, "Drop Table " & t)
                Catch
                End Try
            Next
            AA03.Visible = False
        End Try
    End Sub

End Class
