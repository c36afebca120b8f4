''' <summary>
''' Lets the user generate a follow-up record for a document from the calling form. gHelp stores the
''' document details in fields, shows this form modally and returns whether generation succeeded.
''' The generate button refuses a document that already has a TBB012 row and rejects an invalid
''' date. It then runs ItemInCanCelUp followed by ItemInUpdate inside one transaction. The calling
''' form's Name chooses the captions, the query filter and the branch taken by both helpers.
''' </summary>
Public Class frmItemRecToOtherDS

#Region "函數..."
    Dim PrcNo As String
    Dim PrcStore As String
    Dim PrcSupplier As String
    Dim Prc倉庫代號 As String
    Dim PrcInDay As String
    Dim Prcc12 As String
    Dim Prcc13 As String
    Dim Prle As Boolean
    Dim formx As Form
    ''' <summary>
    ''' Returns Prle after the modal dialog closes, so True means generation committed. Cancelling,
    ''' closing the window or any exception gives False.
    ''' </summary>
    Public Function gHelp(ByVal BycNo As String _
                        , ByVal BycStore As String _
                        , ByVal BycSupplier As String _
                        , ByVal BycInDay As String _
                        , ByVal Byc12 As String _
                        , ByVal Byc13 As String _
                        , ByVal by倉庫代號 As String _
                        , ByRef form1 As Form _
                        ) As Boolean
        Try
            ' Resets the result so a success from an earlier showing of this form does not carry
            ' over.
            Prle = False
            Me.PrcNo = BycNo
            Me.PrcStore = BycStore
            Me.PrcSupplier = BycSupplier
            Prc倉庫代號 = by倉庫代號
            Me.PrcInDay = BycInDay
            Me.Prcc12 = Byc12
            Me.Prcc13 = Byc13
            formx = form1
            Me.ShowDialog()
            Return Prle
        Catch ex As Exception
            Return False
        End Try
    End Function

    '載入時..
    Private Sub frmItemRecToOtherDS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = MBastIn.AppFromIcon()
        SetFontSize(Me)
        ' Captions are chosen by the caller's Name. Any form other than frmItemReceived gets the
        ' second set.
        If formx.Name = "frmItemReceived" Then
            Text = fw("產生進貨費用")
            Label9.Text = fw("付款日期")
            Label15.Text = fw("支付方式")
        Else
            Text = fw("產生進貨退回收入")
            Label9.Text = fw("收入日期")
            Label15.Text = fw("收取方式")
        End If
        ' The combo gets a single entry whose value is "N", so the value later passed to
        ' ItemInUpdate is always "N".
        Dim ary1(0 To 0) As String
        Dim ary2(0 To 0) As String
        ary1(0) = "N"
        ary2(0) = "非現金"
        Call ComboListsNotDB(ComboC06, ary1, ary2)
        ComboC06.SelectedIndex = 0
        ComboC06.BackColor = UnLockColor
        TxtC01.BackColor = SelectColor
        TxtC01.Text = Cdays()
        ' When titletype is set, the form's own Name is put in front of the caption, for example
        ' "[frmItemRecToOtherDS]".
        Text = IIf(titletype, "[" & Me.Name & "]", "") & Text
        ms_ttf(Me, "微軟正黑體")
    End Sub

    '產生...
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Dim dt1 As New DataTable
        Try
            Dim SqlStr As String = ""
            ' The duplicate check filters on 'I' for frmItemReceived and on 'R' for any other
            ' caller, and matches C11 to the document number and A02 to the store.
            If formx.Name = "frmItemReceived" Then
                SqlStr = " Select A01 From TBB012 where C10='I' and C11={0}"
            Else
                SqlStr = " Select A01 From TBB012 where C10='R' and C11={0}"
            End If
            SqlStr = SqlStr & " and A02={1}"
            SqlStr = String.Format(SqlStr, SqlInsert(PrcNo, False), SqlInsert(PrcStore, False))
            ' Any non-blank A01 means a record already exists. Err.Raise then jumps to the outer
            ' Catch, which shows the message and leaves the form open.
            If Not Fun_GetData(AdoConn1, SqlStr, False).Trim = "" Then
                If formx.Name = "frmItemReceived" Then
                    Err.Description = "已產生進貨費用，無法重複產生。"
                Else
                    Err.Description = "已產生進貨退回收入，無法重複產生。"
                End If
                Err.Raise(1)
            End If

            ' An empty string from ChackDay means the date passed.
            Dim Ckt2 As String = ChackFun.ChackDay(TxtC01.Text, "日期", True)
            If Not Ckt2.Trim = "" Then
                Err.Description = Ckt2
                Err.Raise(1)
            End If
            Dim errstr As String
            Try
                ' The transaction is set on the shared command, so both helper calls below run
                ' inside it.
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
                errstr = ""
                ' Runs before ItemInUpdate, and errstr carries the helper's reason on failure.
                If Not ItemInCanCelUp(formx.Name, PrcNo, PrcStore, errstr) Then
                    Err.Description = errstr
                    Err.Raise(1)
                End If
                '計算01
                If Not ItemInUpdate(formx.Name, Prc倉庫代號, PrcNo, PrcStore, PrcInDay, PrcSupplier, errstr, ComboC06.SelectedValue, TxtC01.Text.Trim) Then
                    Err.Description = errstr
                    Err.Raise(1)
                End If
                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                ' Undoes the work of both helpers, then raises again so the outer handler reports
                ' the error.
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Description = Err.Description
                Err.Raise(1)
            End Try
            MsgBox_fw("執行成功", MsgBoxStyle.OkOnly, "")
            ' Set only after the commit succeeds.
            Prle = True
            Me.Close()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    '顯示日期...
    Private Sub TxtC01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC01.Click
        TxtC01.Text = SelectDate(TxtC01.Text, "", False, False, False)
    End Sub

    '畫面取消回傳false....
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Prle = False
        Me.Close()
    End Sub


#End Region

End Class
