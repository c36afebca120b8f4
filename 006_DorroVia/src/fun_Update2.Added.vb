Partial Module fun_Update2
    ''' <summary>Default account codes a store without its own takes: cash and receivables (as ClassDB's), and bank deposits
    ''' (1112, the 銀行存款 account the database upgrade adds to TBA140 and gives the other income/expense items as C18).</summary>
    Public pub_autoCode_現金 As String = "1111", pub_autoCode_應收帳款 As String = "1191", pub_autoCode_銀行存款 As String = "1112"
End Module
