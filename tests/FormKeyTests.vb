Imports SettingConsole.KeyInputBox
Imports Setting

Public Class FormKeyTests
    Private Shared ReadOnly DialAndPassword As New KeyParameter With {.Dial = "↑↑↓", .Password = "pw"}

    Private Shared Function Open(key As KeyParameter, retry As Boolean) As FormKey
        Dim box As New FormKey(key, New SystemParameter.SecretMenuParameter.MouseWheelParameter().Copy(False), "message", retry)
        ' Shown modelessly, so the test can fill the fields, click OK and read DialogResult
        ' afterwards.
        box.Show()
        Return box
    End Function

    <Fact> Public Sub TheRightDialAndPasswordAnswerOK()
        Using box As FormKey = Open(DialAndPassword, False)
            Assert.True(box.dbtnDial.Visible AndAlso box.txtPassword.Visible)
            ' The key's dial ↑↑↓ is entered as two notches up, then one down.
            Wheel(box.dbtnDial, 240)
            Wheel(box.dbtnDial, -120)
            box.txtPassword.Text = "pw"
            box.btnOK.PerformClick()
            Assert.Equal(DialogResult.OK, box.DialogResult)
        End Using
    End Sub

    <Fact> Public Sub AWrongKeyCancelsWhenTheCurrentKeyIsChecked()
        Using box As FormKey = Open(DialAndPassword, False)
            ' Only the password is right and the dial stays empty, so without retry the dialog
            ' cancels.
            box.txtPassword.Text = "pw"
            box.btnOK.PerformClick()
            Assert.Equal(DialogResult.Cancel, box.DialogResult)
        End Using
    End Sub

    <Fact> Public Sub AWrongNewKeyIsClearedAndMayBeEnteredAgain()
        Using box As FormKey = Open(New KeyParameter With {.Password = "pw"}, True)
            Assert.False(box.dbtnDial.Visible)
            box.txtPassword.Text = "wrong"
            box.btnOK.PerformClick()
            ' None means the dialog stays open for another try, with its password box cleared.
            Assert.Equal(DialogResult.None, box.DialogResult)
            Assert.Equal("", box.txtPassword.Text)
            Assert.Contains("一致しません", box.lblMessage.Text)
            box.txtPassword.Text = "pw"
            box.btnOK.PerformClick()
            Assert.Equal(DialogResult.OK, box.DialogResult)
        End Using
    End Sub

    <Fact> Public Sub CancelAnswersCancel()
        Using box As FormKey = Open(DialAndPassword, True)
            ' Cancel answers Cancel even with retry on, since retry only changes what a mismatch
            ' on OK does.
            box.btnCancel.PerformClick()
            Assert.Equal(DialogResult.Cancel, box.DialogResult)
        End Using
    End Sub
End Class
