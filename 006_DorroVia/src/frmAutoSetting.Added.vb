Partial Public Class frmAutoSetting
    ''' <summary>The connection to the vendor's server that frmSP2/frmSP3 open and hand back.</summary>
    Dim AdoSer As EZTSlogic.ClassMSDB
End Class
