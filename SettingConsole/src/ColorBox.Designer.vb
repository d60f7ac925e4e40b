<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ColorBox
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        nudOpecity = New NumericUpDown()
        Label1 = New Label()
        btnPicker = New Button()
        ToolTip1 = New ToolTip(components)
        chkBase = New CheckBox()
        CType(nudOpecity, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' nudOpecity
        ' 
        nudOpecity.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        nudOpecity.Location = New Point(124, 1)
        nudOpecity.Margin = New Padding(0)
        nudOpecity.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        nudOpecity.Name = "nudOpecity"
        nudOpecity.Size = New Size(43, 19)
        nudOpecity.TabIndex = 2
        nudOpecity.TextAlign = HorizontalAlignment.Right
        ' 
        ' Label1
        ' 
        Label1.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Label1.AutoSize = True
        Label1.Location = New Point(111, 4)
        Label1.Margin = New Padding(15, 0, 0, 0)
        Label1.Name = "Label1"
        Label1.Size = New Size(13, 12)
        Label1.TabIndex = 1
        Label1.Text = "A"
        ' 
        ' btnPicker
        ' 
        btnPicker.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        btnPicker.Location = New Point(0, 0)
        btnPicker.Margin = New Padding(0)
        btnPicker.Name = "btnPicker"
        btnPicker.Size = New Size(96, 21)
        btnPicker.TabIndex = 0
        btnPicker.Text = "RGB"
        btnPicker.TextAlign = ContentAlignment.MiddleLeft
        btnPicker.TextImageRelation = TextImageRelation.TextBeforeImage
        btnPicker.UseVisualStyleBackColor = True
        ' 
        ' chkBase
        ' 
        chkBase.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        chkBase.Appearance = Appearance.Button
        chkBase.Location = New Point(167, 0)
        chkBase.Margin = New Padding(0)
        chkBase.Name = "chkBase"
        chkBase.Size = New Size(33, 21)
        chkBase.TabIndex = 3
        chkBase.Text = "Hex"
        ToolTip1.SetToolTip(chkBase, "Dec / Hex 切り替え")
        chkBase.UseVisualStyleBackColor = True
        ' 
        ' ColorBox
        ' 
        AutoScaleDimensions = New SizeF(6F, 12F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(chkBase)
        Controls.Add(btnPicker)
        Controls.Add(Label1)
        Controls.Add(nudOpecity)
        MaximumSize = New Size(500, 21)
        MinimumSize = New Size(200, 21)
        Name = "ColorBox"
        Size = New Size(200, 21)
        CType(nudOpecity, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents nudOpecity As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents btnPicker As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents chkBase As CheckBox
End Class
