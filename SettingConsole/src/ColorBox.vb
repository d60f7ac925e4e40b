''' <summary>
''' A color picker that keeps the color's RGB part in a field and its alpha in the numeric control
''' nudOpecity, joining them only when Color is read. Setting Color, or choosing a color in the
''' dialog, goes through SetColor, which stores the RGB part, updates the tooltip and refreshes the
''' control. That refresh repaints btnPicker, which draws an opaque swatch into the Chip bitmap that
''' is sized whenever the button resizes. Clicking the button shares the Collections array with the
''' dialog as its custom colors and raises ColorSelected after an OK.
''' </summary>
Public Class ColorBox
    Private Chip As Bitmap
    Private RGB As Integer

#Region "Constructor"
    Public Sub New()
        InitializeComponent()
    End Sub
#End Region

#Region "Event"
    ''' <summary>
    ''' カラー選択イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="selectColor">選択された色</param>
    Public Event ColorSelected(sender As Object, selectColor As Color)
#End Region

#Region "Properties"
    ''' <summary>
    ''' 選択された色
    ''' </summary>
    ''' <returns></returns>
    <ComponentModel.Category("動作"), ComponentModel.Description("現在の色を取得・設定する。")>
    Public Property Color() As Color
        Get
            ' The alpha goes into the top byte over the 24 color bits, e.g. opacity 128 with RGB
            ' &H00FF00 gives &H8000FF00.
            Return Color.FromArgb(CType(nudOpecity.Value, Integer) << 24 Or RGB)
        End Get
        Set(mColor As Color)
            SetColor(mColor)
        End Set
    End Property

    ''' <summary>
    ''' カラーコレクション (DWORD型)
    ''' </summary>
    ''' <returns></returns>
    <ComponentModel.Category("動作"), ComponentModel.Description("色コレクションを取得・設定する。")>
    Public Property Collections() As Integer()
#End Region

#Region "Events Handler"
    Private Sub ColorBox_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        btnPicker.Refresh()
    End Sub

    Private Sub btnPicker_Paint(sender As Object, e As PaintEventArgs) Handles btnPicker.Paint
        Using mGraphics As Graphics = Graphics.FromImage(Chip)
            Dim mRectangle As New Rectangle(0, 0, Chip.Width - 1, Chip.Height - 1)
            ' The swatch is drawn fully opaque, so opacity never shows on the button.
            Using mBrush As New SolidBrush(Color.FromArgb(RGB Or &HFF000000))
                mGraphics.FillRectangle(mBrush, mRectangle)
            End Using
            mGraphics.DrawRectangle(Pens.Black, mRectangle)
        End Using
        btnPicker.Image = Chip
    End Sub

    Private Sub btnPicker_SizeChanged(sender As Object, e As EventArgs) Handles btnPicker.SizeChanged
        With btnPicker
            ' The button lets go of the old swatch before it is disposed.
            .Image = Nothing
            Chip?.Dispose()
            ' The swatch is a third of the button's width and half its height, e.g. 90x30 gives
            ' 30x15; Paint draws into this bitmap, so it must exist before the first paint.
            Chip = New Bitmap(.Width \ 3, .Height \ 2)
        End With
    End Sub

    Private Sub btnPicker_Click(sender As Object, e As EventArgs) Handles btnPicker.Click
        ' カラーダイアログを用意
        Using mColorDialog As New ColorDialog
            With mColorDialog
                .Color = Me.Color
                .FullOpen = True
                .CustomColors = Collections

                ' カラーダイアログを表示し、戻り値が「OK」の時、選択した色を取得
                If .ShowDialog(Me) = DialogResult.OK Then
                    ' The values are copied into the existing array rather than replacing it, so
                    ' the array object held by Collections stays the same.
                    For i = 0 To Collections.Length - 1
                        Collections(i) = .CustomColors(i)
                    Next
                    ' The dialog has no alpha, so the current opacity is kept.
                    SetColor(.Color, False)
                    RaiseEvent ColorSelected(Me, .Color)
                End If
            End With
        End Using
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' 色を設定する
    ''' </summary>
    ''' <param name="color"></param>
    ''' <param name="withA"></param>
    Private Sub SetColor(color As Color, Optional withA As Boolean = True)
        If withA Then nudOpecity.Value = color.A
        ' Masking drops the alpha byte, leaving only the red, green and blue bytes.
        RGB = color.ToArgb() And &HFFFFFF
        ToolTip1.SetToolTip(btnPicker, $"R = {color.R:d3} ({color.R:X2}){Environment.NewLine}G = {color.G:d3} ({color.G:X2}){Environment.NewLine}B = {color.B:d3} ({color.B:X2})")
        Refresh()
    End Sub

    ''' <summary>
    ''' Color構造体(ARGB)をDWORD(BGR型)に変換する
    ''' </summary>
    ''' <param name="color">変換する色</param>
    ''' <returns>色の値</returns>
    Public Shared Function ColorToBGR24(color As Color) As Integer
        ' Red goes in the low byte and blue in the high one, e.g. R=&H12, G=&H34, B=&H56 gives
        ' &H563412, the layout ColorDialog.CustomColors uses.
        Return CInt(color.R) Or (CInt(color.G) << 8) Or (CInt(color.B) << 16)
    End Function
#End Region

#Region "Old code"
    ''' <summary>
    ''' Dec / Hex を切り替える
    ''' </summary>
    Private Sub chkBase_CheckedChanged(sender As Object, e As EventArgs) Handles chkBase.CheckedChanged
        nudOpecity.Hexadecimal = chkBase.Checked
    End Sub

#End Region

End Class
