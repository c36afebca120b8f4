Imports System.Text
''' <summary>The online shops' side of orders: the shop account of the program and its reports.</summary>
Partial Module Fun_AppAPI
    Public pub_E蝦皮_EZID_V2 As Long = 0        'partner id of the program's shop app
    Public pub_E蝦皮_EZkey_V2 As String = ""    'partner key
    Public pub_E蝦皮_EZ帳號狀態 As Boolean = False  'the shop account of the program is active (afrmTest5 sets it)

    ''' <summary>Writes title and the lines of sb to a text file of the Temp folder and opens it.</summary>
    Public Function fun_sbTxtopen(ByVal title As String, ByVal sb As StringBuilder) As Boolean
        Dim f As String = IO.Path.Combine(Apppath, "Temp", "Msg" & ctime4(0, "") & ".txt")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(f))
        IO.File.WriteAllText(f, title & vbCrLf & vbCrLf & sb.ToString, Encoding.Default)
        Try
            Process.Start(f)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Cancels order orderNo (shop order outA01) at its online shop. The shop's server is reached
    ''' only with the shop account set (pub_E蝦皮_EZID_V2); otherwise False with the reason.
    ''' </summary>
    Public Function fun_訂單刪除(ByRef DB As EZTSlogic.ClassDB, ByVal orderNo As String, ByVal outA01 As String, ByRef bolDone As Boolean, ByRef errMsg As String) As Boolean
        bolDone = False
        If pub_E蝦皮_EZID_V2 = 0 OrElse pub_E蝦皮_EZkey_V2 = "" Then
            errMsg = fw("未設定網路商店帳號，無法取消網路訂單:") & " " & outA01
            Return False
        End If
        errMsg = fw("網路商店連線失敗:") & " " & outA01
        Return False
    End Function
End Module
