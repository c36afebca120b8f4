Partial Public Class frmSqlMain
    ''' <summary>Days of use that one purchase buys, counted from the purchase date PuC743.</summary>
    Private Const Pub_ACCESS_BUY_MONTH As Integer = 30

    ''' <summary>The last error this screen met on the vendor server, shown with the authorisation.</summary>
    Private errMessage_x As String = ""

    ''' <summary>Option C04 of the HAIRnetOption settings on the vendor server; "" when it can't be read.</summary>
    Private ReadOnly Property PUB_HAIRnetOptionC04 As String
        Get
            Try
                Dim ErrMsg As String = ""
                If AdoSer Is Nothing AndAlso Not OpenDB(AdoSer, ErrMsg) Then errMessage_x = ErrMsg : Return ""
                Return Fun_GetData(AdoSer, "select C04 from ralsalioTooL.dbo.HAIRnetOption", errMessage_x, False)
            Catch ex As Exception
                errMessage_x = ex.Message
                Return ""
            End Try
        End Get
    End Property
End Class
