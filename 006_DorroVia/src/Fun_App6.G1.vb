Partial Module Fun_App6
    ''' <summary>The custom Excel template print of a document under its other name (pub_套印跑法 format "C").</summary>
    Public Function fun_Exceldefprn3(ByVal by單據 As String, ByVal by單號 As String, ByVal le顯示 As Boolean, ByRef ref檔案位置 As String,
                                     ByRef ref副屬檔名 As String, ByRef ref設定顯示 As Boolean, ByRef referrMessage As String) As Boolean
        Return fun_Exceldefprn2(by單據, by單號, le顯示, ref檔案位置, ref副屬檔名, ref設定顯示, referrMessage)
    End Function
End Module
