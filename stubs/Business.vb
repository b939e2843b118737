' Stand-in for the framework's business layer: only the members that the project's files and
' its start call. SQL Server can't be had, so commands run on SQLite through Mono.Data.Sqlite.
Imports System.Reflection
Imports System.Runtime.Serialization
Imports Mono.Data.Sqlite
Imports MicroFour.StrataFrame.UI.Windows.Forms

Namespace MicroFour.StrataFrame.Business

    ''' <summary>
    ''' Holds the rows of a business object's table and its current row, and keeps the bound
    ''' controls in step with that row.
    ''' </summary>
    <Serializable()> _
    Public Class BusinessLayerBase
        Inherits Component
        Implements ISerializable

        Private _Rows As New DataTable
        Private _RowIndex As Integer = -1
        Private _BoundControls As New List(Of IBusinessBindable)

        Public Sub New()
        End Sub

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            _Rows = CType(info.GetValue("Rows", GetType(DataTable)), DataTable)
            _RowIndex = info.GetInt32("RowIndex")
        End Sub

        Public Overridable Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext) Implements ISerializable.GetObjectData
            info.AddValue("Rows", _Rows)
            info.AddValue("RowIndex", _RowIndex)
        End Sub

        ''' <summary>
        ''' The row that the typed properties read and write; Nothing while there are no rows.
        ''' </summary>
        Public ReadOnly Property CurrentRow() As DataRow
            Get
                If _RowIndex < 0 OrElse _RowIndex >= _Rows.Rows.Count Then Return Nothing
                Return _Rows.Rows(_RowIndex)
            End Get
        End Property

        ''' <summary>
        ''' Replaces the rows and moves to the first; the bound controls follow.
        ''' </summary>
        Friend Sub Fill(ByVal rows As DataTable, ByVal name As String)
            ' A DataTable serializes only with a name.
            rows.TableName = name
            _Rows = rows
            _RowIndex = If(rows.Rows.Count > 0, 0, -1)
            For Each ctrl As IBusinessBindable In _BoundControls
                PushToControl(ctrl)
            Next
        End Sub

        Public Sub AddToListOfBoundControls(ByVal ctrl As IBusinessBindable)
            _BoundControls.Add(ctrl)
            ChangedEvent(ctrl).AddEventHandler(ctrl, New EventHandler(AddressOf BoundControl_Changed))
            PushToControl(ctrl)
        End Sub

        Public Sub RemoveFromListOfBoundControls(ByVal ctrl As IBusinessBindable)
            If _BoundControls.Remove(ctrl) Then
                ChangedEvent(ctrl).RemoveEventHandler(ctrl, New EventHandler(AddressOf BoundControl_Changed))
            End If
        End Sub

        Private Shared Function ChangedEvent(ByVal ctrl As IBusinessBindable) As EventInfo
            Return ctrl.GetType().GetEvent(ctrl.BindingProperty & "Changed")
        End Function

        Private Sub PushToControl(ByVal ctrl As IBusinessBindable)
            If CurrentRow Is Nothing Then Return
            Dim prop As PropertyInfo = ctrl.GetType().GetProperty(ctrl.BindingProperty)
            prop.SetValue(ctrl, Convert.ChangeType(CurrentRow(ctrl.BindingField), prop.PropertyType), Nothing)
        End Sub

        Private Sub BoundControl_Changed(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As IBusinessBindable = CType(sender, IBusinessBindable)
            If CurrentRow IsNot Nothing Then
                CurrentRow(ctrl.BindingField) = ctrl.GetType().GetProperty(ctrl.BindingProperty).GetValue(ctrl, Nothing)
            End If
        End Sub

    End Class

    ''' <summary>
    ''' A business object: its table and key field, and commands run on the database.
    ''' </summary>
    <Serializable()> _
    Public Class BusinessLayer
        Inherits BusinessLayerBase

        ''' <summary>
        ''' Set once at start, from the program's App.config, or by a test.
        ''' </summary>
        Public Shared Property ConnectionString As String = ""

        Public Event CheckRulesOnCurrentRow(ByVal e As CheckRulesEventArgs)
        Public Event SetDefaultValues()

        Public Property ParentContainer As ContainerControl
        Public Property SynchronizingObject As ISynchronizeInvoke

        Public Sub New()
        End Sub

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub

        Public Overridable ReadOnly Property TableName() As String
            Get
                Return ""
            End Get
        End Property

        Public Overridable ReadOnly Property PrimaryKeyField() As String
            Get
                Return ""
            End Get
        End Property

        Public Function ExecuteScalar(ByVal command As IDbCommand) As Object
            Return Run(command, Function(c) c.ExecuteScalar())
        End Function

        ''' <summary>
        ''' Runs the command's text and parameters on the database and hands its rows back.
        ''' </summary>
        Friend Shared Function GetRows(ByVal command As IDbCommand) As DataTable
            Return Run(command, Function(c)
                                    Dim rows As New DataTable
                                    rows.Load(c.ExecuteReader())
                                    Return rows
                                End Function)
        End Function

        Private Shared Function Run(Of T)(ByVal command As IDbCommand, ByVal work As Func(Of SqliteCommand, T)) As T
            Using conn As New SqliteConnection(ConnectionString), c As New SqliteCommand(command.CommandText, conn)
                For Each p As IDataParameter In command.Parameters
                    c.Parameters.AddWithValue(p.ParameterName, p.Value)
                Next
                conn.Open()
                Return work(c)
            End Using
        End Function

    End Class

    Public Class CheckRulesEventArgs
        Inherits EventArgs
    End Class

End Namespace
