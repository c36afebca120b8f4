' Wraps one database connection together with a command and a data adapter that callers use
' directly through the public fields. The wrapper comes in two parallel forms: one for OLE DB and
' one for the SQL Server client. The constructor only stores the connection string. Open applies
' that string, opens the connection and binds the command to it. Close disposes all three objects
' and sets the fields to Nothing, so a closed instance cannot be opened again.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Public Class ClassDB

    Public Cn As New OleDbConnection
    Public objCmd As New OleDbCommand
    Public objAdapt As New OleDbDataAdapter
    Private strConnTemp As String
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
        Return ""
    End Function

    Public Function Open(ByRef rMsg As String) As Boolean
        Try
            Cn.ConnectionString = strConnTemp
            Cn.Open()
            objCmd.Connection = Cn
            ' Commands run on this connection may wait up to 600 seconds before timing out.
            objCmd.CommandTimeout = 600

            Open = True
        Catch ex As Exception
            ' The message is taken from the VB Err object rather than from ex, and rMsg is left
            ' unchanged when the open succeeds.
            rMsg = Err.Description
            Open = False
        End Try
    End Function
End Class
Public Class ClassDBMS

    Public Cn As New SqlConnection
    Public objCmd As New SqlCommand
    Public objAdapt As New SqlDataAdapter
    Private strConnTemp As String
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
        Return ""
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
