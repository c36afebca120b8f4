' Handlers on the inventory print form for choosing items and saving report options. LinkLabel2
' opens a multi-select item picker and joins the chosen codes into one comma-separated string,
' stored in TxtItem2's Text and Tag. TxtItem2 is then laid over TxtItem. Double-clicking TxtItem
' runs a single-item lookup instead. LinkLabel3 shows or hides panel panB, and btnBC hides it and
' passes each checkbox state to ini_rw under "prnInvtry".
Partial Public Class prnInvtry
    Inherits System.Windows.Forms.Form

#Region "Search Items"
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim As1() As String = Nothing
        Dim strType As String = ""
        Dim bSuccess As Boolean = False
        Dim rVal As String = ""
        Try '20200411 - 品號查詢可多點
            ' Clear any earlier selection first, so a cancelled or failed pick leaves no stale
            ' list behind.
            TxtItem2.Text = ""
            TxtItem2.Tag = ""
            TxtItem2.BackColor = UnLockColor
            TxtItem.Text = ""
            Dim iAllItem As Boolean = False 'true表示不讀取完整品號清單
            Dim iSQLwhere As String = ""
            Dim frmHd As Form = Me
            Dim iHideColumn As DataTable = Nothing
            Dim bHideColumn As Boolean = False
            Dim sqlIni As String = ""
            Dim iAllwhs As Boolean = False  'ture 表示不傳入 PuWarehouse
            My.Forms.frmItemSelectAll.gHelp(As1, "0", "2", "", strType, PuWarehouse, iAllItem, iSQLwhere, frmHd, iHideColumn, bHideColumn, sqlIni, iAllwhs)
            ' If the picker leaves As1 as Nothing, reading Length throws and the Catch hides
            ' TxtItem2. A blank first code counts as no selection.
            If As1.Length > 0 AndAlso Trim(As1(0)) <> "" Then
                For n As Integer = 0 To As1.Length - 1
                    ' Each code is passed through SqlInsert and followed by a comma, so two codes
                    ' give "a,b," before trimming.
                    rVal += String.Format("{0},", SqlInsert(As1(n), False))
                    bSuccess = True
                Next
            End If
            If rVal.Length > 0 Then
                ' Drop the trailing comma, so "a,b," becomes "a,b". An empty result stays empty.
                rVal = rVal.Substring(0, rVal.Length - 1)
            End If
            TxtItem2.Tag = rVal
            TxtItem2.Text = rVal
            If bSuccess Then
                ' TxtItem2 takes TxtItem's position and width only when at least one code was
                ' added.
                TxtItem2.Visible = True
                TxtItem2.Left = TxtItem.Left
                TxtItem2.Top = TxtItem.Top
                TxtItem2.Width = TxtItem.Width
            End If

        Catch ex As Exception
            ' On any error, hide and clear the list so no partial selection is used.
            TxtItem2.Visible = False
            TxtItem2.Tag = ""
            TxtItem2.Text = ""
        End Try
    End Sub
    Private Sub TxtItem_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtItem.DoubleClick
        Dim As1() As String = Nothing
        Dim As2() As String = Nothing
        Dim Bl1 As Boolean = False
        Dim Tb1 As New DataTable
        Dim sSqlW As String = ""
        Dim sTmp As String = ""
        ' itemqryhead fills As1 and sets Bl1. On success, element 1 of As1 becomes the item code.
        itemqryhead(As1, As2, Bl1, Tb1, Me, sSqlW, sTmp, False)
        If Bl1 Then
            TxtItem.Text = As1(1)
        Else
            TxtItem.Text = ""
        End If
    End Sub
#End Region
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        If panB.Visible = False Then
            panB.Visible = True
        Else
            panB.Visible = False
        End If
    End Sub
    Private Sub btnBC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBC.Click
        panB.Visible = False
        Try
            ' The panel is already hidden before the Try, and any exception here is swallowed, so
            ' it stays closed even if saving fails.
            ini_rw("prnInvtry", "ckBarCode", ckBarCode.Checked, True, True)   '報表紀錄
            ini_rw("prnInvtry", "CkPage", CkPage.Checked, True, True)         '報表紀錄
            ini_rw("prnInvtry", "ckImage", ckImage.Checked, True, True)       '報表設定 有無圖片(明細才有圖片)
            ini_rw("prnInvtry", "ckCosts", ckCosts.Checked, True, True)       '報表設定 有無成本
            ini_rw("prnInvtry", "ckOrder", ckOrder.Checked, True, True)       '報表設定 是否依單別、單號排序
            ini_rw("prnInvtry", "ckItemPS", ckItemPS.Checked, True, True)       '報表設定 是否依 品號群組
            ini_rw("prnInvtry", "ckItemPS1", ckItemPS1.Checked, True, True)       '報表設定 是否依 商品集合
        Catch ex As Exception

        End Try
    End Sub
End Class
