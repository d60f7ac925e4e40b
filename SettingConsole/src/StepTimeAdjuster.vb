''' <summary>
''' Holds a time value and its step interval in two up-down controls and reads both back as
''' integers. Initialize sets the time's ceiling and step, and a later change to the interval
''' becomes the time's new step.
''' </summary>
Public Class StepTimeAdjuster
    Public ReadOnly Property Time As Integer
        Get
            Return nudTime.Value
        End Get
    End Property
    Public ReadOnly Property Interval As Integer
        Get
            Return nudInterval.Value
        End Get
    End Property

    Public Sub Initialize(ByVal time As Integer, ByVal interval As Integer, ByVal maximum As Integer)
        nudTime.Maximum = maximum
        nudTime.Increment = interval
        ' The maximum is set first so that the clamped value is within range. For example, time 90
        ' with maximum 60 starts at 60.
        nudTime.Value = Math.Min(time, maximum)
        nudInterval.Value = interval
    End Sub

    Private Sub nudInterval_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudInterval.ValueChanged
        nudTime.Increment = nudInterval.Value
    End Sub

    Private Sub nudTime_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudTime.ValueChanged
        ' The status label is visible only while the time is exactly zero.
        lblStatus.Visible = (nudTime.Value = 0)
    End Sub
End Class
