' Expiry of the spending rebates (helper G2b).
Partial Module Fun_App8
    ''' <summary>Rebates (TBB150) past their validity (C04) before day: what is left of them (C05 less C06) is written off (C07).</summary>
    Public Function fun_AD_TBB150_UpZero(ByRef DB As EZTSlogic.ClassDB, ByVal day As String, Optional ByRef refmsg As String = "") As Boolean
        Try
            SqlP_Exec(DB, "update TBB150 set C07=C05-C06 where C04<? and C05-C06-C07>0", day)
            Return True
        Catch ex As Exception
            refmsg = ex.Message
            Return False
        End Try
    End Function
End Module
