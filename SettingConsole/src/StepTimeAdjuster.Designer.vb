<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class StepTimeAdjuster
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.nudInterval = New System.Windows.Forms.NumericUpDown()
        Me.lblUnit2 = New System.Windows.Forms.Label()
        Me.nudTime = New System.Windows.Forms.NumericUpDown()
        Me.lblUnit1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        CType(Me.nudInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'nudInterval
        '
        Me.nudInterval.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nudInterval.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudInterval.Location = New System.Drawing.Point(100, 0)
        Me.nudInterval.Margin = New System.Windows.Forms.Padding(0)
        Me.nudInterval.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudInterval.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudInterval.Name = "nudInterval"
        Me.nudInterval.Size = New System.Drawing.Size(44, 19)
        Me.nudInterval.TabIndex = 3
        Me.nudInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudInterval.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'lblUnit2
        '
        Me.lblUnit2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblUnit2.AutoSize = True
        Me.lblUnit2.Location = New System.Drawing.Point(144, 3)
        Me.lblUnit2.Margin = New System.Windows.Forms.Padding(0)
        Me.lblUnit2.Name = "lblUnit2"
        Me.lblUnit2.Size = New System.Drawing.Size(55, 12)
        Me.lblUnit2.TabIndex = 4
        Me.lblUnit2.Text = "ミリ秒間隔"
        '
        'nudTime
        '
        Me.nudTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nudTime.Location = New System.Drawing.Point(0, 0)
        Me.nudTime.Margin = New System.Windows.Forms.Padding(0)
        Me.nudTime.Name = "nudTime"
        Me.nudTime.Size = New System.Drawing.Size(54, 19)
        Me.nudTime.TabIndex = 0
        Me.nudTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUnit1
        '
        Me.lblUnit1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblUnit1.AutoSize = True
        Me.lblUnit1.Location = New System.Drawing.Point(54, 3)
        Me.lblUnit1.Margin = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.lblUnit1.Name = "lblUnit1"
        Me.lblUnit1.Size = New System.Drawing.Size(31, 12)
        Me.lblUnit1.TabIndex = 1
        Me.lblUnit1.Text = "ミリ秒"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblUnit1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblUnit2, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.nudInterval, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(200, 19)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblStatus)
        Me.Panel1.Controls.Add(Me.nudTime)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(54, 19)
        Me.Panel1.TabIndex = 5
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblStatus.AutoSize = True
        Me.lblStatus.BackColor = System.Drawing.SystemColors.Window
        Me.lblStatus.Location = New System.Drawing.Point(3, 3)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(17, 12)
        Me.lblStatus.TabIndex = 1
        Me.lblStatus.Text = "切"
        '
        'StepTimeAdjuster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximumSize = New System.Drawing.Size(500, 19)
        Me.MinimumSize = New System.Drawing.Size(200, 19)
        Me.Name = "StepTimeAdjuster"
        Me.Size = New System.Drawing.Size(200, 19)
        CType(Me.nudInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents nudInterval As NumericUpDown
    Friend WithEvents lblUnit2 As Label
    Friend WithEvents nudTime As NumericUpDown
    Friend WithEvents lblUnit1 As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblStatus As Label
End Class
