''' <summary>What the batch payment and receipt lists share (frmAPToReverse: TBB100AP/TBB101AP, frmARToReverse: TBB100/TBB101): the batch
''' documents of one document, of a party or of a list of numbers in DataGridView1 (TxtA01 shows what is listed), the lines of the current one
''' in DataGridView2; 刪除 (cmdDelete) takes a batch document back in one transaction: its voucher goes first (a closed month refuses the
''' whole delete), what each of its lines paid leaves the document it paid, what the save wrote beside them goes (pri_Undo), then its lines
''' and itself. The screens that open it read their document's paid amount again afterwards.</summary>
Public Class frmReverseList
    Inherits System.Windows.Forms.Form

    Friend WithEvents TxtA01 As New TextBox With {.Name = "TxtA01", .ReadOnly = True, .Location = New Point(12, 12), .Size = New Size(400, 24)}
    Friend WithEvents DataGridView1 As New DataGridView With {.Name = "DataGridView1", .ReadOnly = True, .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect,
                                                              .Location = New Point(12, 42), .Size = New Size(616, 200), .Anchor = CType(13, AnchorStyles)}
    Friend WithEvents DataGridView2 As New DataGridView With {.Name = "DataGridView2", .ReadOnly = True, .AllowUserToAddRows = False, .Location = New Point(12, 248), .Size = New Size(616, 160), .Anchor = CType(15, AnchorStyles)}
    Friend WithEvents cmdDelete As New Button With {.Name = "cmdDelete", .Text = "刪除", .Location = New Point(418, 12), .Size = New Size(100, 24)}
    Friend WithEvents ButtonOK As New Button With {.Name = "ButtonOK", .Text = "關閉", .Location = New Point(528, 12), .Size = New Size(100, 24)}
    Protected lReturn As Boolean = False
    Protected mydt As New DataTable
    ''' <summary>The header and line tables of the batch documents.</summary>
    Protected myHead As String = "", myLine As String = ""
    Private myWhere As String = "", myValue As String = ""

    Public Sub New()
        ClientSize = New Size(640, 420)
        StartPosition = FormStartPosition.CenterParent
        Controls.AddRange(New Control() {TxtA01, cmdDelete, ButtonOK, DataGridView1, DataGridView2})
    End Sub

    ''' <summary>The source code (TBB154.C17) of the batch documents' vouchers.</summary>
    Protected Overridable Function pri_Voucher() As String
        Return ""
    End Function

    ''' <summary>The document, table and column that a line of kind paid (line column C04), or Nothing when no column keeps it.</summary>
    Protected Overridable Function pri_Paid(ByVal kind As String) As String()
        Return Nothing
    End Function

    ''' <summary>Lists the batch documents whose where (on a, one ? for value) holds; where a list is given, value is not used.</summary>
    Protected Function pri_List(ByVal where As String, ByVal value As String, ByVal shown As String) As Boolean
        myWhere = where : myValue = value : TxtA01.Text = shown
        ShowDialog()
        Return lReturn
    End Function

    Private Sub frmReverseList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        ' Opened from a document's paid link: the batch documents of that document (its TxtA01).
        If myWhere = "" AndAlso Owner IsNot Nothing AndAlso Owner.Controls.Find("TxtA01", True).Length > 0 Then
            myValue = Owner.Controls.Find("TxtA01", True)(0).Text.Trim : TxtA01.Text = myValue
            myWhere = " where a.A01 in (select A01 from " & myLine & " where C01=?)"
        End If
        pri_Show()
    End Sub

    Private Sub pri_Show()
        Try
            mydt = SqlP_Table(AdoConn1, "select a.A01,a.C01,a.C02,a.C08,a.C09 from " & myHead & " a" & myWhere & " order by a.C01 desc,a.A01 desc", If(myWhere.Contains("?"), New Object() {myValue}, New Object() {}))
            DataGridView1.DataSource = mydt
            Dim head() As String = {"單號", "日期", "現金", "據點", "備註"}
            For i As Integer = 0 To DataGridView1.ColumnCount - 1
                DataGridView1.Columns(i).HeaderText = head(i)
            Next
            pri_ShowLines()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
    End Sub

    Private Sub pri_ShowLines()
        Dim no As String = If(DataGridView1.CurrentRow Is Nothing, "", DataGridView1.CurrentRow.Cells(0).Value & "")
        DataGridView2.DataSource = SqlP_Table(AdoConn1, "select A02,C01,C02,C03,C04 from " & myLine & " where A01=? order by A02", no)
        Dim head() As String = {"項次", "單據", "對象", "金額", "類別"}
        For i As Integer = 0 To DataGridView2.ColumnCount - 1
            DataGridView2.Columns(i).HeaderText = head(i)
        Next
    End Sub

    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        Try
            pri_ShowLines()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        Dim no As String = DataGridView1.CurrentRow.Cells(0).Value & ""
        If MsgBox_fw(MBastIn.LanguageText("1219") & strNewLine & no, MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then Exit Sub
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
        Try
            ' The voucher goes first: a closed month refuses it before anything else is changed.
            Dim msg As String = ""
            If Not fun_傳票_Del(AdoConn1, pri_Voucher(), no, msg) Then Throw New Exception(msg)
            For Each d As DataRow In SqlP_Table(AdoConn1, "select C01,C03,C04 from " & myLine & " where A01=?", no).Rows
                Dim t() As String = pri_Paid(Trim(d("C04") & ""))
                If t IsNot Nothing Then SqlP_Exec(AdoConn1, "update " & t(0) & " set " & t(1) & "=" & Ft_IIF_Isnull(t(1), "0") & "-? where A01=?", CDBL_X(d("C03")), Trim(d("C01") & ""))
            Next
            If Not pri_Undo(no, msg) Then Throw New Exception(msg)
            SqlP_Exec(AdoConn1, "delete from " & myLine & " where A01=?", no)
            SqlP_Exec(AdoConn1, "delete from " & myHead & " where A01=?", no)
            AdoConn1.objCmd.Transaction.Commit()
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            ShowMsg(Me, ex, Err, "")
            Exit Sub
        End Try
        lReturn = True
        pri_Show()
    End Sub

    ''' <summary>Takes back what the save wrote beside its lines under batch document no; False with msg.</summary>
    Protected Overridable Function pri_Undo(ByVal no As String, ByRef msg As String) As Boolean
        Return True
    End Function

    ''' <summary>Deletes the rows of table under no; where its rows raised a document (its number in key), that document's column col
    ''' of table target goes down by the row's amount (column amt) first.</summary>
    Protected Sub pri_Drop(ByVal no As String, ByVal table As String, Optional ByVal target As String = "", Optional ByVal col As String = "",
                           Optional ByVal key As String = "", Optional ByVal amt As String = "")
        If target <> "" Then
            For Each d As DataRow In SqlP_Table(AdoConn1, "select " & key & "," & amt & " from " & table & " where A01=?", no).Rows
                SqlP_Exec(AdoConn1, "update " & target & " set " & col & "=" & Ft_IIF_Isnull(col, "0") & "-? where A01=?", CDBL_X(d(1)), Trim(d(0) & ""))
            Next
        End If
        SqlP_Exec(AdoConn1, "delete from " & table & " where A01=?", no)
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Close()
    End Sub
End Class
