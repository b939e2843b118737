Imports System.ComponentModel
Imports MicroFour.StrataFrame.UI.Windows.Forms

Public Class OrdersBrowseDialog
	Inherits _BaseBrowseDialog

#Region " Windows Form Designer generated code "

	Public Sub New(ByVal container As IContainer)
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
        Dim BrowseResultsLayout2 As MicroFour.StrataFrame.UI.Windows.Forms.BrowseResultsPopulationSettings = New MicroFour.StrataFrame.UI.Windows.Forms.BrowseResultsPopulationSettings
        Dim BrowseColumnItem3 As MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem = New MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem
        Dim SearchFieldItem8 As MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem = New MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem
        BrowseColumnItem3.ColumnHeaderText = "Order Number"
        BrowseColumnItem3.ColumnHeaderWidth = 60
        BrowseColumnItem3.ColumnTextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        BrowseColumnItem3.DefaultSort = System.Windows.Forms.SortOrder.None
        BrowseColumnItem3.FormatString = "{0}"
        BrowseColumnItem3.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.DataField
        BrowseColumnItem3.RegExPattern = ""
        BrowseColumnItem3.RegExReplacementValue = ""
        BrowseResultsLayout2.BrowseColumns.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem() {BrowseColumnItem3})
        BrowseResultsLayout2.DisplayFieldNames.AddRange(New String() {"or_pk"})
        Me.BrowseResultsLayout = BrowseResultsLayout2
        Me.BusinessObjectType = "LookUpControlSample_BO.OrdersBO"
        SearchFieldItem8.AllowAdvanced = True
        SearchFieldItem8.DefaultSearchStyle = MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.Exact
        SearchFieldItem8.EnumType = ""
        SearchFieldItem8.FieldLabelText = "Order Number"
        SearchFieldItem8.FieldMask = ""
        SearchFieldItem8.FieldName = "or_pk"
        SearchFieldItem8.FieldType = System.Data.DbType.AnsiString
        SearchFieldItem8.IgnoreInitialValueIfNotVisible = True
        SearchFieldItem8.InitiallyEnabled = True
        SearchFieldItem8.InitialValue = ""
        SearchFieldItem8.Key = "or_pk"
        SearchFieldItem8.OverrideFieldType = False
        SearchFieldItem8.PopulationDataSourceSettings = Nothing
        SearchFieldItem8.SecurityKey = ""
        SearchFieldItem8.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        SearchFieldItem8.TimeAction = MicroFour.StrataFrame.UI.BrowseDialogDateTimeAction.None
        SearchFieldItem8.TopMostText = "<Not Used>"
        SearchFieldItem8.TopMostValue = CType("-1", Object)
        SearchFieldItem8.Visible = True
        Me.SearchFields.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem() {SearchFieldItem8})
    End Sub

#End Region

End Class
