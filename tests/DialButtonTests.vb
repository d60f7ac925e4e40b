''' <summary>
''' Drives DialButton through its protected handlers with the reflection helpers. In notched mode,
''' each 120 of wheel delta and each Page key adds one step, and a click clears them. In slip mode,
''' same-direction turns join one step until a turn back or a pause longer than RollSeparateTime.
''' Input stops at StepMaxLength, and MouseIn fires before focus moves. Only tests needing focus or
''' a click host the button on a shown form.
''' </summary>
Public Class DialButtonTests
    <Fact> Public Sub NotchesAndPageKeysAreStepsAndAClickClearsThem()
        Using form As New Form, dial As New DialButton.DialButton With {.SlipWheel = False}
            form.Controls.Add(dial)
            form.Show()
            Wheel(dial, 240)
            Wheel(dial, -120)
            Raise(dial, "OnKeyDown", New KeyEventArgs(Keys.PageUp))
            Raise(dial, "OnKeyDown", New KeyEventArgs(Keys.PageDown))
            ' 240 gives two up steps and -120 one down step, then the two keys add ↑ and ↓.
            Assert.Equal("↑↑↓↑↓", dial.StepPattern)
            dial.PerformClick()
            Assert.Equal("", dial.StepPattern)
        End Using
    End Sub

    <Fact> Public Sub SlipTurnsInOneDirectionAreOneStepUntilAPauseOrATurnBack()
        Using dial As New DialButton.DialButton With {.SlipWheel = True, .RollSeparateTime = 2000}
            Wheel(dial, 120)
            Wheel(dial, 360)
            Assert.Equal("↑", dial.StepPattern)
            Wheel(dial, -120)
            Wheel(dial, -120)
            Assert.Equal("↑↓", dial.StepPattern)
            dial.RollSeparateTime = 100
            ' Lowering the window to 100 ms and sleeping 400 ms closes the open ↓ step, so the
            ' next down turn starts a new step even though it matches.
            Threading.Thread.Sleep(400)
            Wheel(dial, -120)
            Assert.Equal("↑↓↓", dial.StepPattern)
        End Using
    End Sub

    <Fact> Public Sub StepsStopAtTheMaximumLength()
        Using dial As New DialButton.DialButton With {.SlipWheel = False}
            ' Fourteen notches' worth, two past the limit; the extra two are dropped.
            Wheel(dial, 120 * (dial.StepMaxLength + 2))
            Assert.Equal(New String("↑"c, dial.StepMaxLength), dial.StepPattern)
            Raise(dial, "OnKeyDown", New KeyEventArgs(Keys.PageDown))
            Assert.Equal(dial.StepMaxLength, dial.StepPattern.Length)
        End Using
    End Sub

    <Fact> Public Sub TheMouseEnteringRaisesMouseInBeforeItTakesTheFocus()
        Using form As New Form, other As New TextBox, dial As New DialButton.DialButton
            form.Controls.AddRange({other, dial})
            form.Show()
            other.Focus()
            Dim focusedAtMouseIn As Boolean = True
            AddHandler dial.MouseIn, Sub() focusedAtMouseIn = dial.Focused
            Raise(dial, "OnMouseEnter", EventArgs.Empty)
            Assert.False(focusedAtMouseIn)
            Assert.True(dial.Focused)
        End Using
    End Sub
End Class
