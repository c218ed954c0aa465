<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClear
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
        Me.chkMonitorComplete = New System.Windows.Forms.CheckBox
        Me.chkMonitorIncomplete = New System.Windows.Forms.CheckBox
        Me.chkMonitorError = New System.Windows.Forms.CheckBox
        Me.chkLogComplete = New System.Windows.Forms.CheckBox
        Me.chkLogIncomplete = New System.Windows.Forms.CheckBox
        Me.chkLogErrors = New System.Windows.Forms.CheckBox
        Me.chkActivityLog = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.butCancel = New System.Windows.Forms.Button
        Me.butOK = New System.Windows.Forms.Button
        Me.chkLogFiles = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkMonitorComplete
        '
        Me.chkMonitorComplete.AutoSize = True
        Me.chkMonitorComplete.Checked = True
        Me.chkMonitorComplete.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMonitorComplete.Location = New System.Drawing.Point(40, 42)
        Me.chkMonitorComplete.Name = "chkMonitorComplete"
        Me.chkMonitorComplete.Size = New System.Drawing.Size(118, 17)
        Me.chkMonitorComplete.TabIndex = 1
        Me.chkMonitorComplete.Text = "Finished - Complete"
        Me.chkMonitorComplete.UseVisualStyleBackColor = True
        '
        'chkMonitorIncomplete
        '
        Me.chkMonitorIncomplete.AutoSize = True
        Me.chkMonitorIncomplete.Location = New System.Drawing.Point(40, 60)
        Me.chkMonitorIncomplete.Name = "chkMonitorIncomplete"
        Me.chkMonitorIncomplete.Size = New System.Drawing.Size(126, 17)
        Me.chkMonitorIncomplete.TabIndex = 2
        Me.chkMonitorIncomplete.Text = "Finished - Incomplete"
        Me.chkMonitorIncomplete.UseVisualStyleBackColor = True
        '
        'chkMonitorError
        '
        Me.chkMonitorError.AutoSize = True
        Me.chkMonitorError.Location = New System.Drawing.Point(40, 78)
        Me.chkMonitorError.Name = "chkMonitorError"
        Me.chkMonitorError.Size = New System.Drawing.Size(96, 17)
        Me.chkMonitorError.TabIndex = 3
        Me.chkMonitorError.Text = "Finished - Error"
        Me.chkMonitorError.UseVisualStyleBackColor = True
        '
        'chkLogComplete
        '
        Me.chkLogComplete.AutoSize = True
        Me.chkLogComplete.Checked = True
        Me.chkLogComplete.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLogComplete.Location = New System.Drawing.Point(40, 130)
        Me.chkLogComplete.Name = "chkLogComplete"
        Me.chkLogComplete.Size = New System.Drawing.Size(97, 17)
        Me.chkLogComplete.TabIndex = 5
        Me.chkLogComplete.Text = "Log - Complete"
        Me.chkLogComplete.UseVisualStyleBackColor = True
        '
        'chkLogIncomplete
        '
        Me.chkLogIncomplete.AutoSize = True
        Me.chkLogIncomplete.Location = New System.Drawing.Point(40, 148)
        Me.chkLogIncomplete.Name = "chkLogIncomplete"
        Me.chkLogIncomplete.Size = New System.Drawing.Size(105, 17)
        Me.chkLogIncomplete.TabIndex = 6
        Me.chkLogIncomplete.Text = "Log - Incomplete"
        Me.chkLogIncomplete.UseVisualStyleBackColor = True
        '
        'chkLogErrors
        '
        Me.chkLogErrors.AutoSize = True
        Me.chkLogErrors.Location = New System.Drawing.Point(40, 166)
        Me.chkLogErrors.Name = "chkLogErrors"
        Me.chkLogErrors.Size = New System.Drawing.Size(80, 17)
        Me.chkLogErrors.TabIndex = 7
        Me.chkLogErrors.Text = "Log - Errors"
        Me.chkLogErrors.UseVisualStyleBackColor = True
        '
        'chkActivityLog
        '
        Me.chkActivityLog.AutoSize = True
        Me.chkActivityLog.Location = New System.Drawing.Point(40, 192)
        Me.chkActivityLog.Name = "chkActivityLog"
        Me.chkActivityLog.Size = New System.Drawing.Size(81, 17)
        Me.chkActivityLog.TabIndex = 8
        Me.chkActivityLog.Text = "Activity Log"
        Me.chkActivityLog.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkLogFiles)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.chkMonitorComplete)
        Me.GroupBox1.Controls.Add(Me.chkActivityLog)
        Me.GroupBox1.Controls.Add(Me.chkMonitorIncomplete)
        Me.GroupBox1.Controls.Add(Me.chkLogErrors)
        Me.GroupBox1.Controls.Add(Me.chkMonitorError)
        Me.GroupBox1.Controls.Add(Me.chkLogIncomplete)
        Me.GroupBox1.Controls.Add(Me.chkLogComplete)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(208, 248)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(32, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Global..."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Monitors..."
        '
        'butCancel
        '
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Location = New System.Drawing.Point(120, 272)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(72, 24)
        Me.butCancel.TabIndex = 2
        Me.butCancel.Text = "Cancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'butOK
        '
        Me.butOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butOK.Location = New System.Drawing.Point(40, 272)
        Me.butOK.Name = "butOK"
        Me.butOK.Size = New System.Drawing.Size(72, 24)
        Me.butOK.TabIndex = 1
        Me.butOK.Text = "OK"
        Me.butOK.UseVisualStyleBackColor = True
        '
        'chkLogFiles
        '
        Me.chkLogFiles.AutoSize = True
        Me.chkLogFiles.Location = New System.Drawing.Point(40, 216)
        Me.chkLogFiles.Name = "chkLogFiles"
        Me.chkLogFiles.Size = New System.Drawing.Size(91, 17)
        Me.chkLogFiles.TabIndex = 9
        Me.chkLogFiles.Text = "Also Log Files"
        Me.chkLogFiles.UseVisualStyleBackColor = True
        '
        'frmClear
        '
        Me.AcceptButton = Me.butOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butCancel
        Me.ClientSize = New System.Drawing.Size(228, 304)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.butOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmClear"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Clear Lists"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkMonitorComplete As System.Windows.Forms.CheckBox
    Friend WithEvents chkMonitorIncomplete As System.Windows.Forms.CheckBox
    Friend WithEvents chkMonitorError As System.Windows.Forms.CheckBox
    Friend WithEvents chkLogComplete As System.Windows.Forms.CheckBox
    Friend WithEvents chkLogIncomplete As System.Windows.Forms.CheckBox
    Friend WithEvents chkLogErrors As System.Windows.Forms.CheckBox
    Friend WithEvents chkActivityLog As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents butOK As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkLogFiles As System.Windows.Forms.CheckBox
End Class
