Namespace KeyInputBox
    ''' <summary>
    ''' 鍵の入力を求め、鍵と一致した時だけ DialogResult.OK を返すダイアログ
    ''' </summary>
    Public Class FormKey
        ''' <summary>
        ''' OK compares the inputs against this key's Dial and Password as they are at the moment of
        ''' the click.
        ''' </summary>
        Private ReadOnly ExpectedKey As Setting.KeyParameter
        Private ReadOnly RetryOnMismatch As Boolean

        ''' <param name="key">照合する鍵。設定されている種類だけ入力欄が表示される。</param>
        ''' <param name="mouseWheel">ダイヤル入力のホイール設定</param>
        ''' <param name="message">表示する案内</param>
        ''' <param name="retry">不一致の時、True なら入力をやり直させ、False ならキャンセルで閉じる。</param>
        Public Sub New(ByVal key As Setting.KeyParameter, ByVal mouseWheel As Setting.SystemParameter.SecretMenuParameter.MouseWheelParameter, ByVal message As String, ByVal retry As Boolean)
            InitializeComponent()
            ExpectedKey = key
            RetryOnMismatch = retry
            lblMessage.Text = message
            dbtnDial.SlipWheel = mouseWheel.SlipWheelMode
            dbtnDial.RollSeparateTime = mouseWheel.RollSeparateTime
            Dim hasDial As Boolean = (key.Dial <> "")
            Dim hasPassword As Boolean = (key.Password <> "")
            ' Only the parts the key uses are shown.
            lblDial.Visible = hasDial
            dbtnDial.Visible = hasDial
            lblPassword.Visible = hasPassword
            txtPassword.Visible = hasPassword
        End Sub

        Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
            ' Both parts are compared even when one is hidden. A hidden part is empty in the key,
            ' so it matches as long as its control was left empty.
            If dbtnDial.StepPattern = ExpectedKey.Dial AndAlso txtPassword.Text = ExpectedKey.Password Then
                DialogResult = DialogResult.OK
            ElseIf RetryOnMismatch Then
                lblMessage.Text = "鍵が、一致しません。" + vbCrLf + "もう一度入力してください。"
                ' On retry both inputs are cleared and DialogResult stays None, so the dialog
                ' stays open for a fresh attempt.
                dbtnDial.StepPattern = ""
                txtPassword.Text = ""
            Else
                ' Without retry, a mismatch closes the dialog with the same result as cancelling.
                DialogResult = DialogResult.Cancel
            End If
        End Sub
    End Class
End Namespace
