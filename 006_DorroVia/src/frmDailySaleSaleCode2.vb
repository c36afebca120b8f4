Public Class frmDailySaleSaleCode2
    Dim lReturn As Boolean = False
    Public reflash1 As Boolean = False
    Private Sub frmDailySaleSaleCode2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>
    ''' The frequently sold items (TBA011PrCu, in its order), several may be selected; on 確定 aRet gets the plain items' codes and
    ''' aRetX the combination items' (TBA011.C51 set), which the sale screens add as lines and as combinations.
    ''' </summary>
    Public Function gHelp(ByRef aRet() As String, ByRef aRetX() As String, ByVal cMcode As String, Optional ByVal c1 As String = "", Optional ByVal c2 As String = "", Optional ByVal le1 As Boolean = False, Optional ByVal le2 As Boolean = False, Optional ByVal c3 As String = "", Optional ByVal c4 As String = "", Optional ByVal cForm As String = "") As Boolean
        lReturn = False
        DataGridView1.MultiSelect = True
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.DataSource = frmPickList.LoadRows(Me, "select a.A02 as A01,b.C01,b.C51 from TBA011PrCu a left join TBA011 b on a.A02=b.A01 order by a.C01,a.A02")
        ShowDialog()
        If Not lReturn Then Return False
        Dim rows As DataRow() = frmPickList.PickedRows(DataGridView1)
        If rows.Length = 0 Then Return False
        aRet = rows.Where(Function(r) Trim(r("C51") & "") = "").Select(Function(r) Trim(r("A01") & "")).ToArray
        aRetX = rows.Where(Function(r) Trim(r("C51") & "") <> "").Select(Function(r) Trim(r("A01") & "")).ToArray
        Return True
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
