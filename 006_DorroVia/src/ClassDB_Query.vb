' Two connection holders, one for OleDb and one for SQL Server through SqlClient, share one
' lifecycle. The constructor only stores the connection string, and Open applies it and binds
' objCmd to Cn with a 600-second timeout. Callers then use the public command and adapter, and
' Close disposes and clears all three.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Public Class ClassAssDB

    Public Cn As New OleDb.OleDbConnection
    Public objCmd As New OleDb.OleDbCommand
    Public objAdapt As New OleDb.OleDbDataAdapter
    Dim strConnTemp As String

    Public Sub New(ByVal rDataBase As String)
        strConnTemp = rDataBase
    End Sub

    ''' <summary>
    ''' Close sets the fields to Nothing, so a later Open fails inside its Try and returns False;
    ''' the returned empty string carries no status.
    ''' </summary>
    Public Function Close()
        objAdapt.Dispose()
        objCmd.Dispose()
        Cn.Close()
        Cn.Dispose()

        objAdapt = Nothing
        objCmd = Nothing
        Cn = Nothing

        GC.Collect()
        Close = ""
    End Function
    ''' <summary>
    ''' On failure rMsg receives the error text and the result is False; on success rMsg is left as
    ''' passed.
    ''' </summary>
    Public Function Open(ByRef rMsg As String) As Boolean
        Try

            Cn.ConnectionString = strConnTemp
            Cn.Open()
            objCmd.Connection = Cn
            objCmd.CommandTimeout = 600
            Open = True

        Catch ex As Exception

            rMsg = Err.Description
            Open = False

        End Try

    End Function

    ''' <summary>
    ''' Reads through DB's command and adapter, not this instance's; on error ErrMessage is set and
    ''' the table may be empty or partly filled.
    ''' </summary>
    Public Function GetDataTable(ByRef DB As EZTSlogic.ClassDB, ByVal byTSQL As String, ByRef ErrMessage As String) As DataTable
        GetDataTable = New DataTable
        ErrMessage = ""
        Try

            DB.objCmd.CommandText = byTSQL
            DB.objAdapt.SelectCommand = DB.objCmd
            DB.objAdapt.Fill(GetDataTable)

        Catch ex As Exception
            ErrMessage = Err.Description
        End Try
    End Function
End Class

Public Class ClassMSDB

    Public Cn As New SqlConnection
    Public objCmd As New SqlCommand
    Public objAdapt As New SqlDataAdapter
    Dim strConnTemp As String

    Public Sub New(ByVal rDataBase As String)
        strConnTemp = rDataBase
    End Sub

    Public Function Close()
        objAdapt.Dispose()
        objCmd.Dispose()
        Cn.Close()
        Cn.Dispose()

        objAdapt = Nothing
        objCmd = Nothing
        Cn = Nothing

        GC.Collect()
        Close = ""
    End Function
    Public Function Open(ByRef rMsg As String) As Boolean
        Try

            Cn.ConnectionString = strConnTemp
            Cn.Open()
            objCmd.Connection = Cn
            objCmd.CommandTimeout = 600
            Open = True


        Catch ex As Exception

            rMsg = Err.Description
            Open = False

        End Try

    End Function

End Class
