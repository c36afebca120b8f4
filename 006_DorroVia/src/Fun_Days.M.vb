' Flags of the POS screens that frmMain clears before it opens one (helper M).
Partial Module Fun_Days
    ''' <summary>The POS screen's pickers are set up on first use; frmMain clears these so a new POS screen sets them up again.</summary>
    Public POS_P_OPEN As Boolean = False, POS_P_OPEN_GP As Boolean = False, POS_S_OPEN As Boolean = False, POS_PU_OPEN As Boolean = False
End Module
