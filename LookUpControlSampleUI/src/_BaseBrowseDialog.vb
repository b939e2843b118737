Imports System.ComponentModel

<Serializable()> _
Public Class _BaseBrowseDialog
	Inherits MicroFour.StrataFrame.UI.Windows.Forms.BrowseDialog

#Region " Windows Form Designer generated code "

	Public Sub New(ByVal container As IContainer)
		' MyClass.New runs this class's own parameterless constructor, so InitializeComponent
		' finishes before the container takes the dialog.
		MyClass.New()

		'Required for Windows.Forms Class Composition Designer support
		If (container IsNot Nothing) Then
			container.Add(Me)
		End If

	End Sub

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub

	'Component overrides dispose to clean up the component list.
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing Then
				If Not (components Is Nothing) Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Required by the Windows Form Designer
	Private components As IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		components = New System.ComponentModel.Container
	End Sub
#End Region

#Region " Methods "

	Protected Overrides Function IsInheritedBrowseDialog() As Boolean

		Dim ret As Boolean = False

		' IsSubclassOf excludes the type itself, so this returns False for a plain
		' _BaseBrowseDialog and True for CustomersBrowseDialog or OrdersBrowseDialog.
		If Me.GetType.IsSubclassOf(GetType(_BaseBrowseDialog)) Then
			ret = True
		End If
		Return ret

	End Function

#End Region

End Class
