' Draws a step checklist as a status header with an elapsed clock, a rounded progress bar and one
' icon row per step. All of it is read from the _steps list and the _started and _finished
' timestamps on each repaint. Callers define the steps with SetSteps, advance with ReportStep as
' work proceeds, then close the run with Finish. ReportStep and Finish may be called from any
' thread because they re-post themselves to the UI thread. A 50 ms timer runs while a step is
' Active, turning the spinner and refreshing the running clock.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

''' <summary>
''' A vertical checklist with a thin progress bar and an elapsed timer, drawn
''' in the metro theme. Used to show step-by-step background work.
''' </summary>
Public Class ctrlProgressSteps
    Inherits Control

    Public Enum StepState
        Pending   ' not reached yet
        Active    ' currently running (shows a spinner)
        Complete  ' done
        Skipped   ' not needed (auto-skipped)
        Failed    ' hit an error
    End Enum

    ''' <summary>
    ''' Mutable per-row record; ReportStep and Finish change State in place.
    ''' </summary>
    Private Class StepItem
        Public Text As String
        Public State As StepState = StepState.Pending
    End Class

    Private ReadOnly _steps As New List(Of StepItem)
    Private ReadOnly _spinTimer As New Timer() With {.Interval = 50}  ' runs only while a step is active
    ''' <summary>
    ''' Start angle in degrees of the spinner arc drawn for the Active step.
    ''' </summary>
    Private _spinAngle As Single
    ''' <summary>
    ''' DateTime.MinValue means not yet set: no start shows Ready and no clock, and no finish means
    ''' the clock keeps running.
    ''' </summary>
    Private _started As DateTime = DateTime.MinValue
    Private _finished As DateTime = DateTime.MinValue

    ''' <summary>
    ''' Layout in pixels: the header holds the status text and the bar at y 26, and rows follow
    ''' below it.
    ''' </summary>
    Private Const RowHeight As Integer = 28
    Private Const HeaderHeight As Integer = 44
    Private Const IconSize As Integer = 16
    Private Shared ReadOnly SuccessColor As Color = Color.FromArgb(16, 124, 16)

    Public Sub New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or
                 ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or
                 ControlStyles.SupportsTransparentBackColor, True)
        BackColor = Color.White
        Font = New Font("Segoe UI", 9.0F)
        ' Each 50 ms tick adds 18 degrees, so the arc makes one full turn per second. The repaint
        ' also refreshes the elapsed clock.
        AddHandler _spinTimer.Tick, Sub()
                                        _spinAngle = (_spinAngle + 18) Mod 360
                                        Invalidate()
                                    End Sub
    End Sub

    ''' <summary>Define the ordered list of steps (all start Pending).</summary>
    Public Sub SetSteps(ParamArray names As String())
        _steps.Clear()
        For Each n In names : _steps.Add(New StepItem() With {.Text = n}) : Next
        ' Clearing both timestamps returns the header to Ready with no clock for the new list.
        _started = DateTime.MinValue
        _finished = DateTime.MinValue
        ' Resizes the control to fit the new rows.
        Height = PreferredHeight
        Invalidate()
    End Sub

    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property PreferredHeight As Integer
        Get
            ' Room is always kept for at least one row; for example three steps give 44 + 3 × 28 +
            ' 8 = 136 pixels, and none gives 80.
            Return HeaderHeight + Math.Max(1, _steps.Count) * RowHeight + 8
        End Get
    End Property

    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property StepCount As Integer
        Get
            Return _steps.Count
        End Get
    End Property

    ''' <summary>Advance: steps before index are Complete, the new one is Active.
    ''' Safe to call from a background thread.</summary>
    Public Sub ReportStep(index As Integer)
        ' Off the UI thread the call is queued with BeginInvoke and returns at once, so the change
        ' shows up later on the UI thread.
        If InvokeRequired Then
            BeginInvoke(New Action(Of Integer)(AddressOf ReportStep), index)
            Return
        End If
        ' The first report starts the elapsed clock.
        If _started = DateTime.MinValue Then _started = DateTime.Now
        For i As Integer = 0 To _steps.Count - 1
            If i < index Then
                ' Earlier steps become Complete unless they already Failed. Later steps are left
                ' as they are, so with four steps ReportStep(2) gives Complete, Complete, Active,
                ' and the last step stays as it was.
                If _steps(i).State <> StepState.Failed Then _steps(i).State = StepState.Complete
            ElseIf i = index Then
                _steps(i).State = StepState.Active
            End If
        Next
        ' Starts or stops the spinner to match whether a step is now Active.
        UpdateTimer()
        Invalidate()
    End Sub

    ''' <summary>Mark the run complete. The still-active step resolves to
    ''' Complete/Failed and any never-reached pending steps become Skipped.</summary>
    Public Sub Finish(success As Boolean)
        If InvokeRequired Then
            BeginInvoke(New Action(Of Boolean)(AddressOf Finish), success)
            Return
        End If
        For Each s In _steps
            Select Case s.State
                ' On success, steps never reached become Skipped. On failure they stay Pending and
                ' only the running step turns Failed.
                Case StepState.Active : s.State = If(success, StepState.Complete, StepState.Failed)
                Case StepState.Pending : If success Then s.State = StepState.Skipped
            End Select
        Next
        ' Freezes the elapsed clock and switches the header to its final text.
        _finished = DateTime.Now
        UpdateTimer()
        Invalidate()
    End Sub

    Private Sub UpdateTimer()
        Dim anyActive = _steps.Exists(Function(s) s.State = StepState.Active)
        ' The Enabled checks avoid restarting a running timer or stopping one that has already
        ' stopped.
        If anyActive AndAlso Not _spinTimer.Enabled Then _spinTimer.Start()
        If Not anyActive AndAlso _spinTimer.Enabled Then _spinTimer.Stop()
    End Sub

    Private ReadOnly Property CompletedFraction As Single
        Get
            ' Guards the division below when no steps are defined.
            If _steps.Count = 0 Then Return 0
            Dim done = _steps.FindAll(Function(s) s.State = StepState.Complete OrElse s.State = StepState.Skipped).Count
            Dim active = If(_steps.Exists(Function(s) s.State = StepState.Active), 0.5F, 0.0F)
            ' A running step counts as half done; for example one Complete and one Active out of
            ' four gives (1 + 0.5) / 4 = 0.375, shown as 37%.
            Return Math.Min(1.0F, (done + active) / _steps.Count)
        End Get
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit

        Dim failed = _steps.Exists(Function(s) s.State = StepState.Failed)
        Dim done = (_finished <> DateTime.MinValue)

        ' ── Header: status line + elapsed timer ──
        Dim pct = CInt(CompletedFraction * 100)
        Dim status As String
        ' A failure takes priority over completion, and completion over Ready or the running
        ' percentage.
        If failed Then
            status = "Download failed"
        ElseIf done Then
            status = "Download complete"
        ElseIf _started = DateTime.MinValue Then
            status = "Ready"
        Else
            status = $"Downloading… {pct}%"
        End If
        Using f As New Font(Font, FontStyle.Bold)
            TextRenderer.DrawText(g, status, f, New Point(0, 2),
                If(failed, UITheme.Danger, UITheme.TextPrimary), TextFormatFlags.NoPadding)
        End Using
        If _started <> DateTime.MinValue Then
            ' While running, the clock measures up to now. It advances on screen only when
            ' something repaints, such as the spinner timer.
            Dim elapsed = (If(done, _finished, DateTime.Now) - _started)
            ' Whole minutes come from TotalMinutes, so they can go past 59; for example 75 seconds
            ' shows 01:15.
            Dim txt = $"{Math.Floor(elapsed.TotalMinutes):00}:{elapsed.Seconds:00}"
            TextRenderer.DrawText(g, txt, Font, New Rectangle(0, 2, Width - 1, 20),
                UITheme.TextSecondary, TextFormatFlags.NoPadding Or TextFormatFlags.Right)
        End If

        ' ── Progress bar ──
        Dim barRect As New Rectangle(0, 26, Width - 1, 6)
        Using trackBrush As New SolidBrush(UITheme.BorderLight)
            ' The full-width track is drawn first, and the filled part is painted over it.
            Using path = RoundRect(barRect, 3) : g.FillPath(trackBrush, path) : End Using
        End Using
        ' A successful finish fills the whole bar, whatever the fraction.
        Dim w = CInt(barRect.Width * (If(done AndAlso Not failed, 1.0F, CompletedFraction)))
        ' Fills of 6 pixels or less are skipped because they are no wider than the two rounded
        ' ends, each 3 pixels in radius.
        If w > 6 Then
            Dim col = If(failed, UITheme.Danger, If(done, SuccessColor, UITheme.Accent))
            Using fillBrush As New SolidBrush(col)
                Using path = RoundRect(New Rectangle(barRect.X, barRect.Y, w, barRect.Height), 3)
                    g.FillPath(fillBrush, path)
                End Using
            End Using
        End If

        ' ── Step rows ──
        For i As Integer = 0 To _steps.Count - 1
            Dim s = _steps(i)
            ' Row i starts below the header; for example i = 2 gives 44 + 56 = 100.
            Dim rowY = HeaderHeight + i * RowHeight
            ' The 6-pixel offset centres the 16-pixel icon in the 28-pixel row.
            Dim iconRect As New Rectangle(2, rowY + 6, IconSize, IconSize)
            DrawIcon(g, iconRect, s.State)

            Dim textColor As Color
            Dim fs = FontStyle.Regular
            Select Case s.State
                Case StepState.Pending, StepState.Skipped : textColor = Color.FromArgb(150, 150, 150)
                Case StepState.Active : textColor = UITheme.TextPrimary : fs = FontStyle.Bold
                Case StepState.Failed : textColor = UITheme.Danger : fs = FontStyle.Bold
                Case Else : textColor = UITheme.TextPrimary
            End Select
            Dim label = s.Text & If(s.State = StepState.Skipped, "  (not needed)", "")
            Using f As New Font(Font, fs)
                ' Text starts 10 pixels right of the icon and is cut with an ellipsis when it is
                ' too wide.
                TextRenderer.DrawText(g, label, f,
                    New Rectangle(iconRect.Right + 10, rowY, Width - iconRect.Right - 10, RowHeight),
                    textColor, TextFormatFlags.NoPadding Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            End Using
        Next
    End Sub

    Private Sub DrawIcon(g As Graphics, r As Rectangle, state As StepState)
        Select Case state
            Case StepState.Pending, StepState.Skipped
                Using p As New Pen(Color.FromArgb(190, 190, 190), 1.5F) : g.DrawEllipse(p, r) : End Using
                ' A Skipped step is drawn as the Pending circle with a horizontal dash through its
                ' middle.
                If state = StepState.Skipped Then
                    Using p As New Pen(Color.FromArgb(190, 190, 190), 1.5F)
                        g.DrawLine(p, r.Left + 5, r.Top + r.Height \ 2, r.Right - 5, r.Top + r.Height \ 2)
                    End Using
                End If
            Case StepState.Active
                Using bg As New Pen(UITheme.Selection, 2.5F), fg As New Pen(UITheme.Accent, 2.5F)
                    Dim arc = Rectangle.Inflate(r, -1, -1)
                    g.DrawEllipse(bg, arc)
                    fg.StartCap = LineCap.Round : fg.EndCap = LineCap.Round
                    ' A grey ring with a 100-degree accent arc starting at _spinAngle; rotating
                    ' the start angle makes it spin.
                    g.DrawArc(fg, arc, _spinAngle, 100)
                End Using
            Case StepState.Complete
                Using b As New SolidBrush(SuccessColor), p As New Pen(Color.White, 2.0F)
                    g.FillEllipse(b, r)
                    p.StartCap = LineCap.Round : p.EndCap = LineCap.Round
                    ' The three check points are fixed offsets that suit a 16-pixel icon.
                    g.DrawLines(p, New PointF() {New PointF(r.Left + 4.5F, r.Top + 8.5F),
                               New PointF(r.Left + 7, r.Top + 11), New PointF(r.Left + 11.5F, r.Top + 5.5F)})
                End Using
            Case StepState.Failed
                Using b As New SolidBrush(UITheme.Danger), p As New Pen(Color.White, 2.0F)
                    g.FillEllipse(b, r)
                    p.StartCap = LineCap.Round : p.EndCap = LineCap.Round
                    ' Two diagonals, inset 5 pixels, form the cross.
                    g.DrawLine(p, r.Left + 5, r.Top + 5, r.Right - 5, r.Bottom - 5)
                    g.DrawLine(p, r.Right - 5, r.Top + 5, r.Left + 5, r.Bottom - 5)
                End Using
        End Select
    End Sub

    Private Shared Function RoundRect(r As Rectangle, radius As Integer) As GraphicsPath
        Dim p As New GraphicsPath()
        Dim d = radius * 2
        ' The corner diameter is clamped to the width so the arcs do not cross on very narrow
        ' fills.
        If r.Width < d Then d = r.Width
        ' The corners are added clockwise from the top-left, and CloseFigure joins the straight
        ' edges between them.
        p.AddArc(r.X, r.Y, d, d, 180, 90)
        p.AddArc(r.Right - d, r.Y, d, d, 270, 90)
        p.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
        p.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
        p.CloseFigure()
        Return p
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        ' The timer is created by this control and is released with it.
        If disposing Then Me._spinTimer.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
