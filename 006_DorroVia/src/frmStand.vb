''' <summary>選擇架位: the shelves (T028C: C01 number, C02 name, C03 warehouse) of the warehouse; the one picked becomes the item's shelf there (T020C C01 the item, C12 the shelf).</summary>
Public Class frmStand
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>True when a shelf was picked and written for item cItem in warehouse cWh.</summary>
    Public Function gHelp(ByVal cItem As String, ByVal cWh As String) As Boolean
        lReturn = False
        ShowRows(SqlTableP(AdoConn1, "select C01 as 架位代碼,C02 as 架位名稱 from T028C where C03=? order by C01", cWh & ""))
        ShowDialog()
        If Not lReturn Then Return False
        Dim shelf As Integer = CInt(CDBL_X(Picked()(0)("架位代碼")))
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
        Try
            SqlExecP(AdoConn1, "delete from T020C where C01=? and C12 in (select C01 from T028C where C03=?)", cItem, cWh & "")
            SqlExecP(AdoConn1, "insert into T020C (C01,C12) values (?,?)", cItem, shelf)
            AdoConn1.objCmd.Transaction.Commit()
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
            Return False
        End Try
        Return True
    End Function
End Class
