Option Strict Off
Option Explicit On

Imports System.Threading
Imports System.Windows.Forms

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Member declarations"

    '' whether the Add Wizard is open
    Private m_bWizardOpen As Boolean = False
    Private m_strAddFilename As String = ""
    '' whether the copy/queue thread is already running
    Private m_bQueueProcessing As Boolean = False
    Private m_bQueueUnpacking As Boolean = False
    '' whether the FileMonitor thread is already running
    Private m_bMonitorProcessing As Boolean = False
    Private m_bBrowserProcessing As Boolean = False
    Private m_bBrowserNeedRefresh As Boolean = False
    '' whether the system has paused activities
    Private m_bManualPause As Boolean = False
    Private m_bSystemQueuePause As Boolean = False
    Private m_bSystemMonitorPause As Boolean = False    '' used for auto-pausing the Monitor
    Private m_bAutoMinimize As Boolean = False
    Private m_TimerCount As Long = 0    '' used to update expanders and read speed graphs at different intervals
    '' used to update the Quick Fix Browser
    Private m_bPAR2Exists As Boolean = False
    Private m_strCurrentFolderCover As String = ""
    ''' <summary>
    ''' Holds the time this form was constructed, not the time it was first shown.
    ''' </summary>
    Private m_dtLastBrowserScan As DateTime = Now
    '' for use with add new wizard
    Public m_LastWizardResult As frmPARWizard.WizardResult = frmPARWizard.WizardResult.Cancel
    Public m_bProcessNow As Boolean = False

    '' animation timer
    Private m_nAnimation As Integer = 1
    '' notifications
    Private m_arrNotifications As New ArrayList
    Private m_Notify As New frmNotify
    Private m_bSaveSettingsOnClose As Boolean = False

    '' browser
    Private m_BrowserMonitor As New clsParMonitor

    '' Log HTML replacement strings
    Private m_strCompleteHeader As String = ""      '' Index.html, _Complete.html
    Private m_strCompleteItem As String = ""        ''      "    "
    Private m_strCompleteItemAlt As String = ""     ''      "    "
    Private m_strCompleteFooter As String = ""      ''      "    "
    Private m_strIncompleteHeader As String = ""    ''      _Incomplete.html
    Private m_strIncompleteItem As String = ""      ''      "    "
    Private m_strIncompleteItemAlt As String = ""   ''      "    "
    Private m_strIncompleteFooter As String = ""    ''      "    "
    Private m_strErrorHeader As String = ""         ''      _Error.html
    Private m_strErrorItem As String = ""           ''      "    "
    Private m_strErrorItemAlt As String = ""        ''      "    "
    Private m_strErrorFooter As String = ""         ''      "    "

    '' log stuff

    '' other
    Private m_bShowAllMonitors As Boolean = False
    Public m_Monitors As New ArrayList    '' list of all monitors

    ''public for ability to change from settings
    '' par2 progress properties
    Private m_strParStatus As String = ""
    Private m_strParSetname As String = ""
    Private m_strParAction As String = ""
    Private m_strParOutput As String = ""
    Private m_dtLastAutoClearFinishedMonitorSets As DateTime = modUtils.NullDate()

#End Region

    ''' <summary>
    ''' Field initializers have already run before this line, so m_Notify and m_BrowserMonitor exist
    ''' before InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The debugger steps over this method when stepping through code.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only dispose managed components on an explicit Dispose call, not from the finalizer.
        ' components stays Nothing when the designer added no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose must run even when components is Nothing, so that the form's own
        ' resources are released.
        MyBase.Dispose(disposing)
    End Sub

End Class
