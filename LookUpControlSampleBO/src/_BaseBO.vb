Imports MicroFour.StrataFrame.Business
Imports System.ComponentModel


<Serializable()> _
Public Class _BaseBO
    Inherits BusinessLayer

#Region " Component Designer generated code "

    'Required by the Component Designer
    Private components As IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub InitializeComponent()
        'this component doesn't have any properties
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        AddHandlers()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As IContainer)
        MyBase.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)

        InitializeComponent()

        AddHandlers()
    End Sub

#End Region

#Region " .NET Serialization Support"


    ''' <summary>
    ''' Implements base serialization constructors.
    ''' </summary>
    ''' <param name="info"></param>
    ''' <param name="context"></param>
    ''' <remarks></remarks>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)

        'This call is required by the Component Designer.
        InitializeComponent()

        ' Every constructor, including deserialization, calls AddHandlers so the handlers are
        ' wired however the object is created.
        AddHandlers()

    End Sub


#End Region
    'Handlers

    Private Sub AddHandlers()
        ' Both handlers are empty hooks.
        AddHandler CheckRulesOnCurrentRow, AddressOf _BaseBO_CheckRulesOnCurrentRow
        AddHandler SetDefaultValues, AddressOf _BaseBO_SetDefaultValues
    End Sub

#Region "Default Handlers"
    '-----------------------------------------------------------------------------------------------------
    '-- DEFAULT HANDLERS
    '-----------------------------------------------------------------------------------------------------
    Private Sub _BaseBO_CheckRulesOnCurrentRow(ByVal e As MicroFour.StrataFrame.Business.CheckRulesEventArgs)
    End Sub
    '-----------------------------------------------------------------------------------------------------
    Private Sub _BaseBO_SetDefaultValues()
    End Sub
#End Region


    ''' <summary>
    ''' Returns one column, as text, from the row whose primary key equals primarykey.
    ''' </summary>
    Public Function GetFieldValueByPrimaryKey(ByVal columnname As String, ByVal primarykey As Integer, ByVal allunidades As Boolean) As String
        ' Column, table and key field names cannot be bound as parameters, so they are built into
        ' the text; only the key value goes through @primarykey.
        Dim command As New System.Data.SqlClient.SqlCommand("select " & columnname & " from " & TableName & " where " & PrimaryKeyField & " = @primarykey")
        Dim result As String = ""

        command.Parameters.AddWithValue("@primarykey", primarykey).SqlDbType = SqlDbType.Int

        Dim o As Object = ExecuteScalar(command)
        ' Both Nothing and DBNull leave the result empty, so callers get "" instead of an
        ' exception when there is no value.
        If Not o Is Nothing AndAlso Not o Is DBNull.Value Then
            ' CStr turns non-text columns, such as numbers, into text.
            result = CStr(o)
        End If

        Return result
    End Function

End Class
