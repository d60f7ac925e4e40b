Imports System.Xml.Serialization
Imports Setting
Imports IconParameter = Setting.SystemParameter.TaskTrayParameter.IconParameter
Imports SerializableColor = Setting.SystemParameter.SerializableColor

''' <summary>
''' Tests of SystemParameter's XML form and nested helper types, using XmlSerializer directly with
''' no files.
''' </summary>
Public Class SystemParameterTests
    Private Shared Function ToXml(value As Object) As String
        Using writer As New IO.StringWriter
            ' Call is needed because a Visual Basic statement cannot begin with New.
            Call New XmlSerializer(value.GetType()).Serialize(writer, value)
            Return writer.ToString()
        End Using
    End Function
    Private Shared Function FromXml(Of T)(xml As String) As T
        Return CType(New XmlSerializer(GetType(T)).Deserialize(New IO.StringReader(xml)), T)
    End Function

    <Fact> Public Sub DefaultsRoundTripThroughTheirXmlForm()
        Dim xml As String = ToXml(New SystemParameter)
        Assert.Contains("<LaunchTimeシステム設定パラメータ", xml)
        Assert.Contains("<再帰呼出限界深度>10</再帰呼出限界深度>", xml)
        ' Colours are written as ARGB text with a 基数 attribute that gives the base the text is in.
        Assert.Contains("<作動色 基数=""16"">bf00ff7f</作動色>", xml)
        Assert.Contains("<順序>Natural</順序>", xml)
        Dim loaded As SystemParameter = FromXml(Of SystemParameter)(xml)
        ' Serializing the loaded object again must give the same XML, so every default survives
        ' the round trip.
        Assert.Equal(xml, ToXml(loaded))
        Assert.Equal(1000, loaded.TaskTray.HoverPopupper.Time)
        Assert.Equal(5000, loaded.TaskTray.AutoCloser.Time)
        ' FromArgb(191, colour) keeps the RGB of the named colour and sets alpha to 191 (0xBF).
        Assert.Equal(Color.FromArgb(191, Color.YellowGreen).ToArgb(), loaded.TaskTray.AutoCloser.ActiveColor.Color.ToArgb())
    End Sub

    ''' <summary>
    ''' SpringGreen is 00FF7F, so with alpha 0xBF the value is 0xBF00FF7F; its high bit makes the
    ''' signed Integer negative: 3204513663 − 4294967296 = -1090453633 in base 10.
    ''' </summary>
    <Theory, InlineData(10, "-1090453633"), InlineData(16, "bf00ff7f")>
    Public Sub SerializableColorRoundTripsANegativeArgbInItsBase(base As Integer, text As String)
        Dim value As New SerializableColor With {.Base = base, .Color = Color.FromArgb(191, Color.SpringGreen)}
        Assert.Equal(text, value.ARGB32)
        Dim loaded As SerializableColor = FromXml(Of SerializableColor)(ToXml(value))
        Assert.Equal(value.Color.ToArgb(), loaded.Color.ToArgb())
    End Sub

    <Fact> Public Sub SerializableColorTurnsUnparsableTextToTransparentBlackAndAnUnsupportedBaseTo16()
        ' Text that cannot be parsed turns into ARGB 0, transparent black, rather than an
        ' exception.
        Dim color As New SerializableColor With {.ARGB32 = "not a colour"}
        Assert.Equal(0, color.Color.ToArgb())
        ' An unsupported base such as 7 is stored as 16.
        color.Base = 7
        Assert.Equal(16, color.Base)
    End Sub

    <Fact> Public Sub EachIconKindHasItsNameAndImage()
        Dim kinds = {IconParameter.Types.Steam, IconParameter.Types.Rise, IconParameter.Types.Macho, IconParameter.Types.Rocket}
        ' GetName maps each kind to its label in this order, and GetImage returns an image for
        ' each of them.
        Assert.Equal({"立ち上り", "立ち上げ", "持ち上げ", "打ち上げ"}, kinds.Select(Function(k) IconParameter.GetName(k)))
        Assert.All(kinds, Sub(k) Assert.NotNull(IconParameter.GetImage(k)))
        ' 0 is not one of the four kinds, and GetName returns Nothing for it.
        Assert.Null(IconParameter.GetName(CType(0, IconParameter.Types)))
    End Sub

    <Fact> Public Sub JustifyPathCheckTrimsAndCompletesAUsablePath()
        ' JustifyPathCheck returns Nothing on success and rewrites the ByRef path, dropping the
        ' surrounding spaces and the trailing separator.
        Dim path As String = "  " + IO.Path.Combine(IO.Path.GetTempPath(), "menu") + IO.Path.DirectorySeparatorChar + " "
        Assert.Null(SystemParameter.LaunchMenuParameter.JustifyPathCheck(path))
        Assert.Equal(IO.Path.Combine(IO.Path.GetTempPath(), "menu"), path)
        path = "relative"
        Assert.Null(SystemParameter.LaunchMenuParameter.JustifyPathCheck(path))
        ' A relative path is completed against the current directory, as GetFullPath does.
        Assert.Equal(IO.Path.GetFullPath("relative"), path)
    End Sub

    ''' <summary>
    ''' Both a blank path and one holding a NUL character are rejected with a message that contains
    ''' 不正.
    ''' </summary>
    <Theory, InlineData(" ", "不正"), InlineData("bad" & ChrW(0) & "path", "不正")>
    Public Sub JustifyPathCheckExplainsAnUnusablePath(path As String, message As String)
        Assert.Contains(message, SystemParameter.LaunchMenuParameter.JustifyPathCheck(path))
    End Sub

    <Fact> Public Sub MouseWheelCopyIsIndependentAndCanOverrideTheSlipMode()
        ' Copy gives a separate object, so changing the copy leaves the original at 400.
        ' Copy(False) overrides only SlipWheelMode, and the source keeps True.
        Dim wheel As New SystemParameter.SecretMenuParameter.MouseWheelParameter With {.SlipWheelMode = True, .RollSeparateTime = 400}
        Dim copy = wheel.Copy()
        copy.RollSeparateTime = 100
        Assert.Equal(400, wheel.RollSeparateTime)
        Dim overridden = wheel.Copy(False)
        Assert.False(overridden.SlipWheelMode)
        Assert.Equal(400, overridden.RollSeparateTime)
        Assert.True(wheel.SlipWheelMode)
    End Sub

    <Fact> Public Sub ATimerIsEnabledOnlyForATimeAboveZero()
        ' Enabled depends only on Time being above zero: 0 is off and 1 is already on.
        Assert.False(New SystemParameter.TaskTrayParameter.TimeMeasureParameter With {.Time = 0}.Enabled)
        Assert.True(New SystemParameter.TaskTrayParameter.TimeMeasureParameter With {.Time = 1}.Enabled)
    End Sub
End Class
