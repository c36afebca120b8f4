Imports NPOI.SS.UserModel
''' <summary>
''' 匯入 of the locations' prices: the sheet that 查詢/匯出 (frmItemWHSaleOutput) writes (row 3 the titles: 代碼, 商品名稱
''' and a location's name, or code, over each price column; from row 4 the items) written as the items' prices at those
''' locations (TBA011WH: A01 item, A02 location, C01 price); a blank or 0 price is left as it is.
''' </summary>
Public Class frmItemInput4
    Public Sub New()
        InitializeComponent()
        FirstRow = 4
    End Sub

    ''' <summary>Fields: A01, the name, then the location (TBA106) of each price column.</summary>
    Protected Overrides Sub ReadTitles(ByVal sh As ISheet)
        TitleFields(sh, {"A01", "Name"}, "TBA106")
    End Sub

    ''' <summary>On 確定 the prices read are written in one transaction.</summary>
    Private Sub frmItemInput4_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        WriteTitledValues(Sub(r, wh, price)
                              If SqlExecP(AdoConn1, "update TBA011WH set C01=? where A01=? and A02=?", price, r("A01") & "", wh) = 0 Then
                                  SqlExecP(AdoConn1, "insert into TBA011WH (A01,A02,C01) values (?,?,?)", r("A01") & "", wh, price)
                              End If
                          End Sub)
    End Sub
End Class
