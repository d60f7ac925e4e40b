Imports System.Xml.Serialization
''' <summary>
''' システム設定と鍵を保持し、それぞれのXMLファイルへ読み書きする。
''' </summary>
Public Class Manager
    Public Shared SystemSettings As New SystemParameter
    Public Shared KeySettings As New KeyParameter
    Public Shared SystemSettingsFileName As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "SystemSettings.xml")
    Public Shared KeySettingsFileName As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "KeySettings.xml")

    ''' <summary>
    ''' Returns the items whose values the console cannot change and that break it, each named by
    ''' its XML elements: "//" ends a line and "+" indents. Returns "" when there are none.
    ''' </summary>
    Public Shared Function SettingsLoad(ByVal fileName As String, ByRef settings As SystemParameter) As String
        If Not IO.File.Exists(fileName) Then
            settings = New SystemParameter With {.Revision = SystemParameter.NOW_REVISION}
            Return ""
        End If
        settings = Deserialize(Of SystemParameter)(fileName)
        Dim result As String = ""
        With settings.LaunchMenu
            If .MenuBuild.RecursiveCallMax < 0 Then result += "+構築//++再帰呼出限界深度//"
            If .IconImageScale = 0 OrElse SystemParameter.LaunchMenuParameter.MaximumIconScale < .IconImageScale Then result += "+アイコン画像寸//"
        End With
        If result <> "" Then result = "ランチメニュー//" + result
        If settings.SecretMenu.MouseWheel.RollSeparateTime <= 0 Then result += "裏メニュー//+マウスホイール//++回転分離閾時間//"
        Return result
    End Function
    Public Shared Function SettingsLoad(ByVal fileName As String, ByRef settings As KeyParameter) As String
        If Not IO.File.Exists(fileName) Then
            settings = New KeyParameter With {.Revision = KeyParameter.NOW_REVISION}
        Else
            settings = Deserialize(Of KeyParameter)(fileName)
        End If
        Return ""
    End Function
    Private Shared Function Deserialize(Of T)(ByVal fileName As String) As T
        Using reader As New IO.StreamReader(fileName)
            Return CType(New XmlSerializer(GetType(T)).Deserialize(reader), T)
        End Using
    End Function

    ''' <summary>
    ''' The previous file is kept as fileName.backupExtension. A hidden file is moved there before
    ''' the new one is written, as Windows does not overwrite a hidden file in place.
    ''' </summary>
    Public Shared Sub SettingsSave(ByVal fileName As String, ByVal settings As Object, ByVal hidden As Boolean, ByVal backupExtension As String)
        If IO.File.Exists(fileName) Then
            Dim backupFileName As String = fileName + "." + backupExtension
            If IO.File.Exists(backupFileName) Then IO.File.Delete(backupFileName)
            IO.File.Move(fileName, backupFileName)
        End If
        Using writer As New IO.StreamWriter(fileName, False, Text.Encoding.UTF8)
            Call New XmlSerializer(settings.GetType()).Serialize(writer, settings)
        End Using
        If hidden Then IO.File.SetAttributes(fileName, IO.File.GetAttributes(fileName) Or IO.FileAttributes.Hidden)
    End Sub
End Class
