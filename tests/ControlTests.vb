''' <summary>
''' Checks two setting controls through their inner fields. StepTimeAdjuster clamps an initial time
''' to its maximum, makes the time's increment follow the interval, and shows its status label only
''' at zero. ColorBox keeps alpha in its own numeric field apart from the RGB, and switches that
''' field to hexadecimal with its base box. On a pick, ColorBox keeps alpha, raises ColorSelected
''' and updates in place the custom-colour array it was given. Tests that need visibility or dialogs
''' host the control on a shown form.
''' </summary>
Public Class StepTimeAdjusterTests
    <Fact> Public Sub InitializeClampsTheTimeAndTheStepFollowsTheInterval()
        Using adjuster As New StepTimeAdjuster
            adjuster.Initialize(70000, 100, 60000)
            Assert.Equal({60000, 100}, {adjuster.Time, adjuster.Interval})
            adjuster.nudInterval.Value = 250
            Assert.Equal(250D, adjuster.nudTime.Increment)
        End Using
    End Sub

    <Fact> Public Sub OffShowsOnlyAtZero()
        Using form As New Form, adjuster As New StepTimeAdjuster
            form.Controls.Add(adjuster)
            form.Show()
            adjuster.Initialize(0, 50, 60000)
            Assert.True(adjuster.lblStatus.Visible)
            adjuster.nudTime.Value = 50
            Assert.False(adjuster.lblStatus.Visible)
        End Using
    End Sub
End Class

Public Class ColorBoxTests
    <Fact> Public Sub ColorTakesAFromItsFieldAndRgbFromTheColour()
        Using box As New ColorBox With {.Color = Color.FromArgb(128, 1, 2, 3)}
            Assert.Equal(Color.FromArgb(128, 1, 2, 3).ToArgb(), box.Color.ToArgb())
            box.nudOpecity.Value = 255
            Assert.Equal(Color.FromArgb(255, 1, 2, 3).ToArgb(), box.Color.ToArgb())
            box.chkBase.Checked = True
            Assert.True(box.nudOpecity.Hexadecimal)
        End Using
    End Sub

    <Fact> Public Sub APickedColourKeepsAAndUpdatesTheCustomColoursInPlace()
        Using form As New Form, box As New ColorBox
            form.Controls.Add(box)
            form.Show()
            ' Sixteen custom colours, as the colour dialog holds. The test later checks that the
            ' same array instance comes back.
            Dim colours As Integer() = Enumerable.Repeat(ColorBox.ColorToBGR24(Color.Red), 16).ToArray()
            box.Collections = colours
            box.Color = Color.FromArgb(40, 50, 60, 70)
            Dim selected As Color = Color.Empty
            AddHandler box.ColorSelected, Sub(sender, c) selected = c
            WhileDialogs(Reply(DialogResult.OK), Sub() box.btnPicker.PerformClick())
            ' The picked colour is the box's RGB 50,60,70, that is 0x323C46 once alpha is masked
            ' off, while the box keeps its alpha of 40.
            Assert.Equal(&H323C46, selected.ToArgb() And &HFFFFFF)
            Assert.Equal(40, box.Color.A)
            Assert.Same(colours, box.Collections)
            ' ColorToBGR24 swaps red and blue into 0x00BBGGRR order: 0x12,0x34,0x56 becomes
            ' 0x563412.
            Assert.Equal(&H563412, ColorBox.ColorToBGR24(Color.FromArgb(&H12, &H34, &H56)))
        End Using
    End Sub
End Class
