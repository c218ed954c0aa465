' Declares part of the main form: menu, tray and toolbar items wired through WithEvents, integer
' codes that label kinds of progress update, and public fields holding the last wizard monitor and
' three log tables.
Imports System.IO
Imports System.ComponentModel
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these items' events with Handles clauses, and assigning a
    ''' new item to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents miBrowser_RetryNotSpam As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFinished_RetryNotSpam As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miBrowser_AddToMonitorQuick As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbRetryDestNotFoundSets As System.Windows.Forms.ToolStripButton
    Friend WithEvents miTrayMenu_CheckAllMonitors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miTrayMenu_RetryDestNotFound As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbMonitorShowAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents miBrowser_DeleteFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator


    'ProgressUpdate state messages
    Private Const PROGRESSSTATE_ADDTOLOG As Int32 = 0
    ''' <summary>
    ''' Each progress code is a distinct Int32, so a receiver can branch on the value alone.
    ''' </summary>
    Private Const PROGRESSSTATE_STATUSTEXT As Int32 = 1
    Private Const PROGRESSSTATE_SHOWPROGRESSBAR As Int32 = 3
    Private Const PROGRESSSTATE_SETUNPACKINGPCT As Int32 = 4
    Private Const PROGRESSSTATE_HIDEPROGRESSBAR As Int32 = 5
    Private Const PROGRESSSTATE_SETMOVINGPCT As Int32 = 6
    Private Const PROGRESSSTATE_SETCOPYINGPCT As Int32 = 7
    Private Const PROGRESSSTATE_STARTUNPACKING As Int32 = 8
    Private Const PROGRESSSTATE_STOPPEDUNPACKING As Int32 = 9
    Private Const PROGRESSSTATE_SETPARSCANNINGPCT As Int32 = 10
    Private Const PROGRESSSTATE_SETPARREPAIRINGPCT As Int32 = 11

    ''' <summary>
    ''' This field has no initializer, so it is Nothing until something assigns it.
    ''' </summary>
    Public m_LastWizardMonitor As PARBuddy.clsParMonitor

    ''' <summary>
    ''' These three tables are declared without New and stay Nothing until they are assigned.
    ''' </summary>
    Public m_dtLogComplete As DataTable
    Public m_dtLogIncomplete As DataTable
    Public m_dtLogErrors As DataTable

End Class
