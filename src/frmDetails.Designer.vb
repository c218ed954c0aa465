<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDetails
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDetails))
        Me.txtErrorDetails = New System.Windows.Forms.TextBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage_Main = New System.Windows.Forms.TabPage
        Me.butOpenDestinationFolder = New System.Windows.Forms.Button
        Me.butOpenSourceFolder = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtBlocks = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDestinationFolder = New System.Windows.Forms.TextBox
        Me.txtSourceFolder = New System.Windows.Forms.TextBox
        Me.txtTime = New System.Windows.Forms.TextBox
        Me.txtResult = New System.Windows.Forms.TextBox
        Me.txtActions = New System.Windows.Forms.TextBox
        Me.txtEnded = New System.Windows.Forms.TextBox
        Me.txtStarted = New System.Windows.Forms.TextBox
        Me.txtFile = New System.Windows.Forms.TextBox
        Me.TabPage_Details = New System.Windows.Forms.TabPage
        Me.TabPage_PAROutput = New System.Windows.Forms.TabPage
        Me.txtPAROutput = New System.Windows.Forms.TextBox
        Me.TabControl1.SuspendLayout()
        Me.TabPage_Main.SuspendLayout()
        Me.TabPage_Details.SuspendLayout()
        Me.TabPage_PAROutput.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtErrorDetails
        '
        Me.txtErrorDetails.BackColor = System.Drawing.SystemColors.Window
        Me.txtErrorDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtErrorDetails.Location = New System.Drawing.Point(3, 3)
        Me.txtErrorDetails.Multiline = True
        Me.txtErrorDetails.Name = "txtErrorDetails"
        Me.txtErrorDetails.ReadOnly = True
        Me.txtErrorDetails.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtErrorDetails.Size = New System.Drawing.Size(567, 393)
        Me.txtErrorDetails.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage_Main)
        Me.TabControl1.Controls.Add(Me.TabPage_Details)
        Me.TabControl1.Controls.Add(Me.TabPage_PAROutput)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(581, 425)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage_Main
        '
        Me.TabPage_Main.Controls.Add(Me.butOpenDestinationFolder)
        Me.TabPage_Main.Controls.Add(Me.butOpenSourceFolder)
        Me.TabPage_Main.Controls.Add(Me.Label9)
        Me.TabPage_Main.Controls.Add(Me.txtBlocks)
        Me.TabPage_Main.Controls.Add(Me.Label8)
        Me.TabPage_Main.Controls.Add(Me.Label7)
        Me.TabPage_Main.Controls.Add(Me.Label6)
        Me.TabPage_Main.Controls.Add(Me.Label5)
        Me.TabPage_Main.Controls.Add(Me.Label4)
        Me.TabPage_Main.Controls.Add(Me.Label3)
        Me.TabPage_Main.Controls.Add(Me.Label2)
        Me.TabPage_Main.Controls.Add(Me.Label1)
        Me.TabPage_Main.Controls.Add(Me.txtDestinationFolder)
        Me.TabPage_Main.Controls.Add(Me.txtSourceFolder)
        Me.TabPage_Main.Controls.Add(Me.txtTime)
        Me.TabPage_Main.Controls.Add(Me.txtResult)
        Me.TabPage_Main.Controls.Add(Me.txtActions)
        Me.TabPage_Main.Controls.Add(Me.txtEnded)
        Me.TabPage_Main.Controls.Add(Me.txtStarted)
        Me.TabPage_Main.Controls.Add(Me.txtFile)
        Me.TabPage_Main.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Main.Name = "TabPage_Main"
        Me.TabPage_Main.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Main.Size = New System.Drawing.Size(573, 399)
        Me.TabPage_Main.TabIndex = 0
        Me.TabPage_Main.Text = "Result"
        Me.TabPage_Main.UseVisualStyleBackColor = True
        '
        'butOpenDestinationFolder
        '
        Me.butOpenDestinationFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butOpenDestinationFolder.Location = New System.Drawing.Point(504, 191)
        Me.butOpenDestinationFolder.Name = "butOpenDestinationFolder"
        Me.butOpenDestinationFolder.Size = New System.Drawing.Size(56, 22)
        Me.butOpenDestinationFolder.TabIndex = 19
        Me.butOpenDestinationFolder.Text = "Open"
        Me.butOpenDestinationFolder.UseVisualStyleBackColor = True
        '
        'butOpenSourceFolder
        '
        Me.butOpenSourceFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butOpenSourceFolder.Location = New System.Drawing.Point(504, 167)
        Me.butOpenSourceFolder.Name = "butOpenSourceFolder"
        Me.butOpenSourceFolder.Size = New System.Drawing.Size(56, 22)
        Me.butOpenSourceFolder.TabIndex = 18
        Me.butOpenSourceFolder.Text = "Open"
        Me.butOpenSourceFolder.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 132)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Blocks:"
        '
        'txtBlocks
        '
        Me.txtBlocks.BackColor = System.Drawing.SystemColors.Window
        Me.txtBlocks.Location = New System.Drawing.Point(136, 128)
        Me.txtBlocks.Name = "txtBlocks"
        Me.txtBlocks.ReadOnly = True
        Me.txtBlocks.Size = New System.Drawing.Size(112, 20)
        Me.txtBlocks.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 276)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Time:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 252)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Ended:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 228)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Started:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 196)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Destination Folder:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 172)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Source Folder:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Result:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Actions:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "PAR2 file:"
        '
        'txtDestinationFolder
        '
        Me.txtDestinationFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDestinationFolder.BackColor = System.Drawing.SystemColors.Window
        Me.txtDestinationFolder.Location = New System.Drawing.Point(136, 192)
        Me.txtDestinationFolder.Name = "txtDestinationFolder"
        Me.txtDestinationFolder.ReadOnly = True
        Me.txtDestinationFolder.Size = New System.Drawing.Size(368, 20)
        Me.txtDestinationFolder.TabIndex = 11
        '
        'txtSourceFolder
        '
        Me.txtSourceFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSourceFolder.BackColor = System.Drawing.SystemColors.Window
        Me.txtSourceFolder.Location = New System.Drawing.Point(136, 168)
        Me.txtSourceFolder.Name = "txtSourceFolder"
        Me.txtSourceFolder.ReadOnly = True
        Me.txtSourceFolder.Size = New System.Drawing.Size(368, 20)
        Me.txtSourceFolder.TabIndex = 9
        '
        'txtTime
        '
        Me.txtTime.BackColor = System.Drawing.SystemColors.Window
        Me.txtTime.Location = New System.Drawing.Point(136, 272)
        Me.txtTime.Name = "txtTime"
        Me.txtTime.ReadOnly = True
        Me.txtTime.Size = New System.Drawing.Size(112, 20)
        Me.txtTime.TabIndex = 17
        '
        'txtResult
        '
        Me.txtResult.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtResult.BackColor = System.Drawing.SystemColors.Window
        Me.txtResult.Location = New System.Drawing.Point(136, 72)
        Me.txtResult.Multiline = True
        Me.txtResult.Name = "txtResult"
        Me.txtResult.ReadOnly = True
        Me.txtResult.Size = New System.Drawing.Size(421, 48)
        Me.txtResult.TabIndex = 5
        '
        'txtActions
        '
        Me.txtActions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtActions.BackColor = System.Drawing.SystemColors.Window
        Me.txtActions.Location = New System.Drawing.Point(136, 48)
        Me.txtActions.Name = "txtActions"
        Me.txtActions.ReadOnly = True
        Me.txtActions.Size = New System.Drawing.Size(421, 20)
        Me.txtActions.TabIndex = 3
        '
        'txtEnded
        '
        Me.txtEnded.BackColor = System.Drawing.SystemColors.Window
        Me.txtEnded.Location = New System.Drawing.Point(136, 248)
        Me.txtEnded.Name = "txtEnded"
        Me.txtEnded.ReadOnly = True
        Me.txtEnded.Size = New System.Drawing.Size(192, 20)
        Me.txtEnded.TabIndex = 15
        '
        'txtStarted
        '
        Me.txtStarted.BackColor = System.Drawing.SystemColors.Window
        Me.txtStarted.Location = New System.Drawing.Point(136, 224)
        Me.txtStarted.Name = "txtStarted"
        Me.txtStarted.ReadOnly = True
        Me.txtStarted.Size = New System.Drawing.Size(192, 20)
        Me.txtStarted.TabIndex = 13
        '
        'txtFile
        '
        Me.txtFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFile.BackColor = System.Drawing.SystemColors.Window
        Me.txtFile.Location = New System.Drawing.Point(136, 16)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.ReadOnly = True
        Me.txtFile.Size = New System.Drawing.Size(421, 20)
        Me.txtFile.TabIndex = 1
        '
        'TabPage_Details
        '
        Me.TabPage_Details.Controls.Add(Me.txtErrorDetails)
        Me.TabPage_Details.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Details.Name = "TabPage_Details"
        Me.TabPage_Details.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Details.Size = New System.Drawing.Size(573, 399)
        Me.TabPage_Details.TabIndex = 1
        Me.TabPage_Details.Text = "Details"
        Me.TabPage_Details.UseVisualStyleBackColor = True
        '
        'TabPage_PAROutput
        '
        Me.TabPage_PAROutput.Controls.Add(Me.txtPAROutput)
        Me.TabPage_PAROutput.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_PAROutput.Name = "TabPage_PAROutput"
        Me.TabPage_PAROutput.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_PAROutput.Size = New System.Drawing.Size(573, 399)
        Me.TabPage_PAROutput.TabIndex = 2
        Me.TabPage_PAROutput.Text = "PAR Output"
        Me.TabPage_PAROutput.UseVisualStyleBackColor = True
        '
        'txtPAROutput
        '
        Me.txtPAROutput.BackColor = System.Drawing.SystemColors.Window
        Me.txtPAROutput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPAROutput.Location = New System.Drawing.Point(3, 3)
        Me.txtPAROutput.Multiline = True
        Me.txtPAROutput.Name = "txtPAROutput"
        Me.txtPAROutput.ReadOnly = True
        Me.txtPAROutput.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtPAROutput.Size = New System.Drawing.Size(567, 393)
        Me.txtPAROutput.TabIndex = 1
        '
        'frmDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(597, 439)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDetails"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Job Result - Details"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage_Main.ResumeLayout(False)
        Me.TabPage_Main.PerformLayout()
        Me.TabPage_Details.ResumeLayout(False)
        Me.TabPage_Details.PerformLayout()
        Me.TabPage_PAROutput.ResumeLayout(False)
        Me.TabPage_PAROutput.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtErrorDetails As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_Main As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Details As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDestinationFolder As System.Windows.Forms.TextBox
    Friend WithEvents txtSourceFolder As System.Windows.Forms.TextBox
    Friend WithEvents txtTime As System.Windows.Forms.TextBox
    Friend WithEvents txtResult As System.Windows.Forms.TextBox
    Friend WithEvents txtActions As System.Windows.Forms.TextBox
    Friend WithEvents txtEnded As System.Windows.Forms.TextBox
    Friend WithEvents txtStarted As System.Windows.Forms.TextBox
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtBlocks As System.Windows.Forms.TextBox
    Friend WithEvents butOpenDestinationFolder As System.Windows.Forms.Button
    Friend WithEvents butOpenSourceFolder As System.Windows.Forms.Button
    Friend WithEvents TabPage_PAROutput As System.Windows.Forms.TabPage
    Friend WithEvents txtPAROutput As System.Windows.Forms.TextBox
End Class
