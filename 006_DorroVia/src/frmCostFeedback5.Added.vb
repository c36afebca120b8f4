Partial Public Class frmCostFeedback5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The grid code reads the column indexes declared as ColDL, Col類別代號 ... and Co2DL to Co5DL
    ''' under these names.
    ''' </summary>
    Private Const Co1D As Integer = ColDL, Co1類別代號 As Integer = Col類別代號, Co1類別名稱 As Integer = Col類別名稱,
                  Co1項目代號 As Integer = Col項目代號, Co1項目名稱 As Integer = Col項目名稱, Co1紅藍標 As Integer = Col紅藍標,
                  Co2D As Integer = Co2DL, Co3D As Integer = Co3DL, Co4D As Integer = Co4DL, Co5D As Integer = Co5DL
End Class
