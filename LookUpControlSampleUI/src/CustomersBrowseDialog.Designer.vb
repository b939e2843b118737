Imports System.ComponentModel
Imports MicroFour.StrataFrame.UI.Windows.Forms

Public Class CustomersBrowseDialog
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
        Dim BrowseResultsLayout1 As MicroFour.StrataFrame.UI.Windows.Forms.BrowseResultsPopulationSettings = New MicroFour.StrataFrame.UI.Windows.Forms.BrowseResultsPopulationSettings
        Dim BrowseColumnItem1 As MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem = New MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem
        Dim BrowseColumnItem2 As MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem = New MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem
        Dim SearchFieldItem9 As MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem = New MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem
        Dim SearchFieldItem10 As MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem = New MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem
        BrowseColumnItem1.ColumnHeaderText = "First Name"
        BrowseColumnItem1.ColumnHeaderWidth = 200
        BrowseColumnItem1.ColumnTextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        BrowseColumnItem1.DefaultSort = System.Windows.Forms.SortOrder.None
        BrowseColumnItem1.FormatString = "{0}"
        BrowseColumnItem1.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.DataField
        BrowseColumnItem1.RegExPattern = ""
        BrowseColumnItem1.RegExReplacementValue = ""
        BrowseColumnItem2.ColumnHeaderText = "Last Name"
        BrowseColumnItem2.ColumnHeaderWidth = 200
        BrowseColumnItem2.ColumnTextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        BrowseColumnItem2.DefaultSort = System.Windows.Forms.SortOrder.None
        BrowseColumnItem2.FormatString = "{1}"
        BrowseColumnItem2.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.DataField
        BrowseColumnItem2.RegExPattern = ""
        BrowseColumnItem2.RegExReplacementValue = ""
        BrowseResultsLayout1.BrowseColumns.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem() {BrowseColumnItem1, BrowseColumnItem2})
        BrowseResultsLayout1.DisplayFieldNames.AddRange(New String() {"cust_FirstName", "cust_LastName"})
        Me.BrowseResultsLayout = BrowseResultsLayout1
        Me.BusinessObjectType = "LookUpControlSample_BO.CustomersBO"
        SearchFieldItem9.AllowAdvanced = True
        SearchFieldItem9.DefaultSearchStyle = MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.Begins
        SearchFieldItem9.EnumType = ""
        SearchFieldItem9.FieldLabelText = "First Name"
        SearchFieldItem9.FieldMask = ""
        SearchFieldItem9.FieldName = "cust_FirstName"
        SearchFieldItem9.FieldType = System.Data.DbType.AnsiString
        SearchFieldItem9.IgnoreInitialValueIfNotVisible = True
        SearchFieldItem9.InitiallyEnabled = True
        SearchFieldItem9.InitialValue = ""
        SearchFieldItem9.Key = "cust_FirstName"
        SearchFieldItem9.OverrideFieldType = False
        SearchFieldItem9.PopulationDataSourceSettings = Nothing
        SearchFieldItem9.SecurityKey = ""
        SearchFieldItem9.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        SearchFieldItem9.TimeAction = MicroFour.StrataFrame.UI.BrowseDialogDateTimeAction.None
        SearchFieldItem9.TopMostText = "<Not Used>"
        SearchFieldItem9.TopMostValue = CType("-1", Object)
        SearchFieldItem9.Visible = True
        SearchFieldItem10.AllowAdvanced = True
        SearchFieldItem10.DefaultSearchStyle = MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.Begins
        SearchFieldItem10.EnumType = ""
        SearchFieldItem10.FieldLabelText = "Last Name"
        SearchFieldItem10.FieldMask = ""
        SearchFieldItem10.FieldName = "cust_LastName"
        SearchFieldItem10.FieldType = System.Data.DbType.AnsiString
        SearchFieldItem10.IgnoreInitialValueIfNotVisible = True
        SearchFieldItem10.InitiallyEnabled = True
        SearchFieldItem10.InitialValue = ""
        SearchFieldItem10.Key = "cust_LastName"
        SearchFieldItem10.OverrideFieldType = False
        SearchFieldItem10.PopulationDataSourceSettings = Nothing
        SearchFieldItem10.SecurityKey = ""
        SearchFieldItem10.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        SearchFieldItem10.TimeAction = MicroFour.StrataFrame.UI.BrowseDialogDateTimeAction.None
        SearchFieldItem10.TopMostText = "<Not Used>"
        SearchFieldItem10.TopMostValue = CType("-1", Object)
        SearchFieldItem10.Visible = True
        Me.SearchFields.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem() {SearchFieldItem9, SearchFieldItem10})
    End Sub

#End Region

End Class
