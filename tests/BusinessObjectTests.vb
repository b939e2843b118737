Imports System.Runtime.Serialization.Formatters.Binary
Imports LookUpControlSample_BO
Imports LookUpControlSample_UI

''' <summary>
''' Checks the business objects against a new SQLite database made in the constructor: lookups by
''' GetFieldValueByPrimaryKey, and a CustomersBO filled through the browse dialog that must keep its
''' row after a binary round trip.
''' </summary>
Public Class BusinessObjectTests

    Public Sub New()
        ' xUnit builds a new instance for each test, so each test gets its own database file.
        TestDatabase.Create()
    End Sub

    <Fact>
    Public Sub GetFieldValueByPrimaryKeyReturnsTheColumnAsTextOrEmpty()
        TestDatabase.Execute("insert into Customers (cust_pk, cust_FirstName) values (7, 'Nobody')")
        Dim customers As New CustomersBO

        Assert.Equal("Jones", customers.GetFieldValueByPrimaryKey("cust_LastName", 3, False))
        Assert.Equal("2", New OrdersBO().GetFieldValueByPrimaryKey("or_cust_pk", 1002, False))
        ' Customer 7 was inserted with no last name and key 9 has no row, and both give empty text
        ' rather than an error.
        Assert.Equal("", customers.GetFieldValueByPrimaryKey("cust_LastName", 7, False))
        Assert.Equal("", customers.GetFieldValueByPrimaryKey("cust_LastName", 9, False))
    End Sub

    <Fact>
    Public Sub AFilledCustomersBOSurvivesABinaryRoundTrip()
        Dim customers As New CustomersBO
        Dim dialog As New CustomersBrowseDialog With {.BusinessObjectToPopulate = customers}
        ' Answer is queued before ShowDialog because the modal window blocks; its idle handler
        ' fills the box once the window shows and picks the first match.
        BrowseWindow.Answer("cust_FirstName", "Rob", 0)
        dialog.ShowDialog()

        Dim copy As CustomersBO
        Using stream As New IO.MemoryStream
            Dim formatter As New BinaryFormatter
            formatter.Serialize(stream, customers)
            stream.Position = 0
            copy = CType(formatter.Deserialize(stream), CustomersBO)
        End Using

        Assert.Equal(3, copy.cust_pk)
        Assert.Equal("Robert", copy.cust_FirstName)
        Assert.Equal("Jones", copy.GetFieldValueByPrimaryKey("cust_LastName", copy.cust_pk, False))
    End Sub

End Class
