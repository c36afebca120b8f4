' Builds a temporary supplier-price table for items and dispatches the form's print button to one
' of several reports chosen by radio buttons. CreateTempS writes rows with a SELECT INTO through
' the supplied database command. Button1_Click checks the matching permission flag, adjusts the
' date box TxtDay depending on which form owns this one, and then opens a child form or runs a
' report routine.
Option Strict Off
Imports System.Data.OleDb
Partial Public Class prnItemList
    Inherits System.Windows.Forms.Form

    Private Sub CreateTempS(ByRef DB As EZTSlogic.ClassDB)
        Dim tmpSQL As String
        tmpSQL = " select a.A01 as 廠商代碼,a.A02 as 商品代碼,c.C01 as 商品名稱,b.C01 as 廠商名稱,b.C02 as 廠商簡稱,a.C01 as 進貨價 "
        ' SELECT INTO creates a new table named by Ft_TableTemp("prnItemList") and fills it with
        ' the joined rows.
        tmpSQL = tmpSQL & " into " & Ft_TableTemp("prnItemList")

        tmpSQL = tmpSQL & " from ((TBA006item a inner join TBA006 b on a.A01=b.A01)"
        tmpSQL = tmpSQL & " inner join TBA011 c  on a.A02=c.A01) "
        ' The constant true condition lets each optional filter be appended with a leading " and
        ' ".
        tmpSQL = tmpSQL & " Where 1=1 "
        ' A blank item box adds no filter, so every supplier-item pair is copied; single quotes
        ' are doubled so the typed code stays one string literal.
        If Fun_App10.Trim(TxtItem.Text) <> "" Then tmpSQL = tmpSQL & " and A.A02 = '" & Replace(TxtItem.Text, "'", "''") & "'"
        tmpSQL = tmpSQL & " order by a.C01,a.A01 "

        DB.objCmd.CommandText = tmpSQL
        DB.objCmd.ExecuteNonQuery()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If rb庫存.Checked = True Then
            If le_1033_Exe = True Then
                ' The far-future date is used unless the owner is frmMainprnSale2, where the
                ' existing date is kept.
                If Owner Is Nothing Then
                    TxtDay.Text = "2999/12/31"
                ElseIf Owner.Name <> "frmMainprnSale2" Then
                    TxtDay.Text = "2999/12/31"
                End If

                Dim resText As String = ""
                Dim resPrice As Boolean
                ' On a false result the explanation text filled in by the check is shown and
                ' nothing opens.
                resPrice = pri_ck_商品權限(resText)
                If resPrice = False Then
                    MsgBox(resText)
                    Return
                End If
                lblimg.Visible = True : lblimg.Refresh()
                Dim TmpF As New prnItemList3
                TmpF.Owner = Me
                TmpF.TL.Text = TL.Text

                Dim aa, bb As String
                aa = TxtItem.Text.Trim
                bb = ComboWarehouse.SelectedValue.ToString.Trim
                TmpF.gHelp(aa, bb, "0")
                lblimg.Visible = False : lblimg.Refresh()
            Else
                MsgBox(" 無【商品異動明細表】執行權，無法使用此功能!!" & vbCrLf2 & " 可至【主畫面權限】【功能權限】" & vbCrLf2 & " 修改此帳號權限。")
            End If
        ElseIf rb成本.Checked = True Then
            If le_1033_Exe = True Then
                If Owner Is Nothing Then
                    TxtDay.Text = "2999/12/31"
                    ' TxtDay is reset to Fun_Days.Cdays() after the report, unlike the stock
                    ' branch, which leaves the far-future date in place.
                    subPrn成本異動2()
                    TxtDay.Text = Fun_Days.Cdays()

                ElseIf Owner.Name = "frmMainprnSale2" Then
                    subPrn成本異動2()
                Else
                    TxtDay.Text = "2999/12/31"
                    subPrn成本異動2()
                    TxtDay.Text = Fun_Days.Cdays()
                End If
            Else
                MsgBox(" 無【商品異動明細表】執行權，無法使用此功能!!" & vbCrLf2 & " 可至【主畫面權限】【功能權限】" & vbCrLf2 & " 修改此帳號權限。")
            End If
        ElseIf rb廠商.Checked = True Then
            subPrn廠商進價()

        ElseIf rbinout.Checked = True Then
            If le_1066_Exe = True Then
                Dim pfrm As New prnSaleItemInfo
                pfrm.TxtItem.Text = TxtItem.Text : pfrm.TL.Text = TL.Text
                pfrm.Owner = Me
                pfrm.ShowDialog()
            Else
                MsgBox(" 無【商品周轉日分析】執行權，無法使用此功能!!" & vbCrLf2 & " 可至【主畫面權限】【功能權限】" & vbCrLf2 & " 修改此帳號權限。")
            End If
        ElseIf rb備貨.Checked = True Then
            Dim pfrm As New prnInvtryAutoQty
            pfrm.Owner = Me
            pfrm.ShowDialog()
        End If

    End Sub


End Class
