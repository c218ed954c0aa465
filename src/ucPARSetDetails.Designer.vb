<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPARSetDetails
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Me.lstParts = New System.Windows.Forms.ListBox
        Me.lblFilename = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lstParts
        '
        Me.lstParts.ColumnWidth = 16
        Me.lstParts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstParts.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.lstParts.FormattingEnabled = True
        Me.lstParts.IntegralHeight = False
        Me.lstParts.ItemHeight = 20
        Me.lstParts.Location = New System.Drawing.Point(0, 0)
        Me.lstParts.MultiColumn = True
        Me.lstParts.Name = "lstParts"
        Me.lstParts.ScrollAlwaysVisible = True
        Me.lstParts.Size = New System.Drawing.Size(304, 41)
        Me.lstParts.TabIndex = 13
        '
        'lblFilename
        '
        Me.lblFilename.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFilename.Location = New System.Drawing.Point(2, 48)
        Me.lblFilename.Name = "lblFilename"
        Me.lblFilename.Size = New System.Drawing.Size(296, 16)
        Me.lblFilename.TabIndex = 14
        Me.lblFilename.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 0
        Me.ToolTip1.ReshowDelay = 100
        '
        'ucPARSetDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lstParts)
        Me.Controls.Add(Me.lblFilename)
        Me.Name = "ucPARSetDetails"
        Me.Size = New System.Drawing.Size(304, 41)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstParts As System.Windows.Forms.ListBox
    Friend WithEvents lblFilename As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
