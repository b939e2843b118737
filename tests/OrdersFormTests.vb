Imports LookUpControlSample_UI

Public Class OrdersFormTests
    Implements IDisposable

    Private ReadOnly _Form As New OrdersForm

    Public Sub New()
        TestDatabase.Create()
        _Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _Form.Dispose()
    End Sub

    <Fact>
    Public Sub TheMainWindowJoinsTheOrdersBusinessObjectDialogAndLookUp()
        Assert.Same(_Form.OrdersBO1, _Form.OrdersBrowseDialog1.BusinessObjectToPopulate)
        Assert.Same(_Form.OrdersBO1, _Form.CustomersLookUpControl1.BusinessObject)
        Assert.Equal("or_cust_pk", _Form.CustomersLookUpControl1.BindingField)
    End Sub

End Class
