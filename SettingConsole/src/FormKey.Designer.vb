Namespace KeyInputBox
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class FormKey
        Inherits System.Windows.Forms.Form

        'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        'Windows フォーム デザイナで必要です。
        Private components As System.ComponentModel.IContainer

        'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
        'Windows フォーム デザイナを使用して変更できます。  
        'コード エディタを使って変更しないでください。
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.lblMessage = New System.Windows.Forms.Label()
            Me.lblDial = New System.Windows.Forms.Label()
            Me.dbtnDial = New DialButton.DialButton()
            Me.lblPassword = New System.Windows.Forms.Label()
            Me.txtPassword = New System.Windows.Forms.TextBox()
            Me.btnOK = New System.Windows.Forms.Button()
            Me.btnCancel = New System.Windows.Forms.Button()
            Me.SuspendLayout()
            '
            'lblMessage
            '
            Me.lblMessage.Location = New System.Drawing.Point(12, 9)
            Me.lblMessage.Name = "lblMessage"
            Me.lblMessage.Size = New System.Drawing.Size(296, 30)
            Me.lblMessage.TabIndex = 0
            Me.lblMessage.Text = "Message"
            '
            'lblDial
            '
            Me.lblDial.AutoSize = True
            Me.lblDial.Location = New System.Drawing.Point(12, 58)
            Me.lblDial.Name = "lblDial"
            Me.lblDial.Size = New System.Drawing.Size(43, 12)
            Me.lblDial.TabIndex = 1
            Me.lblDial.Text = "ダイヤル"
            '
            'dbtnDial
            '
            Me.dbtnDial.AttentionColor = System.Drawing.Color.Gold
            Me.dbtnDial.CautionColor = System.Drawing.Color.Red
            Me.dbtnDial.Location = New System.Drawing.Point(70, 44)
            Me.dbtnDial.Name = "dbtnDial"
            Me.dbtnDial.Size = New System.Drawing.Size(152, 40)
            Me.dbtnDial.StaticColor = System.Drawing.SystemColors.ControlText
            Me.dbtnDial.StepColor1 = System.Drawing.Color.Lime
            Me.dbtnDial.StepColor2 = System.Drawing.Color.LimeGreen
            Me.dbtnDial.TabIndex = 2
            Me.dbtnDial.Text = "未入力"
            Me.dbtnDial.UseVisualStyleBackColor = True
            '
            'lblPassword
            '
            Me.lblPassword.AutoSize = True
            Me.lblPassword.Location = New System.Drawing.Point(12, 97)
            Me.lblPassword.Name = "lblPassword"
            Me.lblPassword.Size = New System.Drawing.Size(41, 12)
            Me.lblPassword.TabIndex = 3
            Me.lblPassword.Text = "合言葉"
            '
            'txtPassword
            '
            Me.txtPassword.Location = New System.Drawing.Point(70, 94)
            Me.txtPassword.Name = "txtPassword"
            Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
            Me.txtPassword.Size = New System.Drawing.Size(238, 19)
            Me.txtPassword.TabIndex = 4
            '
            'btnOK
            '
            Me.btnOK.Location = New System.Drawing.Point(152, 125)
            Me.btnOK.Name = "btnOK"
            Me.btnOK.Size = New System.Drawing.Size(75, 23)
            Me.btnOK.TabIndex = 5
            Me.btnOK.Text = "OK"
            Me.btnOK.UseVisualStyleBackColor = True
            '
            'btnCancel
            '
            Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.btnCancel.Location = New System.Drawing.Point(233, 125)
            Me.btnCancel.Name = "btnCancel"
            Me.btnCancel.Size = New System.Drawing.Size(75, 23)
            Me.btnCancel.TabIndex = 6
            Me.btnCancel.Text = "キャンセル"
            Me.btnCancel.UseVisualStyleBackColor = True
            '
            'FormKey
            '
            Me.AcceptButton = Me.btnOK
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.CancelButton = Me.btnCancel
            Me.ClientSize = New System.Drawing.Size(320, 160)
            Me.Controls.Add(Me.lblMessage)
            Me.Controls.Add(Me.lblDial)
            Me.Controls.Add(Me.dbtnDial)
            Me.Controls.Add(Me.lblPassword)
            Me.Controls.Add(Me.txtPassword)
            Me.Controls.Add(Me.btnOK)
            Me.Controls.Add(Me.btnCancel)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "FormKey"
            Me.ShowInTaskbar = False
            Me.Text = "FormKey"
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents lblMessage As System.Windows.Forms.Label
        Friend WithEvents lblDial As System.Windows.Forms.Label
        Friend WithEvents dbtnDial As DialButton.DialButton
        Friend WithEvents lblPassword As System.Windows.Forms.Label
        Friend WithEvents txtPassword As System.Windows.Forms.TextBox
        Friend WithEvents btnOK As System.Windows.Forms.Button
        Friend WithEvents btnCancel As System.Windows.Forms.Button
    End Class
End Namespace
