' Wraps one SQL Server connection together with a shared command and data adapter. The constructor
' only builds a connection string. Open applies that string and binds the command to the
' connection. Close disposes all three objects and sets them to Nothing, so an instance cannot be
' opened again after Close.
Imports System.Data.SqlClient

Public Class ClassDB
    Public Cn As New SqlConnection
    Public objCmd As New SqlCommand
    Public objAdapt As New SqlDataAdapter

    Dim strConnTemp As String
    ''' <summary>
    ''' Type 1 takes the _SER server settings from Days, and any other type takes the plain ones. A
    ''' non-blank rDataBase is used as the whole connection string instead.
    ''' </summary>
    Sub New(ByVal type As Integer, Optional ByVal rDataBase As String = "")
        If rDataBase.Trim = "" Then
            Select Case type
                Case 1
                    strConnTemp = "Data Source=" & Days.puPuServer_SER & ";Initial Catalog=" & Days.PuDataBase_SER & ";Persist Security Info=false;User ID=" & Days.PuUID_SER & ";Password=" & Days.PuPWD_SER & ";Connection Timeout=15"
                Case Else
                    strConnTemp = "Data Source=" & Days.PuServer & ";Initial Catalog=" & Days.PuDataBase & ";Persist Security Info=false;User ID=" & Days.PuUID & ";Password=" & Days.PuPWD & ";Connection Timeout=15"
            End Select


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
        GC.Collect()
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
