<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChangeSetDestination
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChangeSetDestination))
        Me.butBrowseFolder = New System.Windows.Forms.Button
        Me.butCancel = New System.Windows.Forms.Button
        Me.lstDestination = New System.Windows.Forms.ComboBox
        Me.butOK = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtSubFolder = New System.Windows.Forms.TextBox
        Me.chkSpecificSubFolder = New System.Windows.Forms.RadioButton
        Me.chkSpecific = New System.Windows.Forms.RadioButton
        Me.chkDefault = New System.Windows.Forms.RadioButton
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'butBrowseFolder
        '
        Me.butBrowseFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butBrowseFolder.FlatAppearance.BorderSize = 0
        Me.butBrowseFolder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butBrowseFolder.Image = CType(resources.GetObject("butBrowseFolder.Image"), System.Drawing.Image)
        Me.butBrowseFolder.Location = New System.Drawing.Point(496, 76)
        Me.butBrowseFolder.Name = "butBrowseFolder"
        Me.butBrowseFolder.Size = New System.Drawing.Size(21, 21)
        Me.butBrowseFolder.TabIndex = 5
        Me.butBrowseFolder.UseVisualStyleBackColor = True
        '
        'butCancel
        '
        Me.butCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Location = New System.Drawing.Point(88, 183)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(72, 24)
        Me.butCancel.TabIndex = 2
        Me.butCancel.Text = "Cancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'lstDestination
        '
        Me.lstDestination.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstDestination.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.lstDestination.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.lstDestination.DropDownHeight = 200
        Me.lstDestination.FormattingEnabled = True
        Me.lstDestination.IntegralHeight = False
        Me.lstDestination.Location = New System.Drawing.Point(40, 76)
        Me.lstDestination.Name = "lstDestination"
        Me.lstDestination.Size = New System.Drawing.Size(448, 21)
        Me.lstDestination.TabIndex = 2
        '
        'butOK
        '
        Me.butOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butOK.Location = New System.Drawing.Point(8, 183)
        Me.butOK.Name = "butOK"
        Me.butOK.Size = New System.Drawing.Size(72, 24)
        Me.butOK.TabIndex = 1
        Me.butOK.Text = "OK"
        Me.butOK.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txtSubFolder)
        Me.GroupBox1.Controls.Add(Me.chkSpecificSubFolder)
        Me.GroupBox1.Controls.Add(Me.chkSpecific)
        Me.GroupBox1.Controls.Add(Me.chkDefault)
        Me.GroupBox1.Controls.Add(Me.lstDestination)
        Me.GroupBox1.Controls.Add(Me.butBrowseFolder)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(528, 159)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtSubFolder
        '
        Me.txtSubFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubFolder.Location = New System.Drawing.Point(40, 124)
        Me.txtSubFolder.Name = "txtSubFolder"
        Me.txtSubFolder.Size = New System.Drawing.Size(448, 20)
        Me.txtSubFolder.TabIndex = 4
        '
        'chkSpecificSubFolder
        '
        Me.chkSpecificSubFolder.AutoSize = True
        Me.chkSpecificSubFolder.Location = New System.Drawing.Point(16, 104)
        Me.chkSpecificSubFolder.Name = "chkSpecificSubFolder"
        Me.chkSpecificSubFolder.Size = New System.Drawing.Size(149, 17)
        Me.chkSpecificSubFolder.TabIndex = 3
        Me.chkSpecificSubFolder.TabStop = True
        Me.chkSpecificSubFolder.Text = "Use other sub-folder name"
        Me.chkSpecificSubFolder.UseVisualStyleBackColor = True
        '
        'chkSpecific
        '
        Me.chkSpecific.AutoSize = True
        Me.chkSpecific.Location = New System.Drawing.Point(16, 56)
        Me.chkSpecific.Name = "chkSpecific"
        Me.chkSpecific.Size = New System.Drawing.Size(154, 17)
        Me.chkSpecific.TabIndex = 1
        Me.chkSpecific.TabStop = True
        Me.chkSpecific.Text = "Use other destination folder"
        Me.chkSpecific.UseVisualStyleBackColor = True
        '
        'chkDefault
        '
        Me.chkDefault.AutoSize = True
        Me.chkDefault.Location = New System.Drawing.Point(16, 24)
        Me.chkDefault.Name = "chkDefault"
        Me.chkDefault.Size = New System.Drawing.Size(170, 17)
        Me.chkDefault.TabIndex = 0
        Me.chkDefault.TabStop = True
        Me.chkDefault.Text = "Use default monitor destination"
        Me.chkDefault.UseVisualStyleBackColor = True
        '
        'frmChangeSetDestination
        '
        Me.AcceptButton = Me.butOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butCancel
        Me.ClientSize = New System.Drawing.Size(547, 215)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.butOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmChangeSetDestination"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Monitor Set - Change Destination"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents butBrowseFolder As System.Windows.Forms.Button
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents lstDestination As System.Windows.Forms.ComboBox
    Friend WithEvents butOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSpecific As System.Windows.Forms.RadioButton
    Friend WithEvents chkDefault As System.Windows.Forms.RadioButton
    Friend WithEvents txtSubFolder As System.Windows.Forms.TextBox
    Friend WithEvents chkSpecificSubFolder As System.Windows.Forms.RadioButton
End Class
