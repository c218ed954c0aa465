<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGlobalPasswordList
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
        Me.chkUseRARPasswordList = New System.Windows.Forms.CheckBox()
        Me.RARPasswordList = New PARBuddy.ucPasswords()
        Me.butOK = New System.Windows.Forms.Button()
        Me.butCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'chkUseRARPasswordList
        '
        Me.chkUseRARPasswordList.AutoSize = True
        Me.chkUseRARPasswordList.Location = New System.Drawing.Point(12, 12)
        Me.chkUseRARPasswordList.Name = "chkUseRARPasswordList"
        Me.chkUseRARPasswordList.TabIndex = 0
        Me.chkUseRARPasswordList.Text = "Try these passwords on password protected RAR files"
        Me.chkUseRARPasswordList.UseVisualStyleBackColor = True
        '
        'RARPasswordList
        '
        Me.RARPasswordList.Location = New System.Drawing.Point(12, 40)
        Me.RARPasswordList.Name = "RARPasswordList"
        Me.RARPasswordList.Size = New System.Drawing.Size(232, 200)
        Me.RARPasswordList.TabIndex = 1
        '
        'butOK
        '
        Me.butOK.Location = New System.Drawing.Point(76, 252)
        Me.butOK.Name = "butOK"
        Me.butOK.Size = New System.Drawing.Size(72, 24)
        Me.butOK.TabIndex = 2
        Me.butOK.Text = "OK"
        Me.butOK.UseVisualStyleBackColor = True
        '
        'butCancel
        '
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Location = New System.Drawing.Point(155, 252)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(72, 24)
        Me.butCancel.TabIndex = 3
        Me.butCancel.Text = "Cancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'frmGlobalPasswordList
        '
        Me.AcceptButton = Me.butOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butCancel
        Me.ClientSize = New System.Drawing.Size(320, 288)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.butOK)
        Me.Controls.Add(Me.RARPasswordList)
        Me.Controls.Add(Me.chkUseRARPasswordList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGlobalPasswordList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Global RAR password list"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkUseRARPasswordList As System.Windows.Forms.CheckBox
    Friend WithEvents RARPasswordList As PARBuddy.ucPasswords
    Friend WithEvents butOK As System.Windows.Forms.Button
    Friend WithEvents butCancel As System.Windows.Forms.Button
End Class
