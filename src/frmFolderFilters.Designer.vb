<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFolderFilters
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.IncludeWildcards = New PARBuddy.ucWildcardEditor()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ExcludeWildcards = New PARBuddy.ucWildcardEditor()
        Me.butOK = New System.Windows.Forms.Button()
        Me.butCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Include sub-folders matching"
        '
        'IncludeWildcards
        '
        Me.IncludeWildcards.ElementName = "Folder wildcard"
        Me.IncludeWildcards.Location = New System.Drawing.Point(12, 32)
        Me.IncludeWildcards.Name = "IncludeWildcards"
        Me.IncludeWildcards.ShowExamples = True
        Me.IncludeWildcards.Size = New System.Drawing.Size(232, 208)
        Me.IncludeWildcards.Sorted = True
        Me.IncludeWildcards.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(256, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Exclude sub-folders matching"
        '
        'ExcludeWildcards
        '
        Me.ExcludeWildcards.ElementName = "Folder wildcard"
        Me.ExcludeWildcards.Location = New System.Drawing.Point(256, 32)
        Me.ExcludeWildcards.Name = "ExcludeWildcards"
        Me.ExcludeWildcards.ShowExamples = True
        Me.ExcludeWildcards.Size = New System.Drawing.Size(232, 208)
        Me.ExcludeWildcards.Sorted = True
        Me.ExcludeWildcards.TabIndex = 3
        '
        'butOK
        '
        Me.butOK.Location = New System.Drawing.Point(172, 252)
        Me.butOK.Name = "butOK"
        Me.butOK.Size = New System.Drawing.Size(72, 24)
        Me.butOK.TabIndex = 4
        Me.butOK.Text = "OK"
        Me.butOK.UseVisualStyleBackColor = True
        '
        'butCancel
        '
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Location = New System.Drawing.Point(251, 252)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(72, 24)
        Me.butCancel.TabIndex = 5
        Me.butCancel.Text = "Cancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'frmFolderFilters
        '
        Me.AcceptButton = Me.butOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butCancel
        Me.ClientSize = New System.Drawing.Size(500, 288)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.butOK)
        Me.Controls.Add(Me.ExcludeWildcards)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.IncludeWildcards)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFolderFilters"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sub-folder filters"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents IncludeWildcards As PARBuddy.ucWildcardEditor
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ExcludeWildcards As PARBuddy.ucWildcardEditor
    Friend WithEvents butOK As System.Windows.Forms.Button
    Friend WithEvents butCancel As System.Windows.Forms.Button
End Class
