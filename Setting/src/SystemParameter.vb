' Defines the application's settings tree, which is saved and loaded with XmlSerializer under
' Japanese element and attribute names. The root constructor creates the three top-level groups
' (task tray, launch menu, secret menu), and each nested class sets its own defaults through
' property initializers, so a fresh instance already holds a complete default configuration.
' Colors are stored through SerializableColor, which writes the ARGB value as text in a chosen
' radix. JustifyPathCheck normalizes the launch menu folder path in place and reports problems as
' a message string instead of throwing.
Imports System.Drawing
Imports System.Xml.Serialization
<XmlRoot("LaunchTimeシステム設定パラメータ")> Public Class SystemParameter
    ''' <summary>
    ''' Defaults to 0, while NOW_REVISION is 1, so a newly constructed object reports revision 0
    ''' until the value is set or read from XML.
    ''' </summary>
    <XmlAttribute> Public Revision As Integer = 0
    Public Shared ReadOnly NOW_REVISION As Integer = 1
    ''' <summary>
    ''' XmlSerializer needs this parameterless constructor. Groups whose elements are missing from a
    ''' file keep these default instances instead of being left as Nothing.
    ''' </summary>
    Public Sub New()
        TaskTray = New TaskTrayParameter
        LaunchMenu = New LaunchMenuParameter
        SecretMenu = New SecretMenuParameter
    End Sub
#Region "タスクトレイパラメータ"
    <XmlElement("タスクトレイ")> Public Property TaskTray As TaskTrayParameter
    Public Class TaskTrayParameter
        Public Sub New()
            ' The two timers differ only in their default Time and color. An alpha of 191 makes
            ' each color about three quarters opaque.
            HoverPopupper = New TimeMeasureParameter With {.AdjustStep = 50, .Time = 1000, .ActiveColor = New SerializableColor With {.Color = Color.FromArgb(191, Color.SpringGreen)}}
            AutoCloser = New TimeMeasureParameter With {.AdjustStep = 50, .Time = 5000, .ActiveColor = New SerializableColor With {.Color = Color.FromArgb(191, Color.YellowGreen)}}
        End Sub
#Region "タスクトレイアイコンパラメータ"
        <XmlElement("アイコン")> Public Property Icon As New IconParameter
        <XmlElement("初回イベント無視")> Public Property FirstEventIgnore As Boolean = True
        Public Class IconParameter
            Public Shared ReadOnly TitleMaxLength As Integer = 63
            ''' <summary>
            ''' Values start at 1 because GetName and GetImage pass them to Choose, which is
            ''' 1-based. For example, Rocket (4) picks the fourth choice. Choose returns Nothing for
            ''' 0 or for any value above 4.
            ''' </summary>
            Public Enum Types As Byte
                Steam = 1
                Rise = 2
                Macho = 3
                Rocket = 4
            End Enum
            <XmlElement("種類")> Public Property Type As Types = Types.Steam
            <XmlAttribute("表題")> Public Property Title As String = " "
            Public Shared Function GetName(ByVal type As Types) As String
                Return Choose(type, "立ち上り", "立ち上げ", "持ち上げ", "打ち上げ")
            End Function
            Public Shared Function GetImage(ByVal type As Types) As Bitmap
                Return Choose(type, My.Resources.Steam, My.Resources.Rize, My.Resources.Macho, My.Resources.Rocket)
            End Function
        End Class
        <XmlElement("ホバー展開")> Public Property HoverPopupper As TimeMeasureParameter
        <XmlElement("自動撤収")> Public Property AutoCloser As TimeMeasureParameter
        Public Class TimeMeasureParameter
            ''' <summary>
            ''' Shared members are not serialized, so this limit never appears in the XML.
            ''' </summary>
            Public Shared ReadOnly AdjustMax As Integer = 60000
            <XmlElement("調整間隔")> Public Property AdjustStep As Integer = 50
            <XmlElement("時間")> Public Property Time As Integer = 2500
            <XmlElement("作動色")> Public Property ActiveColor As New SerializableColor With {.Color = Color.FromArgb(191, Color.Orange)}
            ''' <summary>
            ''' A Time of zero or less turns the feature off. Because the property is read-only,
            ''' XmlSerializer skips it.
            ''' </summary>
            Public ReadOnly Property Enabled As Boolean
                Get
                    Return (0 < Time)
                End Get
            End Property
        End Class
#End Region
    End Class
#End Region
#Region "ランチメニューパラメータ"
    <XmlElement("ランチメニュー")> Public Property LaunchMenu As LaunchMenuParameter
    Public Class LaunchMenuParameter
        Public Shared ReadOnly SmallIconScale As Byte = 16
        Public Shared ReadOnly LargeIconScale As Byte = 32
        Public Shared ReadOnly MaximumIconScale As Byte = 64
        <XmlElement("ランチメニュー登録フォルダ")> Public Property RegistryPath As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "LaunchMenu")
        ''' <summary>
        ''' Returns Nothing on success or a user-facing message on failure, and rewrites the
        ''' caller's variable as it goes. "  D:\Menu\  " becomes "D:\Menu", while "C:\" is trimmed
        ''' to "C:" and then gets its separator back. A Nothing path throws at Trim and ends in the
        ''' catch message, and on any failure the argument may already be partly modified.
        ''' </summary>
        Public Shared Function JustifyPathCheck(ByRef path As String) As String
            Try
                path = path.Trim.TrimEnd(IO.Path.DirectorySeparatorChar).TrimEnd()
                ' A drive root keeps its separator: "C:" alone is that drive's current folder.
                If path.EndsWith(IO.Path.VolumeSeparatorChar) Then path += IO.Path.DirectorySeparatorChar
                ' This check runs after trimming, so an input made only of spaces and separators
                ' is rejected here.
                If (String.IsNullOrWhiteSpace(path) OrElse (-1 < path.IndexOfAny(IO.Path.GetInvalidPathChars))) Then Return "ランチメニュー登録フォルダのパスが不正です。"
                ' Relative paths are resolved against the process's current directory.
                path = IO.Path.GetFullPath(path)
                ' Checked after GetFullPath so that a share path such as \\server\share is
                ' recognized by Uri.
                If (New Uri(path).IsUnc) Then Return $"ランチメニュー登録フォルダのパスは、UNCに対応していません。{Environment.NewLine}ネットワークに配置したい場合は、ローカルにマウントする必要があります。"
            Catch ex As Exception
                Return $"ランチメニュー登録フォルダのパスで問題が発生しました。{Environment.NewLine}{Environment.NewLine}{ex.Message}"
            End Try
            Return Nothing
        End Function
#Region "ランチメニュー構築パラメータ"
        <XmlElement("構築")> Public Property MenuBuild As New MenuBuildParameter
        Public Class MenuBuildParameter
            <XmlElement("再帰呼出限界深度")> Public Property RecursiveCallMax As Integer = 10
            <XmlElement("一括構築深度")> Public Property Depth As Integer = 0
            <XmlElement("起動時構築")> Public Property StartUpBuild As Boolean = False
        End Class
#End Region
#Region "ランチメニュー展開パラメータ"
        <XmlElement("展開")> Public Property Popup As New PopupParameter
        Public Class PopupParameter
            Public Enum WayType As Byte
                ''' <summary>
                ''' XmlSerializer writes enum members by name, so renaming a member breaks files
                ''' already saved. The numeric values here are CallMethod 0, DirectMethod 1 and
                ''' RightClick 2.
                ''' </summary>
                CallMethod = Byte.MinValue
                DirectMethod
                RightClick
            End Enum
            <XmlElement("ホバー")> Public Property Hover As WayType = WayType.RightClick
            <XmlElement("左クリック")> Public Property Click As WayType = WayType.DirectMethod
            <XmlElement("再試行")> Public Property Retry As WayType = WayType.DirectMethod
            <XmlElement("成否確認時間")> Public Property PopupCheckTime As Integer = 1000
        End Class
#End Region
        <XmlElement("手動撤収")> Public Property HandClose As Boolean = True
        <XmlElement("一括実行")> Public Property BatchRun As Boolean = True
        <XmlElement("登録サブフォルダ展開")> Public Property SubDirectoryOpener As Boolean = True
#Region "ランチメニューソートパラメータ"
        <XmlElement("ソート")> Public Property Sort As New SortParameter
        Public Class SortParameter
            ''' <summary>
            ''' Saved by name like the other enums, so member names are part of the file format.
            ''' </summary>
            Public Enum Directions As Byte
                Ascending = 0
                Descending
            End Enum
            Public Enum OrderTypes As Byte
                Dictionary = 0
                Natural
                CreationTime
                LastWriteTime
            End Enum
            <XmlElement("順序")> Public Property Order As OrderTypes = OrderTypes.Natural
            <XmlElement("方向")> Public Property Direction As Directions = Directions.Ascending
        End Class
#End Region
#Region "ランチメニュー分類パラメータ"
        <XmlElement("分類")> Public Property Classify As New ClassifyParameter
        Public Class ClassifyParameter
            <XmlElement("色分け")> Public Property ColorCoded As Boolean = True
            <XmlElement("格納アイテム色")> Public Property DirectoryItemColor As New SerializableColor With {.Color = Color.FromArgb(31, Color.Yellow)}
            <XmlElement("実行アイテム色")> Public Property FileItemColor As New SerializableColor With {.Color = Color.FromArgb(95, Color.White)}
        End Class
#End Region
        ''' <summary>
        ''' Any byte is accepted here. The three shared scales are only named values and are not
        ''' enforced.
        ''' </summary>
        <XmlElement("アイコン画像寸")> Public Property IconImageScale As Byte = SmallIconScale
        <XmlElement("画像拡縮手法")> Public Property InterpolationMode As Drawing2D.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        <XmlElement("拡張子表示")> Public Property ShowExtension As Boolean = False
        <XmlElement("拡張コマンドライン引数")> Public Property ExCommandLineOption As Boolean = False
    End Class
#End Region
#Region "裏メニューパラメータ"
    <XmlElement("裏メニュー")> Public Property SecretMenu As SecretMenuParameter
    Public Class SecretMenuParameter
#Region "裏メニューマウスホイールパラメータ"
        <XmlElement("メニュー設置")> Public Property MenuItemVisible As Boolean = True
        <XmlElement("マウスホイール")> Public Property MouseWheel As New MouseWheelParameter
        Public Class MouseWheelParameter
            <XmlElement("無段ホイールモード")> Public Property SlipWheelMode As Boolean = True
            <XmlElement("回転分離閾時間")> Public Property RollSeparateTime As Integer = 250
            ''' <summary>
            ''' Returns an independent instance, so changing the copy leaves the stored settings
            ''' untouched. The overload replaces only SlipWheelMode, which allows a temporary mode
            ''' while keeping the stored RollSeparateTime.
            ''' </summary>
            Public Function Copy() As MouseWheelParameter
                Return New MouseWheelParameter With {.SlipWheelMode = Me.SlipWheelMode, .RollSeparateTime = Me.RollSeparateTime}
            End Function
            Public Function Copy(ByVal TemporarySlipWheelMode As Boolean) As MouseWheelParameter
                Return New MouseWheelParameter With {.SlipWheelMode = TemporarySlipWheelMode, .RollSeparateTime = Me.RollSeparateTime}
            End Function
        End Class
#End Region
    End Class
#End Region
#Region "ユーティリティクラス"
    ''' <summary>
    ''' Color itself is ignored by the serializer. The XML holds the radix as an attribute and the
    ''' packed ARGB value as the element text.
    ''' </summary>
    Public Class SerializableColor
        <XmlIgnore> Public Property Color As Color = Color.White
        Private _Base As Integer = 16
        <XmlAttribute("基数")> Public Property Base As Integer
            Get
                Return Me._Base
            End Get
            Set(ByVal value As Integer)
                ' Only the radices accepted by Convert.ToString and Convert.ToInt32 are kept. Any
                ' other value silently becomes 16 instead of throwing.
                Select Case value
                    Case 2, 8, 10, 16
                        Me._Base = value
                    Case Else
                        Me._Base = 16
                End Select
            End Set
        End Property
        <XmlText> Public Property ARGB32 As String
            Get
                ' ToArgb puts alpha in the top byte, so colors with high alpha are negative
                ' integers. In base 16 they are written as two's complement, for example
                ' FromArgb(191, Orange) gives "bfffa500". In base 10 the same color gives
                ' "-1073765120".
                Return Convert.ToString(Me.Color.ToArgb, Me.Base)
            End Get
            Set(ByVal value As String)
                Try
                    ' The text is parsed in the current Base. XmlSerializer reads attributes
                    ' before element text, so the saved radix is already in place when this runs.
                    Me.Color = Color.FromArgb(Convert.ToInt32(value, Me.Base))
                Catch ex As Exception
                    ' Malformed or overflowing text yields FromArgb(0), which is fully transparent
                    ' black, rather than an exception during loading.
                    Me.Color = Color.FromArgb(0)
                End Try
            End Set
        End Property
    End Class
#End Region
End Class
