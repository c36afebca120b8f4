Partial Class frmCusomerQuest2
    Inherits System.Windows.Forms.Form

End Class
