Imports System.Windows.Forms.VisualStyles
Namespace DialButton
    ''' <summary>
    ''' マウスホイールの回転パターン（または[Page Up]/[Page Down]）を鍵として受け取るボタン
    ''' </summary>
    Public Class DialButton
        Inherits Button

        ''' <summary>
        ''' Backing store for StepPattern. AddStep and OnPaint read it directly, but writes go
        ''' through the property so that the slip watch is reset and the button repainted.
        ''' </summary>
        Private _StepPattern As String = ""
        ''' <summary>
        ''' Runs from the last wheel step in slip mode while that step still takes further turns.
        ''' </summary>
        Private ReadOnly SlipWatch As New Stopwatch
        ''' <summary>
        ''' Repaints once, RollSeparateTime after the last slip turn, so the open step loses its
        ''' attention colour. The watch, not the timer, decides whether a step is still open.
        ''' </summary>
        Private WithEvents SlipTimer As New Timer

#Region "Event"
        ''' <summary>
        ''' マウスカーソルが入った時、フォーカスを奪う前に発生する。
        ''' </summary>
        Public Event MouseIn(sender As Object, e As EventArgs)
        Public Event MouseOut(sender As Object, e As EventArgs)
#End Region

#Region "Properties"
        Public Property StaticColor As Color = SystemColors.ControlText
        Public Property StepColor1 As Color = Color.Lime
        Public Property StepColor2 As Color = Color.LimeGreen
        Public Property AttentionColor As Color = Color.Gold
        Public Property CautionColor As Color = Color.Red
        Public Property SlipWheel As Boolean = True
        ''' <summary>
        ''' ミリ秒。無段ホイールモードで、これ以上間隔が空いた回転は別のステップになる。
        ''' </summary>
        Public Property RollSeparateTime As Integer = 250
        ''' <summary>
        ''' Read-only, so a pattern never grows past 12 steps. At that length AddStep ignores input
        ''' and OnPaint draws every step in CautionColor.
        ''' </summary>
        Public ReadOnly Property StepMaxLength As Integer = 12
        ''' <summary>
        ''' 入力されたステップ（1ステップ1文字、上が↑、下が↓）
        ''' </summary>
        <ComponentModel.Browsable(False), ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
        Public Property StepPattern As String
            Get
                Return _StepPattern
            End Get
            Set(value As String)
                _StepPattern = value
                ' Any new value, including a step appended by AddStep, closes the slip step. The
                ' watch stops, so SlipStepOpen stays False until OnMouseWheel restarts it.
                SlipWatch.Reset()
                Invalidate()
            End Set
        End Property
#End Region

#Region "Events Handler"
        Protected Overrides Sub OnMouseEnter(e As EventArgs)
            RaiseEvent MouseIn(Me, e)
            ' Taking focus on entry lets the wheel and Page keys reach this button without a
            ' click, which would clear the pattern.
            Focus()
            MyBase.OnMouseEnter(e)
        End Sub
        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            ' MouseOut follows the base handler, the reverse of MouseIn, which is raised before
            ' it.
            RaiseEvent MouseOut(Me, e)
        End Sub
        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            ' A zero delta maps to down here, but neither branch below adds a step for it.
            Dim direction As Char = If(e.Delta > 0, "↑"c, "↓"c)
            If Not SlipWheel Then
                ' Integer division drops partial notches. With the usual 120 per notch, a delta of
                ' 240 adds two steps, -120 adds one and 60 adds none.
                For i As Integer = 1 To Math.Abs(e.Delta \ SystemInformation.MouseWheelScrollDelta)
                    AddStep(direction)
                Next
            ElseIf e.Delta <> 0 Then
                ' A turn in the same direction while the last step is still open joins it.
                If Not (SlipStepOpen AndAlso _StepPattern.EndsWith(direction)) Then AddStep(direction)
                ' Every turn restarts the window, whether it joined the last step or not, so a
                ' continuous roll stays one step however long it lasts. For example, with 250 ms,
                ' turns 200 ms apart never split.
                SlipWatch.Restart()
                ' RollSeparateTime is read on each turn, so a change takes effect from the next
                ' turn.
                SlipTimer.Interval = RollSeparateTime
                SlipTimer.Stop()
                ' Stop then Start restarts the countdown from this turn instead of keeping an
                ' earlier one.
                SlipTimer.Start()
                ' Repaints at once so that the open last step shows in AttentionColor, even when
                ' this turn added no step.
                Invalidate()
            End If
        End Sub
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Select Case e.KeyCode
                Case Keys.PageUp
                    ' In either wheel mode, a Page key adds exactly one step and never joins an
                    ' open slip step. AddStep's reset also closes any step that is open.
                    AddStep("↑"c)
                Case Keys.PageDown
                    AddStep("↓"c)
            End Select
        End Sub
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            ' Clearing through the property stops the slip watch and repaints, so the caption Text
            ' shows again.
            StepPattern = ""
        End Sub
        Private Sub SlipTimer_Tick(sender As Object, e As EventArgs) Handles SlipTimer.Tick
            ' The timer is one-shot: it stops on its first tick and only triggers the repaint that
            ' drops the attention colour.
            SlipTimer.Stop()
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(pevent As PaintEventArgs)
            ButtonRenderer.DrawButton(pevent.Graphics, ClientRectangle, If(Enabled, PushButtonState.Normal, PushButtonState.Disabled))
            If _StepPattern = "" Then
                TextRenderer.DrawText(pevent.Graphics, Text, Font, ClientRectangle, If(Enabled, StaticColor, SystemColors.GrayText))
                Exit Sub
            End If
            ' Steps alternate between two colours so that repeated steps can be counted.
            Dim widths As Integer() = _StepPattern.Select(Function(c) TextRenderer.MeasureText(pevent.Graphics, c, Font, Size.Empty, TextFormatFlags.NoPadding).Width).ToArray()
            ' Centres the run. If the run is wider than the client area, x goes negative and both
            ' ends are clipped equally.
            Dim x As Integer = (ClientSize.Width - widths.Sum()) \ 2
            For i As Integer = 0 To _StepPattern.Length - 1
                ' Even indexes use StepColor1 and odd ones StepColor2. For example, ↑↑↓ draws
                ' Lime, LimeGreen, Lime by default.
                Dim stepColor As Color = If(i Mod 2 = 0, StepColor1, StepColor2)
                ' A full pattern outranks the open-step colour: at 12 steps, every arrow turns
                ' CautionColor.
                If StepMaxLength <= _StepPattern.Length Then
                    stepColor = CautionColor
                ElseIf i = _StepPattern.Length - 1 AndAlso SlipStepOpen Then
                    stepColor = AttentionColor
                End If
                TextRenderer.DrawText(pevent.Graphics, _StepPattern(i), Font, New Rectangle(x, 0, widths(i), ClientSize.Height), stepColor, TextFormatFlags.NoPadding Or TextFormatFlags.VerticalCenter)
                x += widths(i)
            Next
        End Sub
#End Region

        ''' <summary>
        ''' True while the last wheel step in slip mode still takes further turns.
        ''' </summary>
        Private ReadOnly Property SlipStepOpen As Boolean
            Get
                ' IsRunning alone is not enough, because nothing stops the watch when the window
                ' passes, so the elapsed time must also be under RollSeparateTime. Lowering
                ' RollSeparateTime can therefore close a step early.
                Return SlipWatch.IsRunning AndAlso SlipWatch.ElapsedMilliseconds < RollSeparateTime
            End Get
        End Property

        ''' <summary>
        ''' StepMaxLength に達したステップは受け付けない。
        ''' </summary>
        Private Sub AddStep(ByVal direction As Char)
            If StepMaxLength <= _StepPattern.Length Then Exit Sub
            ' Appending through the property resets the slip watch, which OnMouseWheel then
            ' restarts for slip turns.
            StepPattern = _StepPattern + direction
        End Sub
    End Class
End Namespace
