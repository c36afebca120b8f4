Imports System.Net

Public Class MyWebClient
    Inherits WebClient

    Private m_timeout As Integer = 30000 ' 預設時間 (毫秒) = 30秒 

    '方法 - 無參數 
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Timeout is in milliseconds.
    ''' </summary>
    Public Sub New(ByVal timeout As Integer)
        m_timeout = timeout
    End Sub

    ' 方法 - 設定 、 取得 客製化 Timeout 
    Public Property Timeout() As Integer
        Get
            Return m_timeout
        End Get
        Set(ByVal value As Integer)
            m_timeout = value
        End Set
    End Property

    ' 方法 - 複寫 (繼承使用) GetWebRequest 、 設定 客製化 Timeout 
    Protected Overrides Function GetWebRequest(ByVal address As System.Uri) As System.Net.WebRequest
        Dim requestClone As System.Net.WebRequest
        requestClone = MyBase.GetWebRequest(address)
        ' Applied to every request this client creates, since the base WebClient offers no timeout
        ' setting of its own.
        requestClone.Timeout = m_timeout
        Return requestClone
    End Function

End Class
