''' <summary>
''' 組合商品匯入: the sheet of bundle lines (from row 2: A bundle code, B item code, C quantity, D price, blank for the item's
''' price) written as the bundles' item lines (TBA011GRIT), each bundle's lines replaced and its price (TBA011 C09) set to
''' their total and its service lines (TBA011GRSA), as the bundle screen saves them.
''' </summary>
Public Class frmItemInput3
    Public Sub New()
        InitializeComponent()
        Fields = {"A01", "C01", "C02", "C03"} : NumberFields = {"C02"} : BlankZeroFields = {"C03"}
    End Sub

    ''' <summary>The bundle and the item must be in TBA011, and the item may not be a paired item (C51 Y).</summary>
    Protected Overrides Function CheckLine(ByVal r As DataRow) As String
        If SqlValueP(AdoConn1, "select A01 from TBA011 where A01=?", r("A01") & "") = "" Then Return fw("組合代碼不存在。")
        Dim it As DataTable = SqlTableP(AdoConn1, "select C09,C51 from TBA011 where A01=?", r("C01") & "")
        If it.Rows.Count = 0 Then Return fw("商品代碼不存在。")
        If Trim(it.Rows(0)("C51") & "") = "Y" Then Return fw("不可為,配對商品。")
        If CDBL_X(r("C03")) = 0 Then r("C03") = CDBL_X(it.Rows(0)("C09")).ToString
        Return ""
    End Function

    ''' <summary>Writes the bundles read in one transaction; iCount gets how many bundles were changed.</summary>
    Public Function gHelp(ByRef iCount As Integer) As Boolean
        lReturn = False
        ShowDialog()
        If Not lReturn Then Return False
        Dim bundles As List(Of String) = Lines.AsEnumerable.Select(Function(r) CStr(r("A01"))).Distinct.ToList
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
        Try
            For Each b As String In bundles
                SqlExecP(AdoConn1, "delete from TBA011GRIT where A01=?", b)
                Dim seq As Integer = 0, total As Double = 0
                For Each r As DataRow In Lines.Select("A01=" & SqlInsert(b, False))
                    Dim amt As Double = RoundS(CDBL_X(r("C02")) * CDBL_X(r("C03")), intRound)
                    seq += 1 : total += amt
                    SqlExecP(AdoConn1, "insert into TBA011GRIT (A01,A02,C01,C02,C03,C04) values (?,?,?,?,?,?)", b, seq, r("C01") & "", CDBL_X(r("C02")), CDBL_X(r("C03")), amt)
                Next
                total += CDBL_X(SqlValueP(AdoConn1, "select " & Ft_IIF_ISnull_Sum("C04") & " from TBA011GRSA where A01=?", b))
                SqlExecP(AdoConn1, "update TBA011 set C09=? where A01=?", total, b)
            Next
            AdoConn1.objCmd.Transaction.Commit()
            iCount = bundles.Count
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
            Return False
        End Try
        Return True
    End Function
End Class
