Imports EZTSlogic

Partial Public Class frmInvtryChange
	Inherits System.Windows.Forms.Form

#Region "Windows 窗體設計工具產生的程式碼 "
#End Region 
End Class
