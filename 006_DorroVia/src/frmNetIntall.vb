' The .NET Framework install screen that the start opens; frmNetIntall_461Up is that screen.
Public Class frmNetIntall
    Inherits frmNetIntall_461Up
End Class
