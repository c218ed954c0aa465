''' <summary>
''' Dialog that pauses a queue item for a chosen delay. The constructor keeps the item. Load fills
''' the combo with labelled minute values and preselects the item's earlier delay when it is already
''' paused with a positive delay, otherwise 15 minutes. OK checks the selection, then marks the item
''' paused, records the delay and sets its start time.
''' </summary>
Public Class frmTimer

    Private m_QueueItem As clsQueueItem

    Public Sub New(ByRef qi As clsQueueItem)
        InitializeComponent()
        m_QueueItem = qi
    End Sub

    Private Sub frmTimer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lstDelayMinutes.Items.Clear()

        AddComboValue(lstDelayMinutes, "3 minutes", 3)
        AddComboValue(lstDelayMinutes, "5 minutes", 5)
        AddComboValue(lstDelayMinutes, "10 minutes", 10)
        AddComboValue(lstDelayMinutes, "15 minutes", 15)
        AddComboValue(lstDelayMinutes, "20 minutes", 20)
        AddComboValue(lstDelayMinutes, "25 minutes", 25)
        AddComboValue(lstDelayMinutes, "30 minutes", 30)
        AddComboValue(lstDelayMinutes, "45 minutes", 45)
        AddComboValue(lstDelayMinutes, "1 hour", 60)
        AddComboValue(lstDelayMinutes, "1½ hour", 90)
        AddComboValue(lstDelayMinutes, "2 hours", 120)
        AddComboValue(lstDelayMinutes, "2½ hours", 150)
        AddComboValue(lstDelayMinutes, "3 hours", 180)
        AddComboValue(lstDelayMinutes, "4 hours", 240)
        AddComboValue(lstDelayMinutes, "5 hours", 300)
        AddComboValue(lstDelayMinutes, "6 hours", 360)
        AddComboValue(lstDelayMinutes, "7 hours", 420)
        AddComboValue(lstDelayMinutes, "8 hours", 480)
        AddComboValue(lstDelayMinutes, "9 hours", 540)
        AddComboValue(lstDelayMinutes, "10 hours", 600)
        AddComboValue(lstDelayMinutes, "11 hours", 660)
        AddComboValue(lstDelayMinutes, "12 hours", 720)
        AddComboValue(lstDelayMinutes, "24 hours", 1440)

        ' Both conditions are evaluated here because VB's And does not short-circuit.
        If m_QueueItem.m_bPaused And m_QueueItem.m_OrgSetting_nDelay > 0 Then
            SelectComboValue(lstDelayMinutes, m_QueueItem.m_OrgSetting_nDelay)
        Else
            SelectComboValue(lstDelayMinutes, 15)
        End If
    End Sub

    Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
        ' Resetting to None keeps the dialog open when validation fails.
        DialogResult = Windows.Forms.DialogResult.None
        Dim nDelay As Long = GetSelComboValue(lstDelayMinutes)
        If nDelay <= 0 Then
            MsgBox("Please select a timer.")
            Exit Sub
        End If

        m_QueueItem.m_bPaused = True
        m_QueueItem.m_OrgSetting_nDelay = nDelay
        ' For example, "1½ hour" stores 90 and starts the item 90 minutes from now.
        m_QueueItem.m_dtStartAt = Now.AddMinutes(nDelay)

        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
