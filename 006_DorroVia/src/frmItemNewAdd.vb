''' <summary>
''' 新建商品: the items that no goods receipt holds yet (TBA011 without TBB015 lines), newest (C22) first, with their prices
''' and stock; the items picked (aRets) are taken straight into a new goods receipt, which reads them from this owner.
''' </summary>
Public Class frmItemNewAdd
    Public aRets() As String

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>Shows the new items under title cTitle; True when items were picked and the receipt opened.</summary>
    Public Function gHelp(ByVal cTitle As String, ByVal cFname() As String, ByVal rColLen() As Double, ByVal aWhere() As String, ByVal aFind() As String) As Boolean
        lReturn = False
        If Trim(cTitle & "") <> "" Then Text = fw(cTitle)
        ShowRows(SqlTableP(AdoConn1, "select a.A01 as 商品代碼,a.C01 as 商品名稱,a.C30 as 條碼,a.C09 as 售價,a.C05 as 進貨價,a.C06 as 員工價," &
            Ft_IIF_Isnull("(select sum(x.C01) from TBB005 x where x.A01=a.A01)", "0") & " as 庫存,a.C22 as 建立日期 from TBA011 a" &
            " where not exists (select y.A01 from TBB015 y where y.C01=a.A01) order by a.C22 desc,a.A01"))
        ShowDialog()
        If Not lReturn Then Return False
        aRets = Picked().Select(Function(r) Trim(r("商品代碼") & "")).ToArray
        Dim f As New frmItemReceived With {.Owner = Me}
        f.ShowDialog()
        Return True
    End Function
End Class
