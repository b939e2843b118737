<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OrdersForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.OrdersBO1 = New LookUpControlSample_BO.OrdersBO(Me.components)
        Me.OrdersBrowseDialog1 = New LookUpControlSample_UI.OrdersBrowseDialog(Me.components)
        Me.cmdBrowse = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.CustomersLookUpControl1 = New LookUpControlSample_UI.CustomersLookUpControl
        Me.SuspendLayout()
        '
        'OrdersBO1
        '
        Me.OrdersBO1.ParentContainer = Me
        Me.OrdersBO1.SynchronizingObject = Me
        '
        'OrdersBrowseDialog1
        '
        Me.OrdersBrowseDialog1.BusinessObjectToPopulate = Me.OrdersBO1
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Location = New System.Drawing.Point(12, 12)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.ParentContainer = Me
        Me.cmdBrowse.Size = New System.Drawing.Size(75, 23)
        Me.cmdBrowse.TabIndex = 0
        Me.cmdBrowse.Text = "Browse"
        '
        'CustomersLookUpControl1
        '
        Me.CustomersLookUpControl1.BindingField = "or_cust_pk"
        Me.CustomersLookUpControl1.BusinessObject = Me.OrdersBO1
        Me.CustomersLookUpControl1.Location = New System.Drawing.Point(12, 45)
        Me.CustomersLookUpControl1.Name = "CustomersLookUpControl1"
        Me.CustomersLookUpControl1.Size = New System.Drawing.Size(460, 20)
        Me.CustomersLookUpControl1.TabIndex = 1
        '
        'OrdersForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 77)
        Me.Controls.Add(Me.CustomersLookUpControl1)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Name = "OrdersForm"
        Me.Text = "Orders"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OrdersBO1 As LookUpControlSample_BO.OrdersBO
    Friend WithEvents OrdersBrowseDialog1 As LookUpControlSample_UI.OrdersBrowseDialog
    Friend WithEvents cmdBrowse As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents CustomersLookUpControl1 As LookUpControlSample_UI.CustomersLookUpControl

End Class
