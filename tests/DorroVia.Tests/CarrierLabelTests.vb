' Points the program at a fresh temporary folder and the PrintTools "Url711" setting at a local
' LoopbackHosts.CarrierLabels server before each test, and Dispose undoes both. The label
' functions are private shared members of Fun_Appdef. They are called by reflection with argument
' arrays whose later slots come back filled with the saved file's path and the error text.
Imports System.Configuration
Imports Xunit
Imports DorroVia

' The store labels of the orders-to-ship printing, made by the label parts against the carriers' label sites stand-in.
Public Class CarrierLabelTests
    Implements IDisposable
    Private ReadOnly carriers As New LoopbackHosts.CarrierLabels()
    Private ReadOnly keepPath As String = Fun_Days.Apppath
    Private ReadOnly dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "CarrierLabelTests" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        IO.Directory.CreateDirectory(IO.Path.Combine(dir, "TEMP"))
        Fun_Days.Apppath = dir
        ' The setting is written through the Settings.Default indexer by reflection, so the 7-11
        ' label request goes to the local server.
        CType(GetType(PrintTools.Core).Assembly.GetType("PrintTools.Properties.Settings").GetProperty("Default").GetValue(Nothing), ApplicationSettingsBase)("Url711") = carriers.Url
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        carriers.Dispose()
        Fun_Days.Apppath = keepPath
        IO.Directory.Delete(dir, True)
    End Sub

    Private Function Label(ByVal name As String, ByVal ParamArray args() As Object) As Boolean
        Return CBool(GetType(Fun_Appdef).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, args))
    End Function

    <Fact>
    Public Sub SevenEleven_label_is_saved_as_pdf()
        Dim args As Object() = {"(7-11)", "09119990011", "", ""}
        ' args(2) comes back as the saved file's path and args(3) as the message the assertion
        ' shows if the call fails.
        Assert.True(Label("prigetPDF_711貨運", args), CStr(args(3)))
        Assert.StartsWith("%PDF", IO.File.ReadAllText(CStr(args(2))))
    End Sub

    <Fact>
    Public Sub Kerry_and_other_stores_have_no_label_service()
        Dim args As Object() = {"A1", "0061000001", "", ""}
        Assert.False(Label("prigetPDF_大榮貨運", args))
        Assert.Contains("托運單服務未設定", CStr(args(3)))
        ' This function takes six arguments; slot 4 must come back empty, because no message is
        ' expected for a store without a label service.
        args = {"(OKmart)", "OK1", "", 0, "", ""}
        Assert.False(Label("prigetPDF_露天貨運", args))
        Assert.Equal("", CStr(args(4)))
    End Sub
End Class
