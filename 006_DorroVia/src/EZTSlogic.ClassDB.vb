' Two connection classes for the EZTSlogic library. ClassDB creates its OLE DB connection, command
' and adapter only in Open, and it also carries, as fields, the account, voucher-source and
' document codes that other code reads. GetDataTable and GetDataNotTry reuse the one command of
' the ClassDB they are given, so they need a successful Open first. ClassMSDB does the same for
' SQL Server, but it creates its objects when it is constructed and binds them in Open. On both
' classes, Close disposes the objects and sets them to Nothing.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Namespace Global.EZTSlogic
    ''' <summary>
    ''' One OLE DB connection with its command and adapter, like ClassAssDB, plus the query helpers
    ''' and the account and document codes the postings read. The connection is made in Open, so a
    ''' machine without OLE DB fails there, into the caller's error path.
    ''' </summary>
    Public Class ClassDB
        Public Cn As OleDbConnection
        Public objCmd As OleDbCommand
        Public objAdapt As OleDbDataAdapter
        Private strConnTemp As String
        ''' <summary>
        ''' The value is copied once, at construction; sub_OpenMain copies it again if the program
        ''' changes Fun_Days.PubDBType later.
        ''' </summary>
        Public PubDBType As String = Global.DorroVia.Fun_Days.PubDBType
        Public PubleB5GS As Boolean = False
        Public PuC836 As String = "B", PuC845 As String = "B", puC950 As String = "B"

        '借貸別 and voucher source codes (TBB154/TBB155)
        Public puACC_借 As String = "A", puACC_貸 As String = "B"
        Public puACC_InCode_銷售 As String = "A", puACC_InCode_銷售退回 As String = "B", puACC_InCode_進貨 As String = "C",
            puACC_InCode_其他收入支出 As String = "D", puACC_InCode_其他收入 As String = "N", puACC_InCode_預收貨款單 As String = "E",
            puACC_InCode_預付貨款單 As String = "F", puACC_InCode_整批收款 As String = "G", puACC_InCode_整批付款 As String = "H",
            puACC_InCode_請款單 As String = "I", puACC_InCode_商品出庫 As String = "J", puACC_InCode_應收票據 As String = "K",
            puACC_InCode_應付票據 As String = "L", puACC_InCode_零用金申請單 As String = "M"
        '會計科目 (account codes)
        Public puAC_Ce_現金 As String = "1111", puAC_Ce_應收帳款 As String = "1191", puAC_Ce_預付貨款 As String = "1261",
            puAC_Ce_進項稅額 As String = "1268", puAC_Ce_應付帳款 As String = "2171", puAC_Ce_預收貨款 As String = "2271",
            puAC_Ce_營業稅額 As String = "2204", puAC_Ce_儲值 As String = "2281", puAC_Ce_卡券 As String = "2282",
            puAC_Ce_訂金 As String = "2283", puAC_Ce_累計盈虧 As String = "3350", puAC_Ce_本期損益 As String = "3353",
            puAC_Ce_銷貨收入 As String = "4111", puAC_Ce_銷貨退回 As String = "4171", puAC_Ce_銷貨折扣 As String = "4191",
            puAC_Ce_銷貨折扣_抵扣積點 As String = "4192", puAC_Ce_服務收入 As String = "4611", puAC_Ce_運費收入 As String = "4612",
            puAC_Ce_進貨 As String = "5111", puAC_Ce_進貨其他費用 As String = "5121", puAC_Ce_銷貨運費 As String = "6131", puAC_Ce_儲值回饋 As String = "6141",
            puAC_Ce_消費回饋 As String = "6142", puAC_Ce_整批付款_匯款手續費 As String = "6151",
            puAC_Ce_產品出庫費用C866 As String = "6161", puAC_Ce_產品出庫費用C867 As String = "6162", puAC_Ce_產品出庫費用C868 As String = "6163"
        '收支碼 (TBB012) and payment codes
        Public Pu_TBB012_預收貨款 As String = "A01", Pu_TBB012_預付貨款 As String = "A02", Pu_TBB012_請款單 As String = "A03",
            Pu_TBB012_收入碼 As String = "A", Pu_TBB012_支出碼 As String = "B"
        Public puAllPay_InCode_銷貨收入 As String = "A", puAllPay_InCode_進貨退回 As String = "B", puAllPay_InCode_訂單訂金 As String = "C",
            puAllPay_InCode_其他收入 As String = "D", puAllPay_OutCode_採購訂金 As String = "E"
        Public pu_GAflagType_訂單 As String = "A", pu_GAflagType_採購 As String = "B"
        '單別 lists of TBB020 (in) and TBB018 (out) rows, put raw in an "in(...)"
        Public puInItemType As String = "'A','B','C'", puOutItemType As String = "'A','B','C'"

        ''' <summary>
        ''' Only the connection string is stored here; nothing is checked or connected until Open
        ''' runs.
        ''' </summary>
        Public Sub New(ByVal rDataBase As String)
            strConnTemp = rDataBase
        End Sub

        Public Function Open(ByRef rMsg As String) As Boolean
            Try
                Cn = New OleDbConnection(strConnTemp)
                ' A CommandTimeout of 600 seconds lets a long query run for up to ten minutes
                ' before the command fails.
                objCmd = New OleDbCommand With {.Connection = Cn, .CommandTimeout = 600}
                objAdapt = New OleDbDataAdapter
                ' The connection is opened last, so a failure here still leaves all three objects
                ' assigned, with rMsg set and False returned.
                Cn.Open()
                Return True
            Catch ex As Exception
                rMsg = ex.Message
                Return False
            End Try
        End Function

        ''' <summary>One-shot teardown; the instance can't be reopened.</summary>
        Public Function Close()
            ' The ?. calls let Close run on an instance that was never opened. The function has no
            ' declared type and returns Object, so the "" it returns carries no status.
            objAdapt?.Dispose()
            objCmd?.Dispose()
            Cn?.Close()
            Cn?.Dispose()
            objAdapt = Nothing : objCmd = Nothing : Cn = Nothing
            Return ""
        End Function

        ''' <summary>Takes the database type the program has set.</summary>
        Public Sub sub_OpenMain()
            PubDBType = Global.DorroVia.Fun_Days.PubDBType
        End Sub

        Public Function sqlstr(ByVal rValue As Object, ByVal bolNumeric As Boolean) As String
            Return Global.DorroVia.Fun_Days.SqlInsert(rValue, bolNumeric)
        End Function

        ''' <summary>Rows of byTSQL on DB; ErrMessage is "" on success.</summary>
        Public Function GetDataTable(ByRef DB As ClassDB, ByVal byTSQL As String, ByRef ErrMessage As String) As DataTable
            ' A table is returned even when the query fails: it holds whatever Fill had loaded,
            ' and ErrMessage holds the text. Callers must check ErrMessage, not the row count.
            GetDataTable = New DataTable
            ErrMessage = ""
            Try
                ' This sets the shared command of the DB passed in, not of Me, and replaces any
                ' CommandText left by an earlier call.
                DB.objCmd.CommandText = byTSQL
                DB.objAdapt.SelectCommand = DB.objCmd
                DB.objAdapt.Fill(GetDataTable)
            Catch ex As Exception
                ErrMessage = ex.Message
            End Try
        End Function
        Public Function GetDataTable(ByVal byTSQL As String, ByRef ErrMessage As String) As DataTable
            Return GetDataTable(Me, byTSQL, ErrMessage)
        End Function

        ''' <summary>First column of the first row as text, "" for none; an error is shown when bolShow.</summary>
        Public Function GetData(ByRef DB As ClassDB, ByVal bySql As String, Optional ByVal bolShow As Boolean = True) As String
            Return Global.DorroVia.Fun_Days.Fun_GetData(DB, bySql, bolShow)
        End Function
        Public Function GetData(ByVal bySql As String, Optional ByVal bolShow As Boolean = True) As String
            Return GetData(Me, bySql, bolShow)
        End Function
        ''' <summary>As GetData, but an error reaches the caller.</summary>
        Public Function GetDataNotTry(ByRef DB As ClassDB, ByVal bySql As String) As String
            DB.objCmd.CommandText = bySql
            ' ExecuteScalar gives Nothing when there are no rows and DBNull when the value is
            ' null; & "" turns both into "".
            Return DB.objCmd.ExecuteScalar() & ""
        End Function

        Public Function Exec_Sql(ByVal bySql As Object, Optional ByRef rCount As Object = 0, Optional ByVal bolShow As Boolean = True, Optional ByRef rErr As String = "") As Boolean
            ' rCount and rErr are passed ByRef straight through, so the caller sees the values
            ' that Fun_Days.Exec_Sql sets.
            Return Global.DorroVia.Fun_Days.Exec_Sql(Me, bySql, rCount, bolShow, rErr)
        End Function
    End Class

    ''' <summary>The library's own SQL Server connection, kept apart from DorroVia.ClassMSDB.</summary>
    Public Class ClassMSDB
        ''' <summary>
        ''' The objects already exist from construction, so Open only has to set the connection
        ''' string; unlike ClassDB, no adapter is ever linked to the command.
        ''' </summary>
        Public Cn As New SqlConnection
        Public objCmd As New SqlCommand
        Public objAdapt As New SqlDataAdapter
        Private strConnTemp As String
        Public Sub New(ByVal rDataBase As String)
            strConnTemp = rDataBase
        End Sub
        Public Function Open(ByRef rMsg As String) As Boolean
            Try
                ' The connection string is set inside Try, so an invalid one comes back as rMsg
                ' rather than as an exception.
                Cn.ConnectionString = strConnTemp
                Cn.Open()
                objCmd.Connection = Cn
                objCmd.CommandTimeout = 600
                Return True
            Catch ex As Exception
                rMsg = ex.Message
                Return False
            End Try
        End Function
        Public Function Close()
            ' After this, Open reaches Cn, which is now Nothing, inside its Try, so it returns
            ' False with that exception's message.
            objAdapt?.Dispose() : objCmd?.Dispose() : Cn?.Close() : Cn?.Dispose()
            objAdapt = Nothing : objCmd = Nothing : Cn = Nothing
            Return ""
        End Function
    End Class
End Namespace
