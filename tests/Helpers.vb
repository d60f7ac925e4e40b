Imports System.Reflection
''' <summary>
''' Test helpers: answer the dialogs that the console opens, set its command line, raise a
''' control's protected event methods, and give each test its own settings files.
''' </summary>
Friend Module Helpers
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>
    ''' Runs action while a timer hands each newest visible form to answer, once, and returns the
    ''' texts of the message boxes, or the type names of other forms.
    ''' </summary>
    Function WhileDialogs(answer As Action(Of Form), action As Action) As List(Of String)
        Dim messages As New List(Of String)
        Dim handled As New HashSet(Of Form)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault()
                    If top Is Nothing OrElse Not top.Visible OrElse Not handled.Add(top) Then Exit Sub
                    Dim text As FieldInfo = top.GetType().GetField("msgbox_text", Hidden)
                    messages.Add(If(text Is Nothing, top.GetType().Name, CStr(text.GetValue(top))))
                    answer(top)
                End Sub
            timer.Start()
            action()
        End Using
        Return messages
    End Function

    Function Reply(result As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = result
    End Function

    Sub SetCommandLine(ParamArray args As String())
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", Hidden).SetValue(
            SettingConsole.My.MyProject.Application, New ObjectModel.ReadOnlyCollection(Of String)(args))
    End Sub

    Sub Raise(target As Control, method As String, e As EventArgs)
        target.GetType().GetMethod(method, Hidden).Invoke(target, {e})
    End Sub

    Sub Wheel(target As Control, delta As Integer)
        Raise(target, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, delta))
    End Sub
End Module

''' <summary>
''' Points the settings files at a new temporary folder and starts from defaults, with -title so
''' that the console opens without the direct-start notice.
''' </summary>
Public MustInherit Class SettingsFolder
    Implements IDisposable
    Protected ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Protected ReadOnly SystemFile As String = IO.Path.Combine(Folder, "system.xml")
    Protected ReadOnly KeyFile As String = IO.Path.Combine(Folder, "key.xml")

    Protected Sub New()
        IO.Directory.CreateDirectory(Folder)
        Setting.Manager.SystemSettingsFileName = SystemFile
        Setting.Manager.KeySettingsFileName = KeyFile
        Setting.Manager.SystemSettings = New Setting.SystemParameter
        Setting.Manager.KeySettings = New Setting.KeyParameter
        Program.ExitCode = Program.ExitCodeID.Cancel
        SetCommandLine("-title", "test")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            f.Dispose()
        Next
        IO.Directory.Delete(Folder, True)
    End Sub

    Protected Function LoadSystem() As Setting.SystemParameter
        Dim loaded As Setting.SystemParameter = Nothing
        Setting.Manager.SettingsLoad(SystemFile, loaded)
        Return loaded
    End Function

    Protected Function LoadKey() As Setting.KeyParameter
        Dim loaded As Setting.KeyParameter = Nothing
        Setting.Manager.SettingsLoad(KeyFile, loaded)
        Return loaded
    End Function
End Class
