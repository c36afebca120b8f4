' The program's task bar pop-up: a borderless window at the bottom right of the screen that draws a
' title and a text on its bitmap, hides itself after the given times and raises clicks on its parts.
Public Class TaskBarNotifier
    Inherits Form

    Public Event CloseButtonClick As EventHandler
    Public Event TitleClick As EventHandler
    Public Event TextClick As EventHandler
    ''' <summary>
    ''' These are client coordinates. OnPaint draws the title and the text inside them, and
    ''' OnMouseUp tests clicks against them. While they stay empty, nothing shows there and nothing
    ''' there can be clicked.
    ''' </summary>
    Public TitleRectangle, TextRectangle As Rectangle
    Public CloseButtonClickEnabled As Boolean = True, TitleClickEnabled As Boolean = False, TextClickEnabled As Boolean = True
    ''' <summary>
    ''' The timer tick reads KeepVisibleOnMouseOver. OnPaint reads DrawTextFocusRect and outlines
    ''' TextRectangle when it is set.
    ''' </summary>
    Public DrawTextFocusRect, KeepVisibleOnMouseOver, ReShowOnMouseOver As Boolean
    Public TitleText As String = "", ContentText As String = ""
    Private BackBitmap, CloseBitmap As Image
    Private CloseLocation As Point
    ''' <summary>
    ''' A single tick of this timer ends the whole show.
    ''' </summary>
    Private WithEvents HideTimer As New Timer

    Public Sub New()
        FormBorderStyle = FormBorderStyle.None
        ShowInTaskbar = False
        TopMost = True
        StartPosition = FormStartPosition.Manual
        ' This size holds until SetBackgroundBitmap resizes the window to its bitmap.
        Size = New Size(250, 180)
    End Sub

    Public Sub SetBackgroundBitmap(ByVal image As Image, ByVal transparencyColor As Color)
        BackBitmap = image
        ' Matching the bitmap's size lets Show fit the window exactly into the screen corner.
        ' Pixels of transparencyColor become see-through.
        Size = image.Size
        TransparencyKey = transparencyColor
    End Sub

    Public Sub SetCloseBitmap(ByVal image As Image, ByVal transparencyColor As Color, ByVal position As Point)
        CloseBitmap = image
        CloseLocation = position
    End Sub

    ''' <summary>
    ''' Shows the pop-up for timeToShow + timeToStay + timeToHide milliseconds in all.
    ''' </summary>
    Public Overloads Sub Show(ByVal strTitle As String, ByVal strContent As String, ByVal timeToShow As Integer, ByVal timeToStay As Integer, ByVal timeToHide As Integer)
        TitleText = strTitle
        ContentText = strContent
        Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
        ' For example, a 1920x1040 working area at the origin and a 250x180 window give the
        ' location (1670, 860).
        Location = New Point(area.Right - Width, area.Bottom - Height)
        ' The three phases add up to one interval: 500+3000+500 gives a single tick at 4000 ms. A
        ' total of zero or less becomes 1 ms, because the interval must be positive.
        HideTimer.Interval = Math.Max(1, timeToShow + timeToStay + timeToHide)
        HideTimer.Start()
        MyBase.Show()
        Invalidate()
    End Sub

    Private Sub HideTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles HideTimer.Tick
        ' Bounds and Cursor.Position both use screen coordinates. While the pointer is inside, the
        ' timer keeps running and checks again every interval.
        If KeepVisibleOnMouseOver AndAlso Bounds.Contains(Cursor.Position) Then Exit Sub
        HideTimer.Stop()
        Hide()
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        MyBase.OnMouseEnter(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' The background goes first, then the close image, then the text on top.
        If BackBitmap IsNot Nothing Then e.Graphics.DrawImage(BackBitmap, 0, 0)
        If CloseBitmap IsNot Nothing Then e.Graphics.DrawImage(CloseBitmap, CloseLocation)
        TextRenderer.DrawText(e.Graphics, TitleText, New Font(Font, FontStyle.Bold), TitleRectangle, Color.Black, TextFormatFlags.WordBreak)
        TextRenderer.DrawText(e.Graphics, ContentText, Font, TextRectangle, Color.Black, TextFormatFlags.WordBreak)
        If DrawTextFocusRect Then ControlPaint.DrawFocusRectangle(e.Graphics, TextRectangle)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        ' The close image is hit-tested first, then the title, then the text, so overlapping areas
        ' go to the earliest test.
        If CloseBitmap IsNot Nothing AndAlso New Rectangle(CloseLocation, CloseBitmap.Size).Contains(e.Location) Then
            If CloseButtonClickEnabled Then
                ' The window hides before CloseButtonClick is raised.
                Hide()
                RaiseEvent CloseButtonClick(Me, EventArgs.Empty)
            End If
        ElseIf TitleClickEnabled AndAlso TitleRectangle.Contains(e.Location) Then
            RaiseEvent TitleClick(Me, EventArgs.Empty)
        ElseIf TextClickEnabled AndAlso TextRectangle.Contains(e.Location) Then
            RaiseEvent TextClick(Me, EventArgs.Empty)
        End If
    End Sub
End Class
