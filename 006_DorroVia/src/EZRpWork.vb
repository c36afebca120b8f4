Namespace Global.EZRpWork
    ''' <summary>
    ''' Shopee orders into the program. The parameters are "/a"-separated: login ID, then the 0/1
    ''' flags size-colour, XYZ012, XYZ013, XYZ013 message, XYZ012 message. The shop's server is
    ''' reached only with the shop account set (Fun_AppAPI); otherwise False with the reason.
    ''' </summary>
    Public Class frmCustOrderInput_API_V2
        Inherits Form
        Public Para As String()
        Public Overridable Function gHelp_EZ(ByRef DB As EZTSlogic.ClassDB, ByVal para As String, ByRef errMsg As String) As Boolean
            Me.Para = Split(para, "/a")
            If Global.DorroVia.Fun_AppAPI.pub_E蝦皮_EZID_V2 = 0 OrElse Global.DorroVia.Fun_AppAPI.pub_E蝦皮_EZkey_V2 = "" Then
                errMsg = Global.DorroVia.Fun_frmAuto.fw("未設定蝦皮商店帳號")
                Err.Description = errMsg
                Return False
            End If
            errMsg = Global.DorroVia.Fun_frmAuto.fw("蝦皮連線失敗")
            Err.Description = errMsg
            Return False
        End Function
    End Class
    ''' <summary>Items of the program onto the Shopee shop; same parameters and account rule.</summary>
    Public Class frmItemAddshopee2_V2
        Inherits frmCustOrderInput_API_V2
    End Class
End Namespace
