''' <summary>Codes of the phrase lists (frmPhraseAll2.lblAcc): the list a link opens.</summary>
Public NotInheritable Class AppCode
    ''' <summary>Phrases of the quotation's 抬頭 (C37).</summary>
    Public Const C67_Honsum As String = "C67"
End Class
