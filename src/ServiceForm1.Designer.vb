<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ServiceForm1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lvwServices = New System.Windows.Forms.ListView
        Me.chDisplayName = New System.Windows.Forms.ColumnHeader
        Me.chName = New System.Windows.Forms.ColumnHeader
        Me.chStatus = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'lvwServices
        '
        Me.lvwServices.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chDisplayName, Me.chName, Me.chStatus})
        Me.lvwServices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwServices.FullRowSelect = True
        Me.lvwServices.Name = "lvwServices"
        Me.lvwServices.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwServices.TabIndex = 0
        Me.lvwServices.UseCompatibleStateImageBehavior = False
        Me.lvwServices.View = System.Windows.Forms.View.Details
        '
        'chDisplayName
        '
        Me.chDisplayName.Text = "Display Name"
        Me.chDisplayName.Width = 250
        '
        'chName
        '
        Me.chName.Text = "Service name"
        Me.chName.Width = 150
        '
        'chStatus
        '
        Me.chStatus.Text = "Status"
        Me.chStatus.Width = 80
        '
        'ServiceForm1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(500, 400)
        Me.Controls.Add(Me.lvwServices)
        Me.Name = "ServiceForm1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Services"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvwServices As System.Windows.Forms.ListView
    Friend WithEvents chDisplayName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chStatus As System.Windows.Forms.ColumnHeader
End Class
