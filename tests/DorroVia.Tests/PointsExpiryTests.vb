Imports Xunit
Imports DorroVia

' Earned points (TBB152.C04): the day they expire, which the start-up's zeroing (C04 <= today) and the expiry notice read; no database is needed.
Public Class PointsExpiryTests
    <Fact>
    Public Sub Points_expire_the_set_months_after_they_are_earned_and_never_while_none_is_set()
        Dim old As String = PuC804
        Try
            PuC804 = "1" : Assert.Equal("2026/02/28", fun_積點到期日("2026/01/31"))
            PuC804 = "0" : Assert.Equal("2999/12/31", fun_積點到期日("2026/01/31"))
        Finally
            PuC804 = old
        End Try
    End Sub
End Class
