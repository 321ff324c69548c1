<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreateConfigForm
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CreateConfigForm))
        Me.lblAllServices = New System.Windows.Forms.Label
        Me.lstAllServices = New System.Windows.Forms.ListBox
        Me.cboGroups = New System.Windows.Forms.ComboBox
        Me.lblGroups = New System.Windows.Forms.Label
        Me.btnRight = New System.Windows.Forms.Button
        Me.btnLeft = New System.Windows.Forms.Button
        Me.lblServicesInGroup = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.lvwServicesInGroup = New System.Windows.Forms.ListView
        Me.chDisplayName = New System.Windows.Forms.ColumnHeader
        Me.chName = New System.Windows.Forms.ColumnHeader
        Me.btnAddGroup = New System.Windows.Forms.Button
        Me.btnRemoveGroup = New System.Windows.Forms.Button
        Me.chkMustHaveAll = New System.Windows.Forms.CheckBox
        Me.btnDown = New System.Windows.Forms.Button
        Me.btnUp = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lblAllServices
        '
        Me.lblAllServices.AutoSize = True
        Me.lblAllServices.Location = New System.Drawing.Point(12, 9)
        Me.lblAllServices.Name = "lblAllServices"
        Me.lblAllServices.Size = New System.Drawing.Size(92, 13)
        Me.lblAllServices.TabIndex = 0
        Me.lblAllServices.Text = "Available services"
        '
        'lstAllServices
        '
        Me.lstAllServices.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstAllServices.Enabled = False
        Me.lstAllServices.FormattingEnabled = True
        Me.lstAllServices.Location = New System.Drawing.Point(12, 23)
        Me.lstAllServices.Name = "lstAllServices"
        Me.lstAllServices.Size = New System.Drawing.Size(215, 329)
        Me.lstAllServices.Sorted = True
        Me.lstAllServices.TabIndex = 1
        '
        'cboGroups
        '
        Me.cboGroups.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboGroups.FormattingEnabled = True
        Me.cboGroups.Location = New System.Drawing.Point(272, 25)
        Me.cboGroups.Name = "cboGroups"
        Me.cboGroups.Size = New System.Drawing.Size(354, 21)
        Me.cboGroups.Sorted = True
        Me.cboGroups.TabIndex = 2
        '
        'lblGroups
        '
        Me.lblGroups.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGroups.AutoSize = True
        Me.lblGroups.Location = New System.Drawing.Point(269, 9)
        Me.lblGroups.Name = "lblGroups"
        Me.lblGroups.Size = New System.Drawing.Size(41, 13)
        Me.lblGroups.TabIndex = 3
        Me.lblGroups.Text = "Groups"
        '
        'btnRight
        '
        Me.btnRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRight.Enabled = False
        Me.btnRight.Image = My.Resources.Resources.arrow_right
        Me.btnRight.Location = New System.Drawing.Point(233, 129)
        Me.btnRight.Name = "btnRight"
        Me.btnRight.Size = New System.Drawing.Size(33, 23)
        Me.btnRight.TabIndex = 4
        Me.btnRight.UseVisualStyleBackColor = True
        '
        'btnLeft
        '
        Me.btnLeft.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLeft.Enabled = False
        Me.btnLeft.Image = My.Resources.Resources.cross
        Me.btnLeft.Location = New System.Drawing.Point(233, 158)
        Me.btnLeft.Name = "btnLeft"
        Me.btnLeft.Size = New System.Drawing.Size(33, 23)
        Me.btnLeft.TabIndex = 5
        Me.btnLeft.UseVisualStyleBackColor = True
        '
        'lblServicesInGroup
        '
        Me.lblServicesInGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblServicesInGroup.AutoSize = True
        Me.lblServicesInGroup.Location = New System.Drawing.Point(269, 83)
        Me.lblServicesInGroup.Name = "lblServicesInGroup"
        Me.lblServicesInGroup.Size = New System.Drawing.Size(262, 13)
        Me.lblServicesInGroup.TabIndex = 7
        Me.lblServicesInGroup.Text = "Services in group: foo  (The Display Name is editable.)"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(619, 360)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lvwServicesInGroup
        '
        Me.lvwServicesInGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwServicesInGroup.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chDisplayName, Me.chName})
        Me.lvwServicesInGroup.Enabled = False
        Me.lvwServicesInGroup.FullRowSelect = True
        Me.lvwServicesInGroup.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwServicesInGroup.HideSelection = False
        Me.lvwServicesInGroup.LabelEdit = True
        Me.lvwServicesInGroup.Location = New System.Drawing.Point(272, 99)
        Me.lvwServicesInGroup.MultiSelect = False
        Me.lvwServicesInGroup.Name = "lvwServicesInGroup"
        Me.lvwServicesInGroup.Size = New System.Drawing.Size(422, 255)
        Me.lvwServicesInGroup.TabIndex = 9
        Me.lvwServicesInGroup.UseCompatibleStateImageBehavior = False
        Me.lvwServicesInGroup.View = System.Windows.Forms.View.Details
        '
        'chDisplayName
        '
        Me.chDisplayName.Text = "Display Name"
        Me.chDisplayName.Width = 160
        '
        'chName
        '
        Me.chName.Text = "Name"
        Me.chName.Width = 250
        '
        'btnAddGroup
        '
        Me.btnAddGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddGroup.Image = My.Resources.Resources.add
        Me.btnAddGroup.Location = New System.Drawing.Point(632, 23)
        Me.btnAddGroup.Name = "btnAddGroup"
        Me.btnAddGroup.Size = New System.Drawing.Size(28, 23)
        Me.btnAddGroup.TabIndex = 10
        Me.btnAddGroup.UseVisualStyleBackColor = True
        '
        'btnRemoveGroup
        '
        Me.btnRemoveGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemoveGroup.Image = My.Resources.Resources.cross
        Me.btnRemoveGroup.Location = New System.Drawing.Point(666, 23)
        Me.btnRemoveGroup.Name = "btnRemoveGroup"
        Me.btnRemoveGroup.Size = New System.Drawing.Size(28, 23)
        Me.btnRemoveGroup.TabIndex = 11
        Me.btnRemoveGroup.UseVisualStyleBackColor = True
        '
        'chkMustHaveAll
        '
        Me.chkMustHaveAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkMustHaveAll.Location = New System.Drawing.Point(272, 52)
        Me.chkMustHaveAll.Name = "chkMustHaveAll"
        Me.chkMustHaveAll.Size = New System.Drawing.Size(354, 17)
        Me.chkMustHaveAll.TabIndex = 12
        Me.chkMustHaveAll.Text = "All services must exist for group to be visible."
        Me.chkMustHaveAll.UseVisualStyleBackColor = True
        '
        'btnDown
        '
        Me.btnDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDown.Image = My.Resources.Resources.arrow_down
        Me.btnDown.Location = New System.Drawing.Point(666, 73)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(28, 23)
        Me.btnDown.TabIndex = 13
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnUp
        '
        Me.btnUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUp.Image = My.Resources.Resources.arrow_up
        Me.btnUp.Location = New System.Drawing.Point(632, 73)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(28, 23)
        Me.btnUp.TabIndex = 14
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'CreateConfigForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(706, 390)
        Me.Controls.Add(Me.btnUp)
        Me.Controls.Add(Me.btnDown)
        Me.Controls.Add(Me.chkMustHaveAll)
        Me.Controls.Add(Me.btnRemoveGroup)
        Me.Controls.Add(Me.btnAddGroup)
        Me.Controls.Add(Me.lvwServicesInGroup)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblServicesInGroup)
        Me.Controls.Add(Me.btnLeft)
        Me.Controls.Add(Me.btnRight)
        Me.Controls.Add(Me.cboGroups)
        Me.Controls.Add(Me.lstAllServices)
        Me.Controls.Add(Me.lblAllServices)
        Me.Controls.Add(Me.lblGroups)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CreateConfigForm"
        Me.Text = "Create Configuration"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAllServices As System.Windows.Forms.Label
    Friend WithEvents lstAllServices As System.Windows.Forms.ListBox
    Friend WithEvents cboGroups As System.Windows.Forms.ComboBox
    Friend WithEvents lblGroups As System.Windows.Forms.Label
    Friend WithEvents btnRight As System.Windows.Forms.Button
    Friend WithEvents btnLeft As System.Windows.Forms.Button
    Friend WithEvents lblServicesInGroup As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lvwServicesInGroup As System.Windows.Forms.ListView
    Friend WithEvents chName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chDisplayName As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnAddGroup As System.Windows.Forms.Button
    Friend WithEvents btnRemoveGroup As System.Windows.Forms.Button
    Friend WithEvents chkMustHaveAll As System.Windows.Forms.CheckBox
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
