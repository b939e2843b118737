Imports MicroFour.StrataFrame.Business
Imports System.ComponentModel


''' <summary>
''' Maps the Customers table onto a business object: TableName and PrimaryKeyField name the table
''' and its key column, and the typed properties read and write fields of CurrentRow, so callers
''' work with cust_ values instead of DataRow items.
''' </summary>
<Serializable()> _
Public Class CustomersBO
    Inherits _BaseBO

#Region " Component Designer generated code "

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As IContainer)
        MyBase.New(Container)
    End Sub

#End Region

#Region " .NET Serialization Support"

    ''' <summary>
    ''' Reads the rows and current row back through _BaseBO, which wires its handlers again.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Binary deserialization looks for this constructor on the runtime type itself, so without
        ' it a serialized CustomersBO could not be read back, even though the base class has one.
        MyBase.New(info, context)
    End Sub

#End Region

#Region " Table and Fields "

    Public Overrides ReadOnly Property TableName() As String
        Get
            Return "Customers"
        End Get
    End Property

    Public Overrides ReadOnly Property PrimaryKeyField() As String
        Get
            Return "cust_pk"
        End Get
    End Property

    Public Property cust_pk() As Integer
        Get
            ' CInt throws InvalidCastException on a DBNull field, and CStr does the same in the
            ' getters below, so read these only on rows where the field is set.
            Return CInt(CurrentRow.Item("cust_pk"))
        End Get
        Set(ByVal value As Integer)
            CurrentRow.Item("cust_pk") = value
        End Set
    End Property

    Public Property cust_FirstName() As String
        Get
            Return CStr(CurrentRow.Item("cust_FirstName"))
        End Get
        Set(ByVal value As String)
            CurrentRow.Item("cust_FirstName") = value
        End Set
    End Property

    Public Property cust_LastName() As String
        Get
            Return CStr(CurrentRow.Item("cust_LastName"))
        End Get
        Set(ByVal value As String)
            CurrentRow.Item("cust_LastName") = value
        End Set
    End Property

#End Region

End Class
