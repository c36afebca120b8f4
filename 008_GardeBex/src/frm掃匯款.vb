''' <summary>
''' The remittance slip of one order, shown as a dialog by the wizard's Button4, which fills its five
''' labels, for the customer to pay from.
''' </summary>
Public Class frm掃匯款
    Inherits Form
    Friend Labelorderid As New Label, Labelproname As New Label, Labelmonth As New Label, Labelmoney As New Label, Labelaccount As New Label

    Public Sub New()
        Dim flow As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown}
        For Each l As Label In {Labelorderid, Labelproname, Labelmonth, Labelmoney, Labelaccount}
            l.AutoSize = True
            flow.Controls.Add(l)
        Next
        Controls.Add(flow)
        Text = "匯款資料"
        StartPosition = FormStartPosition.CenterParent
    End Sub
End Class
