' Puts the values passed to gHelp into one read-only, scrolling text box that fills a fixed-size
' window, and shows it as a modal dialog, so the call returns only after the user closes it.
Namespace Global.EZTDLL
    ''' <summary>Shows the workstation's authorisation on the vendor server: company, system id, PIN list and dates. Changes nothing.</summary>
    Public Class frmSQLMode1
        Inherits Form
        Public Sub gHelp(ByRef DB As EZTSlogic.ClassMSDB, ByVal dbType As String, ByRef errMsg As String, ByVal compUser As String, ByVal dateStart As String, ByVal dateEnd As String,
                         ByVal myID As String, ByVal open評價 As Object, ByVal optC04 As Object, ByVal pins As String)
            Dim t As New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Vertical}
            ' open評價 and optC04 are joined with "" so that Nothing prints as empty text; errMsg
            ' comes last, with no label.
            t.Text = String.Join(vbCrLf, {"DB: " & dbType, "Company: " & compUser, "ID: " & myID, "PIN: " & pins, "Start: " & dateStart, "End: " & dateEnd, "Review: " & open評價 & "", "C04: " & optC04 & "", errMsg})
            Text = "SQL Mode" : Icon = Global.DorroVia.MBastIn.AppFromIcon() : ClientSize = New Size(420, 240) : StartPosition = FormStartPosition.CenterScreen
            Controls.Add(t)
            ShowDialog()
        End Sub
    End Class
End Namespace
