Public Class frmCusomerQuest
    Dim lReturn As Boolean = False
    Private Sub frmCusomerQuest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>
    ''' The customer query: runs cnStr (the caller's SQL; when it names no filter, the keyword a9 in the code, name or mobile) and
    ''' shows its columns under the titles cFname(1..); on 確定 aRet(1..) get the picked row's columns in order (1 the code, 2 the name).
    ''' </summary>
    Public Function gHelp(ByVal cHname As Object, ByVal cnStr As Object, ByRef cFname As Object, ByRef rColLen As Object, ByRef aRet As Object, ByRef aSelFlag As Object, Optional ByVal a7 As Object = Nothing, Optional ByVal a8 As Object = Nothing, Optional ByVal a9 As Object = Nothing, Optional ByVal a10 As Object = Nothing, Optional ByVal a11 As Object = Nothing, Optional ByVal a12 As Object = Nothing) As Boolean
        lReturn = False
        Text = cHname & ""
        Dim k As String = "%" & Trim(a9 & "") & "%"
        If Trim(a9 & "") <> "" AndAlso InStr(cnStr & "", " where 1=0 ") > 0 Then
            frmPickList.ShowQuery(Me, DataGridView1, Replace(cnStr & "", " where 1=0 ", " where A01 like ? or C02 like ? or C08 like ? "), cFname, k, k, k)
        Else
            frmPickList.ShowQuery(Me, DataGridView1, cnStr & "", cFname)
        End If
        ShowDialog()
        Return lReturn AndAlso frmPickList.PickToArray(DataGridView1, aRet)
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
