Imports System.Xml.Serialization
<XmlRoot("鍵パラメータ")> Public Class KeyParameter
    ''' <summary>
    ''' Stays 0 when the XML has no such attribute; Manager stamps NOW_REVISION only on a key it
    ''' builds because the file is missing.
    ''' </summary>
    <XmlAttribute> Public Revision As Integer = 0
    Public Shared ReadOnly NOW_REVISION As Integer = 1
    ''' <summary>
    ''' DialButton.StepPattern で入力されたダイヤルのパターン。空文字列なら未設定。
    ''' </summary>
    <XmlElement("ダイヤル")> Public Property Dial As String = ""
    <XmlElement("合言葉")> Public Property Password As String = ""
    Public ReadOnly Property Exists As Boolean
        Get
            ' A key counts as unset only when both parts are empty.
            Return (Dial <> "" OrElse Password <> "")
        End Get
    End Property
End Class
