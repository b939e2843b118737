Friend Module BrowseWindow

    ''' <summary>
    ''' Answers the next browse window as a user would: types text into the search box of field,
    ''' searches, then chooses row and clicks OK, or clicks Cancel when row is -1. Returns what the
    ''' search listed: the column headers first, then each row, its columns joined by "|".
    ''' </summary>
    Function Answer(ByVal field As String, ByVal text As String, ByVal row As Integer) As List(Of String)
        Dim listed As New List(Of String)
        Dim handler As EventHandler = Nothing
        handler = Sub()
                      Dim frm As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Text = "Browse" AndAlso f.Visible)
                      If frm Is Nothing Then Return
                      RemoveHandler Application.Idle, handler

                      frm.Controls(field).Text = text
                      CType(frm.Controls("cmdSearch"), Button).PerformClick()
                      Dim lst As ListView = CType(frm.Controls("lstResults"), ListView)
                      listed.Add(String.Join("|", lst.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text)))
                      For Each item As ListViewItem In lst.Items
                          listed.Add(String.Join("|", item.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text)))
                      Next

                      If row >= 0 Then lst.Items(row).Selected = True
                      CType(frm.Controls(If(row >= 0, "cmdOK", "cmdCancel")), Button).PerformClick()
                  End Sub
        AddHandler Application.Idle, handler
        Return listed
    End Function

End Module
