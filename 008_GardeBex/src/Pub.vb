Imports System.Data.SqlClient

''' <summary>
''' What the purchase wizard reads from Pub beside the newline of DorroVia's Pub.vb (linked in): the
''' start arguments "&lt;type&gt;/*/&lt;account&gt;/*/END", the server connection (its server from hiSys.ini
''' [SERVER] Server=, as the main program reads it) and its two readers.
''' </summary>
Partial Public Class Pub
    Public SysType As String = ""
    Public myDBID As String = ""
    Public puTest As Boolean = False
    Public Connf As New SqlConnection("Data Source=" & Ini_Key_get(Application.StartupPath & "\hiSys.ini", "SERVER", "Server") & ";Initial Catalog=ralsalioTool;Persist Security Info=false;User ID=<db_user>;Password=<db_password>;Connection Timeout=15")

    Public Sub New()
        Dim args() As String = Split(Command(), "/*/")
        SysType = args(0).Trim
        If args.Length > 1 Then myDBID = args(1).Trim
    End Sub

    ''' <summary>Fills rTable from rSql; False with the message in rMsg when the server fails.</summary>
    Public Function OP_Rec(ByRef rConn As SqlConnection, ByRef rTable As DataTable, ByVal rSql As String, ByRef rMsg As String) As Boolean
        Try
            If rConn.State <> ConnectionState.Open Then rConn.Open()
            Using da As New SqlDataAdapter(rSql, rConn)
                da.Fill(rTable)
            End Using
            Return True
        Catch ex As Exception
            rMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>Opens a reader on rSql; False with the message in rMsg when the server fails.</summary>
    Public Function OP_DataRead(ByRef rConn As SqlConnection, ByRef rReader As SqlDataReader, ByVal rSql As String, ByRef rMsg As String) As Boolean
        Try
            If rConn.State <> ConnectionState.Open Then rConn.Open()
            rReader = New SqlCommand(rSql, rConn).ExecuteReader()
            Return True
        Catch ex As Exception
            rMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The virtual remittance account: strNO and its check digit, the last digit of the two weighted
    ''' checks of the number and of the amount (as ClasspayAccount of DorroVia reckons it).
    ''' </summary>
    Public Function fun取得虛擬帳號(ByVal strNO As String, ByVal strMoney As String) As String
        Dim introad2() As Integer = Enumerable.Range(1, strMoney.Length).Reverse().ToArray()
        Dim sum As Integer = fun取得檢核碼(strNO, {4, 5, 6, 7, 8, 9, 1, 2, 3, 4, 5, 6, 7}) + fun取得檢核碼(strMoney, introad2)
        Return strNO & (sum Mod 10)
    End Function

    Private Function fun取得檢核碼(ByVal arr字串 As String, ByVal arr權數() As Integer) As Integer
        Dim xInecheck As Integer = 0
        For i As Integer = 0 To arr字串.Length - 1
            xInecheck += CInt(CStr(arr字串(i))) * arr權數(i) Mod 10
        Next
        Return (10 - xInecheck Mod 10) Mod 10
    End Function
End Class

Partial Module M_Liu
    ''' <summary>The caption of the wizard's message boxes.</summary>
    Public tit As String = "購買流程"
End Module
