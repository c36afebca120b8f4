' Each test uses OnShown to arrange what happens when the picker form opens: rows are put in, and
' one is picked with the OK button. The public entry point then runs, and the test reads what came
' back. Customers are read from cusqryhead's aRet and flags arrays, cards from gHelp's scope
' array, and the POS lookup from the joined string GetHelp returns.
Imports Xunit
Imports DorroVia

' The query pickers: the customer query cusqryhead opens (frmCusomerQuest), the POS lookups of ShowHelp (frmPosHelp) and the
' card picker of the sale screen (frmCardOutOptionQuest) hand back the picked row's columns from index 1.
Public Class FrmCusomerQuestTests
    <Fact>
    Public Sub Customer_query_returns_the_picked_customer()
        Dim cFname() As String = Nothing, len() As Double = Nothing, aRet() As String = Nothing, flags() As String = Nothing
        Dim found As Boolean, title As String = "", sql As String = ""
        ' The row at index 1, the second one, is picked, so aRet must hold K2 and Bob at indexes 1
        ' and 2.
        OnShown(Of frmCusomerQuest)(Sub(f) PickRows(f, Rows({"A01", "C02", "C08"}, {"K1", "Amy", "0911"}, {"K2", "Bob", "0922"}), "ButtonOK", 1))
        Fun_App.cusqryhead(cFname, len, aRet, flags, found, title, sql, Nothing, Nothing, Nothing, "Bo")
        Assert.True(found)
        Assert.Equal("K2", aRet(1))
        Assert.Equal("Bob", aRet(2))
    End Sub

    <Fact>
    Public Sub Card_picker_returns_the_picked_card_code()
        Dim heads() As String = {"", "代碼", "券名稱"}, scope(2) As String, hidden(2) As String
        OnShown(Of frmCardOutOptionQuest)(Sub(f) PickRows(f, Rows({"A01", "C01"}, {"T1", "Coffee"}, {"T2", "Tea"}), "ButtonOK", 1))
        Using f As New frmCardOutOptionQuest
            ' gHelp answers True once a row is picked and writes the picked code into scope at
            ' index 1.
            Assert.True(f.gHelp("", "select A01,C01 from TBA151", heads, {0, 1, 1}, scope, hidden, "Y", True, ""))
        End Using
        Assert.Equal("T2", scope(1))
    End Sub

    <Fact>
    Public Sub Pos_lookup_returns_code_and_name()
        OnShown(Of frmPosHelp)(Sub(f) PickRows(f, Rows({"A01", "C01", "C02"}, {"P1", "Cash", "x"}), "cmdOK", 0))
        ' With the one row picked at index 0, code and name come back joined by |_|, P1 then Cash.
        Assert.Equal("P1|_|Cash", ShowHelp.GetHelp("PosTBA051", "COL2"))
    End Sub
    <Fact>
    Public Sub Customer_query_starts_from_the_code_passed_and_hands_back_the_conditions_where_the_customer_screen_reads_them()
        Dim cFname() As String = Nothing, len() As Double = Nothing, aRet() As String = Nothing, flags() As String = Nothing
        Dim found As Boolean, title As String = "", sql As String = "", started As String = ""
        ' The handler first reads TxtA01L, showing that the form opened with the K2 passed to
        ' cusqryhead. It then fills the search boxes and the date tick before the pick.
        OnShown(Of frmCusomerQuest)(Sub(f)
                                        started = Box(f, "TxtA01L").Text
                                        Box(f, "txtKW").Text = "Bo" : Box(f, "TxtC08").Text = "0922" : Box(f, "TxtC15").Text = "Taipei"
                                        Ctl(Of CheckBox)(f, "ckDate").Checked = True
                                        PickRows(f, Rows({"A01", "C02", "C08"}, {"K2", "Bob", "0922"}), "ButtonOK", 0)
                                    End Sub)
        Fun_App.cusqryhead(cFname, len, aRet, flags, found, title, sql, Nothing, Nothing, Nothing, "", False, False, "K2")
        Assert.Equal("K2", started)
        Assert.True(found)
        Assert.Equal("K2", aRet(1))
        ' flags keeps each condition at a fixed slot: the code at 1, TxtC08 at 3, TxtC15 at 12,
        ' the keyword at 18 and the date tick at 19 as True; slot 15 stays empty and slot 22 reads
        ' 0.
        Assert.Equal({"K2", "0922", "Taipei", "", "Bo", "True", "0"}, {flags(1), flags(3), flags(12), flags(15), flags(18), flags(19), flags(22)})
    End Sub
End Class
