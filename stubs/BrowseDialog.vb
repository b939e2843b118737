' Stand-in for the framework's browse dialog and the settings that the project's designer files
' give it: it searches the table of a business object and fills another with the chosen row.
Imports System.Drawing
Imports Mono.Data.Sqlite
Imports MicroFour.StrataFrame.Business

Namespace MicroFour.StrataFrame.UI

    Public Enum ListViewColumnPopulationType
        DataField
    End Enum

    Public Enum BrowseDialogAllSearchTypes
        Begins
        Exact
    End Enum

    Public Enum BrowseDialogDateTimeAction
        None
    End Enum

End Namespace

Namespace MicroFour.StrataFrame.UI.Windows.Forms

    Public Class SearchFieldItem
        Public Property AllowAdvanced As Boolean
        Public Property DefaultSearchStyle As BrowseDialogAllSearchTypes
        Public Property EnumType As String
        Public Property FieldLabelText As String
        Public Property FieldMask As String
        Public Property FieldName As String
        Public Property FieldType As DbType
        Public Property IgnoreInitialValueIfNotVisible As Boolean
        Public Property InitiallyEnabled As Boolean
        Public Property InitialValue As String = ""
        Public Property Key As String
        Public Property OverrideFieldType As Boolean
        Public Property PopulationDataSourceSettings As Object
        Public Property SecurityKey As String
        Public Property TextMaskFormat As MaskFormat
        Public Property TimeAction As BrowseDialogDateTimeAction
        Public Property TopMostText As String
        Public Property TopMostValue As Object
        Public Property Visible As Boolean
    End Class

    Public Class BrowseColumnItem
        Public Property ColumnHeaderText As String
        Public Property ColumnHeaderWidth As Integer
        Public Property ColumnTextAlignment As HorizontalAlignment
        Public Property DefaultSort As SortOrder
        ''' <summary>
        ''' Formatted with the row's values of DisplayFieldNames, in their order.
        ''' </summary>
        Public Property FormatString As String
        Public Property PopulationType As ListViewColumnPopulationType
        Public Property RegExPattern As String
        Public Property RegExReplacementValue As String
    End Class

    Public Class BrowseResultsPopulationSettings
        Public ReadOnly Property BrowseColumns As New List(Of BrowseColumnItem)
        Public ReadOnly Property DisplayFieldNames As New List(Of String)
    End Class

    Public Class BrowseDialog
        Inherits Component

        ''' <summary>
        ''' The full type name of the business object whose table is searched.
        ''' </summary>
        Public Property BusinessObjectType As String = ""
        Public Property BusinessObjectToPopulate As BusinessLayer
        Public ReadOnly Property SearchFields As New List(Of SearchFieldItem)
        Public Property BrowseResultsLayout As New BrowseResultsPopulationSettings

        Protected Overridable Function IsInheritedBrowseDialog() As Boolean
            Return False
        End Function

        ''' <summary>
        ''' Opens the search window; OK with a chosen row fills BusinessObjectToPopulate with it.
        ''' </summary>
        Public Function ShowDialog() As DialogResult
            Dim source As BusinessLayer = CreateBusinessObject()
            Dim boxes As New Dictionary(Of SearchFieldItem, TextBox)
            Using frm As New Form, lst As New ListView, cmdSearch As New System.Windows.Forms.Button, cmdOK As New System.Windows.Forms.Button, cmdCancel As New System.Windows.Forms.Button
                Dim y As Integer = 8
                For Each field As SearchFieldItem In SearchFields
                    If Not field.Visible Then Continue For
                    frm.Controls.Add(New System.Windows.Forms.Label With {.Text = field.FieldLabelText, .Location = New Point(8, y + 3), .AutoSize = True})
                    boxes(field) = New TextBox With {.Name = field.Key, .Text = field.InitialValue, .Location = New Point(100, y), .Width = 200}
                    frm.Controls.Add(boxes(field))
                    y += 26
                Next
                cmdSearch.Name = "cmdSearch" : cmdSearch.Text = "Search" : cmdSearch.Location = New Point(308, 8)

                lst.Name = "lstResults" : lst.View = View.Details : lst.FullRowSelect = True : lst.MultiSelect = False : lst.HideSelection = False
                lst.Location = New Point(8, y + 4)
                lst.Size = New Size(Math.Max(380, BrowseResultsLayout.BrowseColumns.Sum(Function(c) c.ColumnHeaderWidth) + 24), 200)
                For Each col As BrowseColumnItem In BrowseResultsLayout.BrowseColumns
                    lst.Columns.Add(col.ColumnHeaderText, col.ColumnHeaderWidth, col.ColumnTextAlignment)
                Next

                cmdOK.Name = "cmdOK" : cmdOK.Text = "OK" : cmdOK.Location = New Point(lst.Right - 156, y + 212)
                cmdCancel.Name = "cmdCancel" : cmdCancel.Text = "Cancel" : cmdCancel.Location = New Point(lst.Right - 75, y + 212)
                cmdCancel.DialogResult = DialogResult.Cancel

                AddHandler cmdSearch.Click, Sub() ShowRows(lst, source, boxes)
                ' OK closes the window only once a row is chosen.
                AddHandler cmdOK.Click, Sub()
                                            If lst.SelectedItems.Count > 0 Then frm.DialogResult = DialogResult.OK
                                        End Sub

                frm.Text = "Browse"
                frm.CancelButton = cmdCancel
                frm.ClientSize = New Size(lst.Right + 8, y + 244)
                frm.Controls.AddRange(New Control() {cmdSearch, lst, cmdOK, cmdCancel})

                Dim result As DialogResult = frm.ShowDialog()
                If result = DialogResult.OK Then
                    Dim chosen As DataRow = CType(lst.SelectedItems(0).Tag, DataRow)
                    Dim rows As DataTable = chosen.Table.Clone()
                    rows.ImportRow(chosen)
                    BusinessObjectToPopulate.Fill(rows, source.TableName)
                End If
                Return result
            End Using
        End Function

        Private Function CreateBusinessObject() As BusinessLayer
            For Each asm As Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies()
                Dim boType As Type = asm.GetType(BusinessObjectType)
                If boType IsNot Nothing Then Return CType(Activator.CreateInstance(boType), BusinessLayer)
            Next
            Throw New TypeLoadException(BusinessObjectType)
        End Function

        ''' <summary>
        ''' Selects the rows that match every filled search field and lists them in the columns.
        ''' </summary>
        Private Sub ShowRows(ByVal lst As ListView, ByVal source As BusinessLayer, ByVal boxes As Dictionary(Of SearchFieldItem, TextBox))
            Dim command As New SqliteCommand
            Dim conditions As New List(Of String)
            For Each field As SearchFieldItem In boxes.Keys
                Dim text As String = boxes(field).Text
                If text = "" Then Continue For
                Dim name As String = "@p" & conditions.Count
                If field.DefaultSearchStyle = BrowseDialogAllSearchTypes.Exact Then
                    conditions.Add(field.FieldName & " = " & name)
                    command.Parameters.AddWithValue(name, text)
                Else
                    conditions.Add(field.FieldName & " like " & name)
                    command.Parameters.AddWithValue(name, text & "%")
                End If
            Next
            command.CommandText = "select * from " & source.TableName
            If conditions.Count > 0 Then command.CommandText &= " where " & String.Join(" and ", conditions)

            lst.Items.Clear()
            For Each row As DataRow In BusinessLayer.GetRows(command).Rows
                Dim values As New List(Of Object)
                For Each fieldName As String In BrowseResultsLayout.DisplayFieldNames
                    values.Add(row(fieldName))
                Next
                Dim texts As New List(Of String)
                For Each col As BrowseColumnItem In BrowseResultsLayout.BrowseColumns
                    texts.Add(String.Format(col.FormatString, values.ToArray()))
                Next
                lst.Items.Add(New ListViewItem(texts.ToArray()) With {.Tag = row})
            Next
        End Sub

    End Class

End Namespace
