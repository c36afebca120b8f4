Partial Public Class prnItemOrderDl_SP
    Inherits System.Windows.Forms.Form

    Private Sub CreateTemp(ByRef DB As EZTSlogic.ClassDB)
        pub_ItemOrderTemp(DB, Me)
    End Sub

    ''' <summary>The items of the work table CreateTemp built (one row an item), those short or not as ComboQty asks when the
    ''' report shows the difference (ComboC45 not "3"); False with the error in rErr.</summary>
    Private Function getprndt(ByRef dt As DataTable, ByRef rErr As String) As Boolean
        Try
            Dim w As String = ""
            If ComboC45.SelectedValue & "" <> "3" Then
                Select Case Trim(ComboQty.SelectedValue & "")
                    Case "0" : w = " where 差額<0"
                    Case "1" : w = " where 差額>=0"
                    Case "2" : w = " where 差額=0"
                End Select
            End If
            dt = AdoConn1.GetDataTable(AdoConn1, "select 商品代碼,商品名稱,條碼,訂單數量,目前庫存,差額,單位,單價,折扣,金額,配組,採購未到 from " & Ft_Tb("prnItemOrderMoth") & w & " order by 商品代碼,配組", rErr)
            Return rErr = ""
        Catch ex As Exception
            rErr = ex.Message
            Return False
        End Try
    End Function
End Class
