<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucWildcardEditor
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucWildcardEditor))
        Me.butDel = New System.Windows.Forms.Button
        Me.butEdit = New System.Windows.Forms.Button
        Me.butAdd = New System.Windows.Forms.Button
        Me.lstWildcards = New System.Windows.Forms.ListBox
        Me.butUp = New System.Windows.Forms.Button
        Me.butDown = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'butDel
        '
        Me.butDel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butDel.Image = CType(resources.GetObject("butDel.Image"), System.Drawing.Image)
        Me.butDel.Location = New System.Drawing.Point(188, 48)
        Me.butDel.Name = "butDel"
        Me.butDel.Size = New System.Drawing.Size(24, 24)
        Me.butDel.TabIndex = 16
        Me.butDel.UseVisualStyleBackColor = True
        '
        'butEdit
        '
        Me.butEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butEdit.Image = CType(resources.GetObject("butEdit.Image"), System.Drawing.Image)
        Me.butEdit.Location = New System.Drawing.Point(188, 24)
        Me.butEdit.Name = "butEdit"
        Me.butEdit.Size = New System.Drawing.Size(24, 24)
        Me.butEdit.TabIndex = 15
        Me.butEdit.UseVisualStyleBackColor = True
        '
        'butAdd
        '
        Me.butAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAdd.Image = CType(resources.GetObject("butAdd.Image"), System.Drawing.Image)
        Me.butAdd.Location = New System.Drawing.Point(188, 0)
        Me.butAdd.Name = "butAdd"
        Me.butAdd.Size = New System.Drawing.Size(24, 24)
        Me.butAdd.TabIndex = 14
        Me.butAdd.UseVisualStyleBackColor = True
        '
        'lstWildcards
        '
        Me.lstWildcards.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstWildcards.FormattingEnabled = True
        Me.lstWildcards.IntegralHeight = False
        Me.lstWildcards.Location = New System.Drawing.Point(0, 0)
        Me.lstWildcards.Name = "lstWildcards"
        Me.lstWildcards.Size = New System.Drawing.Size(188, 160)
        Me.lstWildcards.Sorted = True
        Me.lstWildcards.TabIndex = 13
        '
        'butUp
        '
        Me.butUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butUp.Image = CType(resources.GetObject("butUp.Image"), System.Drawing.Image)
        Me.butUp.Location = New System.Drawing.Point(188, 88)
        Me.butUp.Name = "butUp"
        Me.butUp.Size = New System.Drawing.Size(24, 24)
        Me.butUp.TabIndex = 17
        Me.butUp.UseVisualStyleBackColor = False
        '
        'butDown
        '
        Me.butDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butDown.Image = CType(resources.GetObject("butDown.Image"), System.Drawing.Image)
        Me.butDown.Location = New System.Drawing.Point(188, 112)
        Me.butDown.Name = "butDown"
        Me.butDown.Size = New System.Drawing.Size(24, 24)
        Me.butDown.TabIndex = 18
        Me.butDown.UseVisualStyleBackColor = True
        '
        'ucWildcardEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.butUp)
        Me.Controls.Add(Me.butDown)
        Me.Controls.Add(Me.butDel)
        Me.Controls.Add(Me.butEdit)
        Me.Controls.Add(Me.butAdd)
        Me.Controls.Add(Me.lstWildcards)
        Me.Name = "ucWildcardEditor"
        Me.Size = New System.Drawing.Size(214, 160)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents butDel As System.Windows.Forms.Button
    Friend WithEvents butEdit As System.Windows.Forms.Button
    Friend WithEvents butAdd As System.Windows.Forms.Button
    Friend WithEvents lstWildcards As System.Windows.Forms.ListBox
    Friend WithEvents butUp As System.Windows.Forms.Button
    Friend WithEvents butDown As System.Windows.Forms.Button

End Class
