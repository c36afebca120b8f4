Partial Public Class frmItemQuest
    ''' <summary>How often the grid was scrolled while the pictures are shown.</summary>
    Private pub_sco_times As Integer = 0
End Class
