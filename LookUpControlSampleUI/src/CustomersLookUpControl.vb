' A lookup control that holds a customer code in a text box and shows that customer's first name
' in a label. It exposes the selection through the Code and PrimaryKey properties and implements
' StrataFrame's IBusinessBindable. Setting either property from outside calls the matching
' LoadData overload, which sets the other property and fetches the description through
' CustomersBO1. The shared _IsLoading flag stops the two setters from re-entering LoadData while a
' load runs. Typing in the text box and picking a record in the browse dialog both reach Code, so
' every path ends in the same load.
Imports System.ComponentModel
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.UI.Windows.Forms

Public Class CustomersLookUpControl
    Inherits UserControl 'or UserControlEx for data binding support and extra functionality.
    Implements IBusinessBindable

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' With OnPropertyChanged, each keystroke in txtCode pushes the text into Code at once, so
        ' every edit starts a new lookup rather than waiting for the box to lose focus.
        txtCode.DataBindings.Add("Text", Me, "Code", True, DataSourceUpdateMode.OnPropertyChanged)

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Raised only from the Code setter, after the stored value has actually changed.
    ''' </summary>
    Public Event CodeChanged As EventHandler
    Protected Overridable Sub OnCodeChanged()
        RaiseEvent CodeChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Raised only from the PrimaryKey setter, after the stored key has actually changed.
    ''' </summary>
    Public Event PrimaryKeyChanged As EventHandler
    Protected Overridable Sub OnPrimaryKeyChanged()
        RaiseEvent PrimaryKeyChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click

        ' On OK, the key is read from CustomersBO1's current row and written into txtCode. The
        ' binding then carries it into Code and through LoadData, as if the user had typed it.
        Dim result As DialogResult = CustomersBrowseDialog1.ShowDialog
        'Note: Use of AutopopulateControl proeprty of a browse dialog usually requires only 1 line of code --> Me.CustomersBO.LoadData()
        If result = Windows.Forms.DialogResult.OK Then
            txtCode.Text = CustomersBO1.cust_pk.ToString
        End If

    End Sub

    <CategoryAttribute("StrataFrame: Framework"), _
    DescriptionAttribute("Determines how the data source will be updated from the interaction with the control.")> _
    Public Property DataSourceUpdateMode() As System.Windows.Forms.DataSourceUpdateMode Implements IBusinessBindable.BindingUpdateMode
        Get
            Return _BindingUpdateMode
        End Get
        Set(ByVal Value As System.Windows.Forms.DataSourceUpdateMode)
            _BindingUpdateMode = Value
        End Set
    End Property

    Property BindingField() As String Implements MicroFour.StrataFrame.UI.Windows.Forms.IBusinessBindable.BindingField
        Get
            Return _BindingField
        End Get
        Set(ByVal Value As String)
            _BindingField = Value
        End Set
    End Property
    Private _BindingField As String = ""

    Property BusinessObject() As MicroFour.StrataFrame.Business.BusinessLayerBase Implements MicroFour.StrataFrame.UI.Windows.Forms.IBusinessBindable.BusinessObject
        Get
            Return _BusinessObject
        End Get
        Set(ByVal Value As MicroFour.StrataFrame.Business.BusinessLayerBase)
            'Removes control from the business object's internal list of bound controls when set to Nothing.
            If Value Is Nothing AndAlso _BusinessObject IsNot Nothing Then
                ' Unregisters only when the property is cleared to Nothing and a business object
                ' was set before.
                _BusinessObject.RemoveFromListOfBoundControls(Me)
            End If

            ' Registration is skipped at design time so the designer never attaches the control to
            ' a live business object.
            If Not Me.DesignMode AndAlso Not Value Is Nothing Then
                Value.AddToListOfBoundControls(Me)
            End If

            _BusinessObject = Value
        End Set
    End Property
    Private _BusinessObject As BusinessLayer

    Property BindingProperty() As String Implements MicroFour.StrataFrame.UI.Windows.Forms.IBusinessBindable.BindingProperty
        Get
            Return _BindingProperty
        End Get
        Set(ByVal Value As String)
            _BindingProperty = Value
        End Set
    End Property
    ''' <summary>
    ''' Names this control's property that the framework binds to, so the business field maps to the
    ''' integer key rather than the text.
    ''' </summary>
    Private _BindingProperty As String = "PrimaryKey"

    <Category("StrataFrame: Framework")> _
    <DescriptionAttribute("If True, the control will ignore that auto manage editing state of the business object.  The control will not be automatically enabled/disabled by the business object.")> _
    <DefaultValueAttribute(True)> _
    Public Property IgnoreManageUIReadOnlyState() As Boolean Implements MicroFour.StrataFrame.UI.Windows.Forms.IBusinessBindable.IgnoreManageUIReadOnlyState
        Get
            Return _IgnoreManageUIReadOnlyState
        End Get
        Set(ByVal Value As Boolean)
            _IgnoreManageUIReadOnlyState = Value
        End Set
    End Property
    Private _IgnoreManageUIReadOnlyState As Boolean = True

    Property BindingFormat() As String Implements MicroFour.StrataFrame.UI.Windows.Forms.IBusinessBindable.BindingFormat
        Get
            Return _BindingFormat
        End Get
        Set(ByVal Value As String)
            _BindingFormat = Value
        End Set
    End Property
    Private _BindingFormat As String = ""

    ''' <summary>
    ''' Maps editability onto Enabled, so turning editing off disables the text box and the browse
    ''' button together.
    ''' </summary>
    Property BindingEditable() As Boolean Implements MicroFour.StrataFrame.UI.Windows.Forms.IBusinessBindable.BindingEditable
        Get
            Return Me.Enabled
        End Get
        Set(ByVal Value As Boolean)
            Me.Enabled = Value
        End Set
    End Property

    <CategoryAttribute("StrataFrame: Framework"), _
    DescriptionAttribute("Determines when changes to data are pushed to the business object.")> _
    Public Property ControlSourceUpdateMode() As System.Windows.Forms.ControlUpdateMode Implements MicroFour.StrataFrame.UI.Windows.Forms.IBusinessBindable.ControlSourceUpdateMode
        Get
            Return _ControlSourceUpdateMode
        End Get
        Set(ByVal Value As System.Windows.Forms.ControlUpdateMode)
            _ControlSourceUpdateMode = Value
        End Set
    End Property
    Private _ControlSourceUpdateMode As ControlUpdateMode = ControlUpdateMode.OnPropertyChanged

    ''' <summary>
    ''' Resets the designer to the same OnPropertyChanged default as the field initializer.
    ''' </summary>
    Private Sub ResetControlSourceUpdateMode()
        _ControlSourceUpdateMode = Windows.Forms.ControlUpdateMode.OnPropertyChanged
    End Sub

    ''' <summary>
    ''' The designer writes this property into generated code only when it differs from the
    ''' OnPropertyChanged default.
    ''' </summary>
    Private Function ShouldSerializeControlSourceUpdateMode() As Boolean
        Return _ControlSourceUpdateMode <> Windows.Forms.ControlUpdateMode.OnPropertyChanged
    End Function

    ''' <summary>
    ''' Same pattern as the pair above: serialize only a non-default update mode.
    ''' </summary>
    Private Function ShouldSerializeBindingUpdateMode() As Boolean Implements IBusinessBindable.ShouldSerializeBindingUpdateMode
        Return _BindingUpdateMode <> Windows.Forms.DataSourceUpdateMode.OnPropertyChanged
    End Function

    Private Sub ResetBindingUpdateMode() Implements IBusinessBindable.ResetBindingUpdateMode
        _BindingUpdateMode = Windows.Forms.DataSourceUpdateMode.OnPropertyChanged
    End Sub

    Private _BindingUpdateMode As System.Windows.Forms.DataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged

    Private _Code As String = ""
    Private _IsLoading As Boolean = False
    Private Sub LoadData(ByVal dataCode As String)
        _IsLoading = True
        Try
            ' Text that is not a whole number, such as a cleared box, gives key 0, the key the control
            ' starts with. Because _IsLoading is True, the PrimaryKey setter stores the key and raises
            ' PrimaryKeyChanged but does not call back into LoadData.
            Dim dataPk As Integer = 0
            Integer.TryParse(dataCode, dataPk)
            PrimaryKey = dataPk   'Set PrimaryKey property to be used in GetFieldValueByPrimaryKey

            Dim description As String = Me.CustomersBO1.GetFieldValueByPrimaryKey("cust_FirstName", PrimaryKey, False)
            ' A lookup that finds no first name shows "..." so the label is never blank after a
            ' successful load.
            If description = String.Empty Then
                description = "..."
            End If

            lblDesc.Text = description
        Finally
            ' This runs in Finally so a failed lookup does not leave _IsLoading stuck at True,
            ' which would stop every later reload.
            _IsLoading = False
        End Try
    End Sub
    ''' <summary>
    ''' Called from the PrimaryKey setter after _PrimaryKey is stored, so PrimaryKey equals dataPk
    ''' in the lookup. For key 42, Code becomes "42" and the label shows the first name, or "..." if
    ''' there is none.
    ''' </summary>
    Private Sub LoadData(ByVal dataPk As Integer)
        Dim newCode As String = ""
        _IsLoading = True
        Try
            newCode = dataPk.ToString
            Dim description As String = Me.CustomersBO1.GetFieldValueByPrimaryKey("cust_FirstName", PrimaryKey, False)
            If description = String.Empty Then
                description = "..."
            End If

            lblDesc.Text = description
        Catch ex As Exception
            ' If the lookup throws, the code and the label are both cleared instead of keeping
            ' stale text.
            newCode = ""
            lblDesc.Text = ""
        End Try

        ' This runs after the Try, so Code is updated on both paths. Because _IsLoading is still
        ' True, the Code setter only stores the value and raises CodeChanged.
        Me.Code = newCode
        _IsLoading = False
    End Sub

    Public Property Code() As String
        Get
            Return _Code
        End Get
        Set(ByVal value As String)
            ' Value must not be Nothing, because Equals is called on it; clear the control with an
            ' empty string instead. Setting the same text again does nothing.
            If Not value.Equals(_Code) Then
                _Code = value

                ' Typing "17" stores it, then LoadData("17") sets PrimaryKey to 17, which raises
                ' PrimaryKeyChanged. CodeChanged follows afterward.
                If Not _IsLoading Then
                    LoadData(value)
                End If

                OnCodeChanged()
            End If

        End Set
    End Property
    Private _PrimaryKey As Integer = 0
    <Browsable(False), DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property PrimaryKey() As Integer
        Get
            Return _PrimaryKey
        End Get
        Set(ByVal value As Integer)
            ' Assigning the current key is ignored, so no reload happens and no event is raised.
            If value <> _PrimaryKey Then
                _PrimaryKey = value

                If Not _IsLoading Then
                    LoadData(value)
                End If

                OnPrimaryKeyChanged()
            End If
        End Set
    End Property

End Class
