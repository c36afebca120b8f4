Imports NPOI.SS.UserModel
''' <summary>
''' 整批新增 of the customer levels' item discounts: the sheet that 查詢/匯出 (frmCusSalesOffPut) writes (row 3 the titles:
''' 代碼/條碼, 商品名稱, 優惠方式 and a customer level's name, or code, over each value column; from row 4 the items, 折數 or
''' 特價 in C) written as the items' discounts for those levels (TBA011Pr: A01 level, A02 item, A03 B, C01 value, C03 A 折數 or
''' B 特價); a blank or 0 value is left as it is.
''' </summary>
Public Class frmItemInput5
    Public Sub New()
        InitializeComponent()
        FirstRow = 4
    End Sub

    ''' <summary>Fields: the item, its name, the kind, then the customer level (TBA011PrTy) of each value column.</summary>
    Protected Overrides Sub ReadTitles(ByVal sh As ISheet)
        TitleFields(sh, {"A02", "Name", "C03"}, "TBA011PrTy")
    End Sub

    ''' <summary>The item is found by code or barcode (its code is kept); the kind must be 折數 or 特價.</summary>
    Protected Overrides Function CheckLine(ByVal r As DataRow) As String
        Dim code As String = SqlValueP(AdoConn1, "select A01 from TBA011 where A01=? or C30=?", r("A02") & "", r("A02") & "").Trim
        If code = "" Then Return fw("商品代碼不存在。")
        r("A02") = code
        Select Case Trim(r("C03") & "")
            Case fw("折數"), "折數" : r("C03") = "A"
            Case fw("特價"), "特價" : r("C03") = "B"
            Case Else : Return fw("優惠方式請輸入折數或特價。")
        End Select
        Return ""
    End Function

    ''' <summary>On 確定 the discounts read are written in one transaction.</summary>
    Private Sub frmItemInput5_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        WriteTitledValues(Sub(r, lv, v)
                              If SqlExecP(AdoConn1, "update TBA011Pr set C01=?,C03=? where A01=? and A02=? and A03='B'", v, r("C03") & "", lv, r("A02") & "") = 0 Then
                                  SqlExecP(AdoConn1, "insert into TBA011Pr (A01,A02,A03,C01,C03) values (?,?,'B',?,?)", lv, r("A02") & "", v, r("C03") & "")
                              End If
                          End Sub)
    End Sub
End Class
