<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SchedulerForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SchedulerForm))
        Me.lstApps = New System.Windows.Forms.ListView
        Me.chApp = New System.Windows.Forms.ColumnHeader
        Me.chArgs = New System.Windows.Forms.ColumnHeader
        Me.chType = New System.Windows.Forms.ColumnHeader
        Me.chDelayTime = New System.Windows.Forms.ColumnHeader
        Me.numDelay = New System.Windows.Forms.NumericUpDown
        Me.lblMinutes = New System.Windows.Forms.Label
        Me.popMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuExecute = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReset = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.boxExecutable = New System.Windows.Forms.GroupBox
        Me.btnExecutable = New System.Windows.Forms.Button
        Me.txtArguments = New System.Windows.Forms.TextBox
        Me.lblArguments = New System.Windows.Forms.Label
        Me.txtExecutable = New System.Windows.Forms.TextBox
        Me.lblExecutble = New System.Windows.Forms.Label
        Me.opExecutable = New System.Windows.Forms.RadioButton
        Me.boxService = New System.Windows.Forms.GroupBox
        Me.cboService = New System.Windows.Forms.ComboBox
        Me.lblName = New System.Windows.Forms.Label
        Me.opService = New System.Windows.Forms.RadioButton
        Me.lblDelay = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        CType(Me.numDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popMenu.SuspendLayout()
        Me.boxExecutable.SuspendLayout()
        Me.boxService.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstApps
        '
        Me.lstApps.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstApps.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chApp, Me.chArgs, Me.chType, Me.chDelayTime})
        Me.lstApps.FullRowSelect = True
        Me.lstApps.Location = New System.Drawing.Point(12, 240)
        Me.lstApps.MultiSelect = False
        Me.lstApps.Name = "lstApps"
        Me.lstApps.Size = New System.Drawing.Size(534, 177)
        Me.lstApps.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstApps.TabIndex = 0
        Me.lstApps.UseCompatibleStateImageBehavior = False
        Me.lstApps.View = System.Windows.Forms.View.Details
        '
        'chApp
        '
        Me.chApp.Text = "Application"
        Me.chApp.Width = 291
        '
        'chArgs
        '
        Me.chArgs.Text = "Arguments"
        Me.chArgs.Width = 129
        '
        'chType
        '
        Me.chType.Text = "Type"
        Me.chType.Width = 47
        '
        'chDelayTime
        '
        Me.chDelayTime.Text = "Delay"
        '
        'numDelay
        '
        Me.numDelay.Location = New System.Drawing.Point(121, 213)
        Me.numDelay.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.numDelay.Name = "numDelay"
        Me.numDelay.Size = New System.Drawing.Size(57, 20)
        Me.numDelay.TabIndex = 9
        Me.numDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMinutes
        '
        Me.lblMinutes.AutoSize = True
        Me.lblMinutes.Location = New System.Drawing.Point(184, 215)
        Me.lblMinutes.Name = "lblMinutes"
        Me.lblMinutes.Size = New System.Drawing.Size(43, 13)
        Me.lblMinutes.TabIndex = 10
        Me.lblMinutes.Text = "minutes"
        '
        'popMenu
        '
        Me.popMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExecute, Me.mnuReset, Me.ToolStripSeparator1, Me.mnuDelete})
        Me.popMenu.Name = "popMenu"
        Me.popMenu.Size = New System.Drawing.Size(115, 76)
        '
        'mnuExecute
        '
        Me.mnuExecute.Image = Global.eldeTix.My.Resources.Resources.control_play_blue
        Me.mnuExecute.Name = "mnuExecute"
        Me.mnuExecute.Size = New System.Drawing.Size(114, 22)
        Me.mnuExecute.Text = "Execute"
        '
        'mnuReset
        '
        Me.mnuReset.Image = Global.eldeTix.My.Resources.Resources.control_repeat_blue
        Me.mnuReset.Name = "mnuReset"
        Me.mnuReset.Size = New System.Drawing.Size(114, 22)
        Me.mnuReset.Text = "Reset"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(111, 6)
        '
        'mnuDelete
        '
        Me.mnuDelete.Image = Global.eldeTix.My.Resources.Resources.cross
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Size = New System.Drawing.Size(114, 22)
        Me.mnuDelete.Text = "Delete"
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Image = Global.eldeTix.My.Resources.Resources.add
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(408, 209)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(67, 25)
        Me.btnAdd.TabIndex = 19
        Me.btnAdd.Text = "Add"
        Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Image = Global.eldeTix.My.Resources.Resources.cross
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(481, 209)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(65, 25)
        Me.btnDelete.TabIndex = 20
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'boxExecutable
        '
        Me.boxExecutable.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.boxExecutable.Controls.Add(Me.btnExecutable)
        Me.boxExecutable.Controls.Add(Me.txtArguments)
        Me.boxExecutable.Controls.Add(Me.lblArguments)
        Me.boxExecutable.Controls.Add(Me.txtExecutable)
        Me.boxExecutable.Controls.Add(Me.lblExecutble)
        Me.boxExecutable.Location = New System.Drawing.Point(32, 12)
        Me.boxExecutable.Name = "boxExecutable"
        Me.boxExecutable.Size = New System.Drawing.Size(514, 108)
        Me.boxExecutable.TabIndex = 21
        Me.boxExecutable.TabStop = False
        Me.boxExecutable.Text = "Executable"
        '
        'btnExecutable
        '
        Me.btnExecutable.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExecutable.Image = Global.eldeTix.My.Resources.Resources.folder_find
        Me.btnExecutable.Location = New System.Drawing.Point(483, 33)
        Me.btnExecutable.Name = "btnExecutable"
        Me.btnExecutable.Size = New System.Drawing.Size(25, 25)
        Me.btnExecutable.TabIndex = 12
        Me.btnExecutable.UseVisualStyleBackColor = True
        '
        'txtArguments
        '
        Me.txtArguments.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtArguments.Location = New System.Drawing.Point(6, 75)
        Me.txtArguments.Name = "txtArguments"
        Me.txtArguments.Size = New System.Drawing.Size(471, 20)
        Me.txtArguments.TabIndex = 11
        '
        'lblArguments
        '
        Me.lblArguments.AutoSize = True
        Me.lblArguments.Location = New System.Drawing.Point(3, 59)
        Me.lblArguments.Name = "lblArguments"
        Me.lblArguments.Size = New System.Drawing.Size(57, 13)
        Me.lblArguments.TabIndex = 10
        Me.lblArguments.Text = "Arguments"
        '
        'txtExecutable
        '
        Me.txtExecutable.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExecutable.Location = New System.Drawing.Point(6, 36)
        Me.txtExecutable.Name = "txtExecutable"
        Me.txtExecutable.Size = New System.Drawing.Size(471, 20)
        Me.txtExecutable.TabIndex = 9
        '
        'lblExecutble
        '
        Me.lblExecutble.AutoSize = True
        Me.lblExecutble.Location = New System.Drawing.Point(3, 20)
        Me.lblExecutble.Name = "lblExecutble"
        Me.lblExecutble.Size = New System.Drawing.Size(29, 13)
        Me.lblExecutble.TabIndex = 8
        Me.lblExecutble.Text = "Path"
        '
        'opExecutable
        '
        Me.opExecutable.AutoSize = True
        Me.opExecutable.Checked = True
        Me.opExecutable.Location = New System.Drawing.Point(12, 32)
        Me.opExecutable.Name = "opExecutable"
        Me.opExecutable.Size = New System.Drawing.Size(14, 13)
        Me.opExecutable.TabIndex = 23
        Me.opExecutable.TabStop = True
        Me.opExecutable.UseVisualStyleBackColor = True
        '
        'boxService
        '
        Me.boxService.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.boxService.Controls.Add(Me.cboService)
        Me.boxService.Controls.Add(Me.lblName)
        Me.boxService.Location = New System.Drawing.Point(32, 126)
        Me.boxService.Name = "boxService"
        Me.boxService.Size = New System.Drawing.Size(514, 71)
        Me.boxService.TabIndex = 22
        Me.boxService.TabStop = False
        Me.boxService.Text = "Service"
        '
        'cboService
        '
        Me.cboService.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboService.FormattingEnabled = True
        Me.cboService.Location = New System.Drawing.Point(6, 36)
        Me.cboService.Name = "cboService"
        Me.cboService.Size = New System.Drawing.Size(502, 21)
        Me.cboService.TabIndex = 13
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(3, 20)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(74, 13)
        Me.lblName.TabIndex = 8
        Me.lblName.Text = "Service Name"
        '
        'opService
        '
        Me.opService.AutoSize = True
        Me.opService.Location = New System.Drawing.Point(12, 146)
        Me.opService.Name = "opService"
        Me.opService.Size = New System.Drawing.Size(14, 13)
        Me.opService.TabIndex = 24
        Me.opService.UseVisualStyleBackColor = True
        '
        'lblDelay
        '
        Me.lblDelay.AutoSize = True
        Me.lblDelay.Location = New System.Drawing.Point(35, 215)
        Me.lblDelay.Name = "lblDelay"
        Me.lblDelay.Size = New System.Drawing.Size(57, 13)
        Me.lblDelay.TabIndex = 25
        Me.lblDelay.Text = "Delay start"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'SchedulerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(558, 429)
        Me.Controls.Add(Me.lblDelay)
        Me.Controls.Add(Me.opService)
        Me.Controls.Add(Me.boxService)
        Me.Controls.Add(Me.opExecutable)
        Me.Controls.Add(Me.boxExecutable)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.lblMinutes)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.numDelay)
        Me.Controls.Add(Me.lstApps)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SchedulerForm"
        Me.Text = "The Scheduler"
        CType(Me.numDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popMenu.ResumeLayout(False)
        Me.boxExecutable.ResumeLayout(False)
        Me.boxExecutable.PerformLayout()
        Me.boxService.ResumeLayout(False)
        Me.boxService.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstApps As System.Windows.Forms.ListView
    Friend WithEvents numDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMinutes As System.Windows.Forms.Label
    Friend WithEvents popMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuExecute As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents boxExecutable As System.Windows.Forms.GroupBox
    Friend WithEvents btnExecutable As System.Windows.Forms.Button
    Friend WithEvents txtArguments As System.Windows.Forms.TextBox
    Friend WithEvents lblArguments As System.Windows.Forms.Label
    Friend WithEvents txtExecutable As System.Windows.Forms.TextBox
    Friend WithEvents lblExecutble As System.Windows.Forms.Label
    Friend WithEvents opExecutable As System.Windows.Forms.RadioButton
    Friend WithEvents boxService As System.Windows.Forms.GroupBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents opService As System.Windows.Forms.RadioButton
    Friend WithEvents cboService As System.Windows.Forms.ComboBox
    Friend WithEvents chType As System.Windows.Forms.ColumnHeader
    Friend WithEvents chApp As System.Windows.Forms.ColumnHeader
    Friend WithEvents chArgs As System.Windows.Forms.ColumnHeader
    Friend WithEvents chDelayTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblDelay As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
