<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomersLookUpControl
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustomersLookUpControl))
        Me.lblDesc = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.cmdBrowse = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.txtCode = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.CustomersBO1 = New LookUpControlSample_BO.CustomersBO(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CustomersBrowseDialog1 = New LookUpControlSample_UI.CustomersBrowseDialog(Me.components)
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDesc
        '
        Me.lblDesc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDesc.AutoEllipsis = True
        Me.lblDesc.BackColor = System.Drawing.Color.Transparent
        Me.lblDesc.IgnoreManageReadOnlyState = True
        Me.lblDesc.Location = New System.Drawing.Point(98, 2)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.ParentContainer = Me
        Me.lblDesc.Size = New System.Drawing.Size(362, 16)
        Me.lblDesc.TabIndex = 5
        Me.lblDesc.Text = "..."
        Me.lblDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Image = CType(resources.GetObject("cmdBrowse.Image"), System.Drawing.Image)
        Me.cmdBrowse.Location = New System.Drawing.Point(71, -1)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.ParentContainer = Me
        Me.cmdBrowse.Size = New System.Drawing.Size(22, 22)
        Me.cmdBrowse.TabIndex = 4
        '
        'txtCode
        '
        Me.txtCode.BindingEditable = True
        Me.txtCode.BusinessObjectEvaluated = True
        Me.txtCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCode.Location = New System.Drawing.Point(0, 0)
        Me.txtCode.MaxLength = 10
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(70, 20)
        Me.txtCode.TabIndex = 3
        '
        'CustomersBO1
        '
        Me.CustomersBO1.ParentContainer = Me
        Me.CustomersBO1.SynchronizingObject = Me
        '
        'CustomersBrowseDialog1
        '
        Me.CustomersBrowseDialog1.BusinessObjectToPopulate = Me.CustomersBO1
        '
        'CustomersLookUpControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblDesc)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Controls.Add(Me.txtCode)
        Me.Name = "CustomersLookUpControl"
        Me.Size = New System.Drawing.Size(460, 20)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDesc As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents cmdBrowse As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents txtCode As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents CustomersBO1 As LookUpControlSample_BO.CustomersBO
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CustomersBrowseDialog1 As LookUpControlSample_UI.CustomersBrowseDialog

End Class
