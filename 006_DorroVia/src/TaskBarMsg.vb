' The message pop-up of the main screen: the same window as TaskBarNotifier.
Public Class TaskBarMsg
    Inherits TaskBarNotifier
End Class
