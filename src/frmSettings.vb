' Declares the settings window's controls and its disposal logic. Each control is held in a Friend
' WithEvents field, so other code in the assembly can read or set it and methods can bind to its
' events with Handles clauses. The fields include tab pages named for PAR, file joining, folder
' cover, spam detection, log files, folder normalizer and advanced settings, plus a TreeView and
' an ImageList. Several fields use the ucWildcardEditor user control and one uses ucPasswords.
' Dispose releases the components container first and then always hands off to the base Form
' cleanup. A private PARBuddySettings field sits beside the controls and is the only member here
' that is not a control, component or container.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed objects are released only when disposing is True, which is the case for an
        ' explicit Dispose call and not for finalization. The IsNot Nothing test is needed because
        ' components stays Nothing until something assigns a container, and calling Dispose on
        ' Nothing would throw.
        If disposing AndAlso components IsNot Nothing Then
            ' Disposing the container disposes every component that was added to it, so those
            ' components need no separate cleanup here.
            components.Dispose()
        End If
        ' This runs whether disposing is True or False, so the base Form always gets to release
        ' its own resources, such as the window handle. It comes after the container cleanup.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because each field is WithEvents, assigning a new control to it moves any Handles-bound
    ''' handlers off the old instance and onto the new one. Assigning Nothing leaves those handlers
    ''' unattached.
    ''' </summary>
    Friend WithEvents butNotifyCompletePlay As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lstCompleteSound As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents chkRelatedLookInSFV As System.Windows.Forms.CheckBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TabPage_FolderCover As System.Windows.Forms.TabPage
    Friend WithEvents txtCoverFileTypes As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents chkCoverUseAny As System.Windows.Forms.CheckBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtCoverFileOut As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtFileManagerCmdline As System.Windows.Forms.TextBox
    Friend WithEvents chkAskBeforeClose As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage_Advanced As System.Windows.Forms.TabPage
    Friend WithEvents chkDisableTestWrite As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnwantedDoFullCleanupInSource As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnwantedDoFullCleanupInDestination As System.Windows.Forms.CheckBox
    Friend WithEvents chkCheckRARs As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage_FileJoining As System.Windows.Forms.TabPage
    Friend WithEvents chkKeepJoinedFilesOnFail As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' UnwantedFiles, RelatedWildcards and CoverWildcards share this user control type.
    ''' SpamWildcards and lstFolderNormalizeSuffixes use it too, so a change to the type affects all
    ''' five editors.
    ''' </summary>
    Friend WithEvents UnwantedFiles As ucWildcardEditor
    Friend WithEvents RelatedWildcards As ucWildcardEditor
    Friend WithEvents CoverWildcards As ucWildcardEditor
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown exposes its Value as a Decimal limited to its Minimum and Maximum, so code
    ''' that reads it needs a conversion before it can use the value as an Integer.
    ''' </summary>
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TabPage_SpamDetection As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents SpamWildcards As ucWildcardEditor
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents chkAntiSpamRAR As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseRARPasswordList As System.Windows.Forms.CheckBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    ''' <summary>
    ''' The password list is a separate ucPasswords user control, not one of the wildcard editors,
    ''' and is the only field of that type.
    ''' </summary>
    Friend WithEvents RARPasswordList As ucPasswords
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents rbNFOExternal As System.Windows.Forms.RadioButton
    Friend WithEvents rbNFOInternal As System.Windows.Forms.RadioButton
    Friend WithEvents txtSettingsPath As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtProgramPath As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents TabPage_LogFiles As System.Windows.Forms.TabPage
    Friend WithEvents lstTheme As System.Windows.Forms.ComboBox
    Friend WithEvents chkLogErrors As System.Windows.Forms.CheckBox
    Friend WithEvents chkLogIncomplete As System.Windows.Forms.CheckBox
    Friend WithEvents txtLogPath As System.Windows.Forms.TextBox
    Friend WithEvents chkLogComplete As System.Windows.Forms.CheckBox
    Friend WithEvents butDeleteLogFiles As System.Windows.Forms.Button
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtLogMaxItems As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents TabPage_FolderNormalizer As System.Windows.Forms.TabPage
    Friend WithEvents Label46 As System.Windows.Forms.Label
    ''' <summary>
    ''' This field names the wildcard editor type through the PARBuddy namespace, while the other
    ''' wildcard fields use the short name.
    ''' </summary>
    Friend WithEvents lstFolderNormalizeSuffixes As PARBuddy.ucWildcardEditor
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents chkTrimCharsAfterNum As System.Windows.Forms.CheckBox
    Friend WithEvents butLogPath As System.Windows.Forms.Button
    ''' <summary>
    ''' A FolderBrowserDialog is a component with no visible surface on the form; it only shows when
    ''' ShowDialog is called on it.
    ''' </summary>
    Friend WithEvents FolderDlg As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents chkUseOldParProcessing As System.Windows.Forms.CheckBox
    Friend WithEvents lstPARProcessPriority As System.Windows.Forms.ComboBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents TabPage_PAR As System.Windows.Forms.TabPage
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents lstPARApplication As System.Windows.Forms.ComboBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents chkDebug As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' This field is not WithEvents, so no Handles clause can bind to it. It holds Nothing until
    ''' some method of this class assigns it, since it is private.
    ''' </summary>
    Private m_Settings As PARBuddySettings
End Class
