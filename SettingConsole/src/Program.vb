''' <summary>
''' Shows the options window and returns an exit code to the caller. A mutex named after the product
''' keeps a second copy from starting: that copy warns and returns DoubleBoot. Otherwise Main
''' returns whatever ExitCode holds once the window closes, which starts as Cancel.
''' </summary>
Module Program
    ''' <summary>
    ''' アプリケーションの終了コードを指定します。
    ''' </summary>
    Public ExitCode As ExitCodeID = ExitCodeID.Cancel
    ''' <summary>
    ''' アプリケーションの終了コード
    ''' </summary>
    Public Enum ExitCodeID
        PrameterError = -2
        DoubleBoot = -1
        Cancel = 0
        OK = 1
        Apply = 2
    End Enum

    ''' <summary>
    ''' アプリケーションのエントリーポイント
    ''' </summary>
    Function Main() As Integer
        Dim createdNew As Boolean
        ' True asks for initial ownership, and createdNew comes back False when another process
        ' already created a mutex with this name.
        Dim appMutex As New Threading.Mutex(True, My.Application.Info.ProductName, createdNew)
        If Not createdNew Then
            MessageBox.Show("既に起動しています。", IO.Path.GetFileName(Application.ExecutablePath), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ExitCode = ExitCodeID.DoubleBoot
        Else
            'Windows XP スタイル表示を有効にする
            Application.EnableVisualStyles()
            Application.SetCompatibleTextRenderingDefault(False)
            'オプション画面を表示
            Application.Run(New FormOption)
            ' Only the first instance releases the mutex, because the duplicate path never owns
            ' it.
            appMutex.ReleaseMutex()
        End If
        '終了コードを返す
        Return ExitCode
    End Function
End Module
