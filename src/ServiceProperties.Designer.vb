<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ServiceProperties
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
        Me.lblDisplayNameCaption = New System.Windows.Forms.Label
        Me.lblDisplayName = New System.Windows.Forms.Label
        Me.lblServiceNameCaption = New System.Windows.Forms.Label
        Me.lblServiceName = New System.Windows.Forms.Label
        Me.lblStatusCaption = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblDisplayNameCaption
        '
        Me.lblDisplayNameCaption.Location = New System.Drawing.Point(12, 12)
        Me.lblDisplayNameCaption.Name = "lblDisplayNameCaption"
        Me.lblDisplayNameCaption.Size = New System.Drawing.Size(90, 13)
        Me.lblDisplayNameCaption.TabIndex = 0
        Me.lblDisplayNameCaption.Text = "Display Name"
        '
        'lblDisplayName
        '
        Me.lblDisplayName.Location = New System.Drawing.Point(108, 12)
        Me.lblDisplayName.Name = "lblDisplayName"
        Me.lblDisplayName.Size = New System.Drawing.Size(250, 13)
        Me.lblDisplayName.TabIndex = 1
        '
        'lblServiceNameCaption
        '
        Me.lblServiceNameCaption.Location = New System.Drawing.Point(12, 36)
        Me.lblServiceNameCaption.Name = "lblServiceNameCaption"
        Me.lblServiceNameCaption.Size = New System.Drawing.Size(90, 13)
        Me.lblServiceNameCaption.TabIndex = 2
        Me.lblServiceNameCaption.Text = "Service name"
        '
        'lblServiceName
        '
        Me.lblServiceName.Location = New System.Drawing.Point(108, 36)
        Me.lblServiceName.Name = "lblServiceName"
        Me.lblServiceName.Size = New System.Drawing.Size(250, 13)
        Me.lblServiceName.TabIndex = 3
        '
        'lblStatusCaption
        '
        Me.lblStatusCaption.Location = New System.Drawing.Point(12, 60)
        Me.lblStatusCaption.Name = "lblStatusCaption"
        Me.lblStatusCaption.Size = New System.Drawing.Size(90, 13)
        Me.lblStatusCaption.TabIndex = 4
        Me.lblStatusCaption.Text = "Status"
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(108, 60)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(250, 13)
        Me.lblStatus.TabIndex = 5
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(283, 88)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'ServiceProperties
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(370, 123)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblStatusCaption)
        Me.Controls.Add(Me.lblServiceName)
        Me.Controls.Add(Me.lblServiceNameCaption)
        Me.Controls.Add(Me.lblDisplayName)
        Me.Controls.Add(Me.lblDisplayNameCaption)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ServiceProperties"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Service"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDisplayNameCaption As System.Windows.Forms.Label
    Friend WithEvents lblDisplayName As System.Windows.Forms.Label
    Friend WithEvents lblServiceNameCaption As System.Windows.Forms.Label
    Friend WithEvents lblServiceName As System.Windows.Forms.Label
    Friend WithEvents lblStatusCaption As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
