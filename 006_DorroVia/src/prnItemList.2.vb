' Opens this form modally to show one item's cost for one warehouse. Both entry points fill the
' item box and shared fields, choose the cost option, apply permissions and load the cost before
' showing the dialog; the assembly variant also keeps a warehouse and quantity.
Imports System.Data.SqlClient
Imports System.Drawing
Partial Public Class prnItemList
    Inherits System.Windows.Forms.Form

#Region "變數宣告"

#End Region

    '-----------------成本---------------------
    Public Function gHelp(ByVal strItem As String, ByVal strWhID As String, Optional strSelect As String = "0") As Boolean
        TxtItem.Text = strItem
        prWhID = strWhID
        pubSelect = strSelect

        rb成本.Checked = True
        sub_功能權限()

        setItemCost(strItem)

        bolTLCler = False
        ' Blocks until the form closes, so True comes back only afterwards, whatever the user did.
        Me.ShowDialog()


        Return True
    End Function

    Public Function gHelp_Bom(ByVal strItem As String, ByVal strWhID As String, ByVal str組裝數量 As String) As Boolean
        Try
            TxtItem.Text = strItem
            prWhID = strWhID
            my組裝WH = strWhID
            my組裝數量 = str組裝數量
            pubSelect = "0"

            rb成本.Checked = True
            sub_功能權限()
            setItemCost(strItem)
            bolTLCler = False
            Me.ShowDialog()
        Catch ex As Exception
            ' Any error during setup or while the dialog is open is shown in a message box, and
            ' True is still returned.
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        End Try
        Return True
    End Function

End Class
