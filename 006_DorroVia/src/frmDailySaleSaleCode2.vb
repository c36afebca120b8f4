Public Class frmDailySaleSaleCode2
    Dim lReturn As Boolean = False
    Public reflash1 As Boolean = False
    ' Opened by the POS as its panel (le1): each 確定 adds the picked goods to the sale there, and the panel stays until hidden.
    Dim lPanel As Boolean = False
    Private Sub frmDailySaleSaleCode2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>
    ''' The frequently sold items (TBA011PrCu, in its order), several may be selected; on 確定 aRet gets the plain items' codes and
    ''' aRetX the combination items' (TBA011.C51 set), which the sale screens add as lines and as combinations. With le1 the list
    ''' is the POS's panel: it shows beside the POS (the open form cForm) and returns at once, and each 確定 hands the picks to
    ''' the POS's add_new_1.
    ''' </summary>
    Public Function gHelp(ByRef aRet() As String, ByRef aRetX() As String, ByVal cMcode As String, Optional ByVal c1 As String = "", Optional ByVal c2 As String = "", Optional ByVal le1 As Boolean = False, Optional ByVal le2 As Boolean = False, Optional ByVal c3 As String = "", Optional ByVal c4 As String = "", Optional ByVal cForm As String = "") As Boolean
        lReturn = False
        DataGridView1.MultiSelect = True
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.DataSource = frmPickList.LoadRows(Me, "select a.A02 as A01,b.C01,b.C51 from TBA011PrCu a left join TBA011 b on a.A02=b.A01 order by a.C01,a.A02")
        If le1 Then
            lPanel = True
            Owner = Application.OpenForms(cForm)
            Show()
            Return False
        End If
        ShowDialog()
        Return lReturn AndAlso pri_Picked(aRet, aRetX)
    End Function

    Private Function pri_Picked(ByRef aRet() As String, ByRef aRetX() As String) As Boolean
        Dim rows As DataRow() = frmPickList.PickedRows(DataGridView1)
        If rows.Length = 0 Then Return False
        aRet = rows.Where(Function(r) Trim(r("C51") & "") = "").Select(Function(r) Trim(r("A01") & "")).ToArray
        aRetX = rows.Where(Function(r) Trim(r("C51") & "") <> "").Select(Function(r) Trim(r("A01") & "")).ToArray
        Return True
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        If Not lPanel Then Close() : Exit Sub
        Dim aRet() As String = Nothing, aRetX() As String = Nothing
        If Not pri_Picked(aRet, aRetX) OrElse Not TypeOf Owner Is frmDailySalePOSEZ Then Exit Sub
        ' add_new_1 takes Nothing for no goods of a kind; one plain item alone is a single entry, as a scanned one.
        If aRet.Length = 0 Then aRet = Nothing
        If aRetX.Length = 0 Then aRetX = Nothing
        CType(Owner, frmDailySalePOSEZ).add_new_1(aRet, aRetX, aRet IsNot Nothing AndAlso aRet.Length = 1 AndAlso aRetX Is Nothing)
    End Sub

    ''' <summary>The POS's panel only hides when the user closes it while the POS is shown, for the POS to show it again.</summary>
    Private Sub frmDailySaleSaleCode2_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If lPanel AndAlso e.CloseReason = CloseReason.UserClosing AndAlso Owner IsNot Nothing AndAlso Owner.Visible Then
            e.Cancel = True
            Hide()
        End If
    End Sub
End Class
