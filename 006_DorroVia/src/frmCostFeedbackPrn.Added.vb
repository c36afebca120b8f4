Partial Public Class frmCostFeedbackPrn
    ''' <summary>Font sizes of the title and of the body lines of the printout.</summary>
    Dim A_fontsize As Single = 10, A_fontsize2 As Single = 8
End Class
