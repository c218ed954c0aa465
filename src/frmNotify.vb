' A notification window that sits at the bottom-right of the primary screen's working area, paints
' its own gradient and border, and fades out after a countdown. Open shows a one-off status
' message, with SetInfo choosing the icon and colours from nStatus. For a progress display,
' SetProgressInfo stores the text, ShowProgress displays it with a bar, and SetProgressPct and
' SetProgressText update it while m_bProgressOpen is set. The show, update, start and stop methods
' all reset m_nCountDown to 60, and Timer1_Tick counts it down and fades the window over the last
' ten ticks.
Option Explicit On

Public Class frmNotify

    ''' <summary>
    ''' Opacity restored by every show, update, start and stop, so a partly faded window becomes
    ''' fully visible again.
    ''' </summary>
    Public m_nDefaultOpacity As Double = 1
    Private m_Color1 As Color = Color.White
    Private m_Color2 As Color = Color.LightSkyBlue
    Private m_BorderColor As Color = Color.DarkBlue
    ''' <summary>
    ''' When True, statuses 2 to 5 get green, gold or red schemes in SetInfo; when False, every
    ''' status keeps the sky-blue scheme.
    ''' </summary>
    Public m_bColorCodeWindow As Boolean = False

    ''' <summary>
    ''' Timer ticks left before the window hides; at zero or below, Timer1_Tick does nothing.
    ''' </summary>
    Private m_nCountDown As Integer = 0

    ''' <summary>
    ''' Set by ShowProgress and cleared by the tick-driven hide or a click; the progress update
    ''' methods ignore calls while it is False.
    ''' </summary>
    Private m_bProgressOpen As Boolean = False
    Private m_strProgressText As String = ""
    Private m_strProgressSet As String = ""
    Private m_strProgressSource As String = ""
    Private m_strProgressDestination As String = ""

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        PaintBackground(e.Graphics, e)
    End Sub

    ''' <summary>
    ''' Colour fields changed elsewhere only appear after a repaint, which is why the callers pair
    ''' Invalidate with Update.
    ''' </summary>
    Private Sub PaintBackground(ByRef Gfx As System.Drawing.Graphics, ByRef PaintEvents As System.Windows.Forms.PaintEventArgs)
        Dim BorderWidth As Integer = 2
        Dim Color1, Color2 As Color
        Dim GradientAngle As Integer

        Color1 = m_Color1
        Color2 = m_Color2
        GradientAngle = 45

        ' Base painting runs only when either gradient colour is empty, and the border is drawn
        ' afterwards in both cases.
        If Not Color1.IsEmpty And Not Color2.IsEmpty Then
            Dim GradBrush As Drawing2D.LinearGradientBrush
            Dim GradBounds As Rectangle = Me.ClientRectangle
            GradBrush = New Drawing2D.LinearGradientBrush(GradBounds, Color1, Color2, GradientAngle)
            Gfx.FillRectangle(GradBrush, GradBounds)
            GradBrush.Dispose()
            GradBrush = Nothing
            GradBounds = Nothing
        ElseIf PaintEvents IsNot Nothing Then
            MyBase.OnPaint(PaintEvents)
        End If

        If BorderWidth > 0 And Not m_BorderColor.IsEmpty Then
            Dim BorderBrush As SolidBrush = New SolidBrush(m_BorderColor)
            Dim BorderBounds As Rectangle = Me.ClientRectangle

            Gfx.FillRectangle(BorderBrush, BorderBounds.Left, BorderBounds.Top, BorderBounds.Width, BorderWidth)
            ' The bottom strip starts at Height - BorderWidth, so a 118-pixel-high window gets
            ' rows 116 and 117.
            Gfx.FillRectangle(BorderBrush, BorderBounds.Left, BorderBounds.Height - BorderWidth, BorderBounds.Width, BorderWidth)
            Gfx.FillRectangle(BorderBrush, BorderBounds.Left, BorderBounds.Top, BorderWidth, BorderBounds.Height)
            ' The right strip starts at Width - BorderWidth, matching the bottom strip's use of
            ' the height.
            Gfx.FillRectangle(BorderBrush, BorderBounds.Width - BorderWidth, BorderBounds.Top, BorderWidth, BorderBounds.Height)

            BorderBrush.Dispose()
            BorderBrush = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Sets the labels and status colours but leaves the window height alone, so any resizing comes
    ''' from ReposWindow.
    ''' </summary>
    Private Sub SetInfo(ByVal strText As String, ByVal strSet As String, ByVal strSource As String, ByVal strDestination As String, ByVal nStatus As Integer)
        lblText.Text = strText
        lblSet.Text = strSet
        lblSource.Text = strSource
        lblDestination.Text = strDestination

        lblProgress.Visible = False
        ProgressBar1.Visible = False

        Select Case nStatus
            Case 1      'INFO
                ' The image index equals nStatus, so status 5 needs ImageList1 to hold at least
                ' six images.
                PictureBox2.Image = ImageList1.Images(nStatus)
                PictureBox2.Visible = True

                m_Color2 = Color.LightSkyBlue
                m_BorderColor = Color.DarkBlue

            Case 2      '100%
                PictureBox2.Image = ImageList1.Images(nStatus)
                PictureBox2.Visible = True

                If m_bColorCodeWindow Then
                    m_Color2 = Color.PaleGreen
                    m_BorderColor = Color.DarkGreen
                Else
                    m_Color2 = Color.LightSkyBlue
                    m_BorderColor = Color.DarkBlue
                End If

            Case 3      '50%
                PictureBox2.Image = ImageList1.Images(nStatus)
                PictureBox2.Visible = True

                If m_bColorCodeWindow Then
                    m_Color2 = Color.Gold
                    m_BorderColor = Color.DarkOrange
                Else
                    m_Color2 = Color.LightSkyBlue
                    m_BorderColor = Color.DarkBlue
                End If

            Case 4      '1-49%, 51-99%
                PictureBox2.Image = ImageList1.Images(nStatus)
                PictureBox2.Visible = True

                If m_bColorCodeWindow Then
                    m_Color2 = Color.Tomato
                    m_BorderColor = Color.DarkRed
                Else
                    m_Color2 = Color.LightSkyBlue
                    m_BorderColor = Color.DarkBlue
                End If

            Case 5      'WARNING
                PictureBox2.Image = ImageList1.Images(nStatus)
                PictureBox2.Visible = True

                If m_bColorCodeWindow Then
                    m_Color2 = Color.Tomato
                    m_BorderColor = Color.DarkRed
                Else
                    m_Color2 = Color.LightSkyBlue
                    m_BorderColor = Color.DarkBlue
                End If

            ' Any status outside 1 to 5, including 0 and negative values, removes the icon and
            ' uses the sky-blue scheme.
            Case Else   '0%
                PictureBox2.Visible = False
                PictureBox2.Image = Nothing

                If m_bColorCodeWindow Then
                    m_Color2 = Color.LightSkyBlue
                    m_BorderColor = Color.DarkBlue
                Else
                    m_Color2 = Color.LightSkyBlue
                    m_BorderColor = Color.DarkBlue
                End If
        End Select

        ' Forces an immediate repaint so the new colours show before the method returns.
        Me.Invalidate()
        Me.Update()
    End Sub

    Public Sub Open(ByVal strText As String, ByVal strSet As String, ByVal strSource As String, ByVal strDestination As String, ByVal nStatus As Integer)
        SetInfo(strText, strSet, strSource, strDestination, nStatus)

        '##############

        Dim nWidth As Integer = Screen.PrimaryScreen.WorkingArea.Right - Me.Width
        ' Anchors the bottom-right corner: a working-area right edge of 1920 and a width of 300
        ' give a left edge of 1620.
        Dim nHeight As Integer = Screen.PrimaryScreen.WorkingArea.Bottom - Me.Height

        Me.Location = New System.Drawing.Point(nWidth, nHeight)
        Me.Left = nWidth
        Me.Top = nHeight

        Me.Opacity = m_nDefaultOpacity

        Me.Visible = True
        Me.Show()

        Me.Invalidate()
        Me.Update()

        ' Resets the countdown to 60 and enables the timer, so the message starts fading after 50
        ' ticks.
        StartTimer()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If m_nCountDown <= 0 Then
            Exit Sub
        End If

        m_nCountDown -= 1

        ' Starting from opacity 1, the tick that takes the countdown to 10 sets 0.9, and each
        ' later tick lowers it by another 0.1. The clamp keeps floating-point drift from going
        ' below zero.
        If m_nCountDown <= 10 Then
            Dim nOpacity As Double = Me.Opacity

            nOpacity -= 0.1

            If nOpacity < 0 Then
                nOpacity = 0
            End If

            Me.Opacity = nOpacity
        End If

        ' Disabling the timer here keeps later ticks from running on a hidden window.
        If m_nCountDown <= 0 Then
            m_nCountDown = 0

            Timer1.Enabled = False

            ' Clearing this when the countdown (or a click) hides the window lets the next
            ' ShowProgress run again.
            m_bProgressOpen = False

            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Uses 118 pixels normally and 160 when the progress bar shows, keeping the bottom edge fixed
    ''' so the window grows upward.
    ''' </summary>
    Private Sub ReposWindow()
        Dim nHeight As Integer = 118
        Dim nWidth As Integer = Me.Width

        If ProgressBar1.Visible Then
            nHeight = 160
        End If

        ' Skips moving the window when the height already matches, avoiding flicker on repeated
        ' calls.
        If Me.Height = nHeight Then
            Exit Sub
        End If

        Dim nX As Integer = Screen.PrimaryScreen.WorkingArea.Right - nWidth
        Dim nY As Integer = Screen.PrimaryScreen.WorkingArea.Bottom - nHeight

        Me.Location = New System.Drawing.Point(nX, nY)
        Me.Left = nX
        Me.Top = nY

        Me.Height = nHeight

        Me.Invalidate()
        Me.Update()

    End Sub

    ''' <summary>
    ''' Only stores the text; nothing is displayed until ShowProgress copies it into the labels.
    ''' </summary>
    Public Sub SetProgressInfo(ByVal strText As String, ByVal strSet As String, ByVal strSource As String, ByVal strDestination As String)
        m_strProgressText = strText
        m_strProgressSet = strSet
        m_strProgressSource = strSource
        m_strProgressDestination = strDestination
    End Sub

    ''' <summary>
    ''' Returns early while a progress display is already open, so repeated calls don't reset the
    ''' bar or the text.
    ''' </summary>
    Public Sub ShowProgress()
        If m_bProgressOpen Then
            Exit Sub
        End If

        '##########

        lblText.Text = m_strProgressText
        lblSet.Text = m_strProgressSet
        lblSource.Text = m_strProgressSource
        lblDestination.Text = m_strProgressDestination

        lblProgress.Visible = False
        ProgressBar1.Visible = False

        PictureBox2.Image = ImageList1.Images(1)
        PictureBox2.Visible = True

        m_Color2 = Color.LightSkyBlue
        m_BorderColor = Color.DarkBlue

        '##########

        Me.Opacity = m_nDefaultOpacity

        m_nCountDown = 60

        ' The timer stays off while progress is shown, so the window stays up until HideProgress
        ' or a click.
        StopTimer()

        lblProgress.Text = ""
        lblProgress.Visible = True
        ProgressBar1.Value = 0
        ProgressBar1.Visible = True

        Me.Show()

        Me.Invalidate()
        Me.Update()

        ' The bar is made visible before ReposWindow runs, because ReposWindow picks the taller
        ' height from ProgressBar1.Visible.
        m_bProgressOpen = True

        ReposWindow()
    End Sub

    ''' <summary>
    ''' Clears the stored text so a later ShowProgress without SetProgressInfo shows empty labels.
    ''' It then restarts the countdown, leaving the window on screen to fade.
    ''' </summary>
    Public Sub HideProgress()
        If m_bProgressOpen = False Then
            Exit Sub
        End If

        m_strProgressText = ""
        m_strProgressSet = ""
        m_strProgressSource = ""
        m_strProgressDestination = ""

        lblProgress.Text = ""
        lblProgress.Visible = False
        ProgressBar1.Visible = False
        ProgressBar1.Value = 0

        StartTimer()

        Me.Invalidate()
        Me.Update()

        ReposWindow()
    End Sub

    ''' <summary>
    ''' Clamps the value into 0 to 100 before assigning it, so 150 becomes 100 and -5 becomes 0.
    ''' </summary>
    Public Sub SetProgressPct(ByVal nPercent As Integer)
        If m_bProgressOpen = False Then
            Exit Sub
        End If

        Me.Opacity = m_nDefaultOpacity

        ' Restarting the countdown here delays the fade while updates keep arriving.
        m_nCountDown = 60

        If nPercent < 0 Then
            nPercent = 0
        End If

        If nPercent > 100 Then
            nPercent = 100
        End If

        ProgressBar1.Value = nPercent
    End Sub

    ''' <summary>
    ''' Like SetProgressPct, it ignores calls unless a progress display is open.
    ''' </summary>
    Public Sub SetProgressText(ByVal strText As String)
        If m_bProgressOpen = False Then
            Exit Sub
        End If

        Me.Opacity = m_nDefaultOpacity

        m_nCountDown = 60

        lblProgress.Text = strText
    End Sub

    ''' <summary>
    ''' Paired with StopTimer below; both reset opacity and the countdown and differ only in whether
    ''' Timer1 runs.
    ''' </summary>
    Public Sub StartTimer()
        Me.Opacity = m_nDefaultOpacity

        m_nCountDown = 60

        Timer1.Enabled = True
    End Sub

    Public Sub StopTimer()
        Me.Opacity = m_nDefaultOpacity

        m_nCountDown = 60

        Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' Clicking the form or any of its labels or pictures stops the timer and hides the window at
    ''' once. It also clears the progress flag so the next ShowProgress works.
    ''' </summary>
    Private Sub frmNotify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Click, lblText.Click, lblCaption.Click, lblSource.Click, lblSet.Click, lblDestination.Click, PictureBox2.Click, lblProgress.Click, PictureBox1.Click
        Me.StopTimer()
        m_bProgressOpen = False
        Me.ReposWindow()
        Me.Hide()
    End Sub
End Class
