Partial Class frmMailbox
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lblMailbox As System.Windows.Forms.Label
    Friend WithEvents lblPostoffice As System.Windows.Forms.Label
    Friend WithEvents lblQuota As System.Windows.Forms.Label
    Friend WithEvents lblSize As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblRedirection As System.Windows.Forms.Label
    Friend WithEvents lblAddresses As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblMailbox = New System.Windows.Forms.Label
        Me.lblPostoffice = New System.Windows.Forms.Label
        Me.lblQuota = New System.Windows.Forms.Label
        Me.lblSize = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblRedirection = New System.Windows.Forms.Label
        Me.lblAddresses = New System.Windows.Forms.Label
        Me.cmdClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblMailbox
        '
        Me.lblMailbox.Location = New System.Drawing.Point(8, 8)
        Me.lblMailbox.Name = "lblMailbox"
        Me.lblMailbox.Size = New System.Drawing.Size(376, 16)
        Me.lblMailbox.TabIndex = 1
        '
        'lblPostoffice
        '
        Me.lblPostoffice.Location = New System.Drawing.Point(8, 32)
        Me.lblPostoffice.Name = "lblPostoffice"
        Me.lblPostoffice.Size = New System.Drawing.Size(376, 16)
        Me.lblPostoffice.TabIndex = 2
        '
        'lblQuota
        '
        Me.lblQuota.Location = New System.Drawing.Point(8, 56)
        Me.lblQuota.Name = "lblQuota"
        Me.lblQuota.Size = New System.Drawing.Size(376, 16)
        Me.lblQuota.TabIndex = 3
        '
        'lblSize
        '
        Me.lblSize.Location = New System.Drawing.Point(8, 80)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(376, 16)
        Me.lblSize.TabIndex = 4
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(8, 104)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(376, 16)
        Me.lblStatus.TabIndex = 5
        '
        'lblRedirection
        '
        Me.lblRedirection.Location = New System.Drawing.Point(8, 128)
        Me.lblRedirection.Name = "lblRedirection"
        Me.lblRedirection.Size = New System.Drawing.Size(376, 16)
        Me.lblRedirection.TabIndex = 6
        '
        'lblAddresses
        '
        Me.lblAddresses.Location = New System.Drawing.Point(8, 152)
        Me.lblAddresses.Name = "lblAddresses"
        Me.lblAddresses.Size = New System.Drawing.Size(376, 16)
        Me.lblAddresses.TabIndex = 7
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(280, 176)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(104, 24)
        Me.cmdClose.TabIndex = 8
        Me.cmdClose.Text = "Close"
        '
        'frmMailbox
        '
        Me.AcceptButton = Me.cmdClose
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(392, 208)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lblMailbox)
        Me.Controls.Add(Me.lblPostoffice)
        Me.Controls.Add(Me.lblQuota)
        Me.Controls.Add(Me.lblSize)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblRedirection)
        Me.Controls.Add(Me.lblAddresses)
        Me.Name = "frmMailbox"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mailbox Details"
        Me.ResumeLayout(False)

    End Sub

End Class
