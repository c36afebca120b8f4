Imports Xunit
Imports DorroVia

' The code change frmItemCh: an account the program posts to by its constant code is refused before the database; a staff,
' bundle or item code goes on to the database with the tables that the callers' delete checks name.
Public Class FrmItemChTests
    <Fact>
    Public Sub Fixed_account_is_refused_and_staff_bundle_and_item_codes_reach_their_tables()
        Dim keep = Fun_Days.AdoConn1
        Fun_Days.AdoConn1 = NoServer()
        Try
            Using f As New frmItemCh
                Assert.Equal(Fun_frmAuto.fw("錯誤!!此科目是系統拋轉傳票的固定科目，無法修改代碼!!"), f.ChangeCode("frmACS", Fun_Days.AdoConn1.puAC_Ce_本期損益, "3999"))
                For Each owner As String In {"frmEmployee", "frmItemGroup", "frmItem"}
                    Assert.ThrowsAny(Of Exception)(Function() f.ChangeCode(owner, "OLD1", "NEW1"))
                Next
            End Using
            Dim staff = frmItemCh.CodeColumns("frmEmployee").Select(Function(t) t(0) & "." & t(1)).ToList
            Dim bundle = frmItemCh.CodeColumns("frmItemGroup").Select(Function(t) t(0) & "." & t(1)).ToList
            Assert.Equal({"TBA007.A01", "TBA011.A01"}, {staff(0), bundle(0)})
            Assert.Contains("TBB009.C05", staff)
            Assert.True({"TBB011LGR.C01", "TBB011GR.C01", "TBB011RGR.C01", "TBA011GRIT.A01"}.All(Function(c) bundle.Contains(c)))
        Finally
            Fun_Days.AdoConn1 = keep
        End Try
    End Sub
End Class
