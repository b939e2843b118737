Imports LookUpControlSample_BO

Public Class BusinessObjectTests

    Public Sub New()
        TestDatabase.Create()
    End Sub

    <Fact>
    Public Sub GetFieldValueByPrimaryKeyReturnsTheColumnAsTextOrEmpty()
        TestDatabase.Execute("insert into Customers (cust_pk, cust_FirstName) values (7, 'Nobody')")
        Dim customers As New CustomersBO

        Assert.Equal("Jones", customers.GetFieldValueByPrimaryKey("cust_LastName", 3, False))
        Assert.Equal("2", New OrdersBO().GetFieldValueByPrimaryKey("or_cust_pk", 1002, False))
        Assert.Equal("", customers.GetFieldValueByPrimaryKey("cust_LastName", 7, False))
        Assert.Equal("", customers.GetFieldValueByPrimaryKey("cust_LastName", 9, False))
    End Sub

End Class
