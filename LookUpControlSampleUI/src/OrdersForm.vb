Public Class OrdersForm

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        ' The dialog fills OrdersBO1, and the look-up control bound to it follows the new row.
        OrdersBrowseDialog1.ShowDialog()
    End Sub

End Class
