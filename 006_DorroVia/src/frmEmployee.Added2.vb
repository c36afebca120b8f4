Partial Public Class frmEmployee
    Dim PrevResizeX As Long = 0
    Dim PrevResizeY As Long = 0

    ''' <summary>Cards are scanned as plain characters: the input language goes to an English one when one is installed.</summary>
    Private Sub key_en()
        For Each l As InputLanguage In InputLanguage.InstalledInputLanguages
            If l.Culture.TwoLetterISOLanguageName = "en" Then InputLanguage.CurrentInputLanguage = l : Exit For
        Next
    End Sub
End Class
