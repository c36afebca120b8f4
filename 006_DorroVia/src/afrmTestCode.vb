''' <summary>
''' When the form loads, it copies twenty-five values, PuC821 to PuC835 and PuC851 to PuC860, into
''' the text boxes with matching numbers.
''' </summary>
Public Class afrmTestCode

    ''' <summary>
    ''' The boxes are filled once, at load, so later changes to the PuC values do not show here.
    ''' </summary>
    Private Sub afrmTestCode_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        TxtC821.Text = PuC821
        TxtC822.Text = PuC822
        TxtC823.Text = PuC823
        TxtC824.Text = PuC824
        TxtC825.Text = PuC825
        TxtC826.Text = PuC826
        TxtC827.Text = PuC827
        TxtC828.Text = PuC828
        TxtC829.Text = PuC829
        TxtC830.Text = PuC830
        TxtC831.Text = PuC831
        TxtC832.Text = PuC832
        TxtC833.Text = PuC833
        TxtC834.Text = PuC834
        TxtC835.Text = PuC835

        ' The second group starts at 851, so numbers 836 to 850 have no boxes.
        TxtC851.Text = PuC851
        TxtC852.Text = PuC852
        TxtC853.Text = PuC853
        TxtC854.Text = PuC854
        TxtC855.Text = PuC855
        TxtC856.Text = PuC856
        TxtC857.Text = PuC857
        TxtC858.Text = PuC858
        TxtC859.Text = PuC859
        TxtC860.Text = PuC860
    End Sub
End Class
