' Stand-in for the framework's Windows Forms controls: the Windows Forms controls with the extra
' properties that the project's designer files set, and the interface of a bindable control.
Imports MicroFour.StrataFrame.Business

Namespace MicroFour.StrataFrame.UI.Windows.Forms

    Public Class UserControl
        Inherits System.Windows.Forms.UserControl
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class Label
        Inherits System.Windows.Forms.Label

        Public Property IgnoreManageReadOnlyState As Boolean
        Public Property ParentContainer As ContainerControl
    End Class

    Public Class Button
        Inherits System.Windows.Forms.Button

        Public Property ParentContainer As ContainerControl
    End Class

    Public Class Textbox
        Inherits System.Windows.Forms.TextBox

        Public Property BindingEditable As Boolean
        Public Property BusinessObjectEvaluated As Boolean
    End Class

    ''' <summary>
    ''' A control that a business object keeps in step with one field of its current row,
    ''' through the property named by BindingProperty and its BindingProperty + "Changed" event.
    ''' </summary>
    Public Interface IBusinessBindable
        Property BindingUpdateMode() As DataSourceUpdateMode
        Property BindingField() As String
        Property BusinessObject() As BusinessLayerBase
        Property BindingProperty() As String
        Property IgnoreManageUIReadOnlyState() As Boolean
        Property BindingFormat() As String
        Property BindingEditable() As Boolean
        Property ControlSourceUpdateMode() As ControlUpdateMode
        Function ShouldSerializeBindingUpdateMode() As Boolean
        Sub ResetBindingUpdateMode()
    End Interface

End Namespace
