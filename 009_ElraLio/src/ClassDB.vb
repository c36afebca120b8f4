Imports System.Data.SqlClient

''' <summary>
''' The updater's SQL Server connection, in the shape of EZGetImage's ClassDB. A non-blank rDataBase
''' is the whole connection string; otherwise it is built from the _SER fields of frmToolUp (type 1,
''' the only type the updater asks for).
''' </summary>
Public Class ClassDB
    Public Cn As New SqlConnection
    Public objCmd As New SqlCommand
    Public objAdapt As New SqlDataAdapter

    Dim strConnTemp As String
    Sub New(ByVal type As Integer, Optional ByVal rDataBase As String = "")
        If rDataBase.Trim = "" Then
            strConnTemp = "Data Source=" & frmToolUp.PuServer_SER & ";Initial Catalog=" & frmToolUp.PuDataBase_SER & ";Persist Security Info=false;User ID=" & frmToolUp.PuUID_SER & ";Password=" & frmToolUp.PuPWD_SER & ";Connection Timeout=15"
        Else
            strConnTemp = rDataBase
        End If
    End Sub

    Public Function Close()
        objAdapt.Dispose()
        objCmd.Dispose()
        Cn.Close()
        Cn.Dispose()
        objAdapt = Nothing
        objCmd = Nothing
        Cn = Nothing
        Close = ""
    End Function

    Function Open(ByRef rMsg As String) As Boolean
        Try
            Cn.ConnectionString = strConnTemp
            Cn.Open()
            objCmd.Connection = Cn
            objCmd.CommandTimeout = 600
            Return True
        Catch ex As Exception
            rMsg = Err.Description
            Return False
        End Try
    End Function
End Class
