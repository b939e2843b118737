Imports LookUpControlSample_UI

''' <summary>
''' Drives the OrdersForm itself: it checks that the designer makes OrdersBO1 the shared object of
''' the browse dialog and the customer look-up, then browses orders and follows the look-up as it
''' tracks and edits or_cust_pk until it is unbound.
''' </summary>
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

    <Fact>
    Public Sub BrowsingOrdersFindsTheExactNumberAndFillsTheOrdersBO()
        ' "100" lists nothing although 1001 to 1003 exist, so order numbers are searched exactly,
        ' not by prefix, and only the header line comes back.
        Dim listed As List(Of String) = BrowseWindow.Answer("or_pk", "100", -1)
        _Form.cmdBrowse.PerformClick()
        Assert.Equal({"Order Number"}, listed)

        listed = BrowseWindow.Answer("or_pk", "1003", 0)
        _Form.cmdBrowse.PerformClick()
        Assert.Equal({"Order Number", "1003"}, listed)
        Assert.Equal(1003, _Form.OrdersBO1.or_pk)
        Assert.Equal(4, _Form.OrdersBO1.or_cust_pk)
    End Sub

    <Fact>
    Public Sub TheLookUpFollowsAndEditsTheOrdersCustomerUntilUnbound()
        Dim lookUp As CustomersLookUpControl = _Form.CustomersLookUpControl1
        BrowseWindow.Answer("or_pk", "1003", 0)
        _Form.cmdBrowse.PerformClick()
        Assert.Equal(4, lookUp.PrimaryKey)
        Assert.Equal("Maria", lookUp.lblDesc.Text)

        lookUp.txtCode.Text = "5"
        Assert.Equal(5, _Form.OrdersBO1.or_cust_pk)

        ' Once the look-up is unbound, typing 6 leaves or_cust_pk at 5, and loading order 1001 no
        ' longer moves the look-up, which keeps 6.
        lookUp.BusinessObject = Nothing
        lookUp.txtCode.Text = "6"
        Assert.Equal(5, _Form.OrdersBO1.or_cust_pk)
        BrowseWindow.Answer("or_pk", "1001", 0)
        _Form.cmdBrowse.PerformClick()
        Assert.Equal(1, _Form.OrdersBO1.or_cust_pk)
        Assert.Equal(6, lookUp.PrimaryKey)
    End Sub

End Class
