''' <summary>
''' Runs one sticky note per process: each window shows and edits the text of one XML note file in
''' the save-data folder, held in objFusenData. The first process, detected through CheckMutex,
''' adopts the first readable note file and starts a child process for each other note file, passing
''' that file's path as the command-line argument. Nearly every menu action changes a setting and
''' then writes it back through SaveMyDataFile. Closing a note either deletes its file or marks it
''' disabled, so other notes list it in their reopen submenu. Timer1 checks the alarm time, and
''' WndProc lets the window be resized from its edge margin.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Where the left button went down, in TextBox1's client coordinates; MouseMove uses it to keep
    ''' that point under the cursor while dragging.
    ''' </summary>
    Private ptMousePoint As Point
    ''' <summary>
    ''' Maps each reopen submenu item's index, stored in its Tag, to the data file path it opens;
    ''' ReCreateToolStripMenuItem rebuilds it each time the main menu opens.
    ''' </summary>
    Private aryAnotherNoteFilePath() As String
    Private objPlaySound As New PlaySoundClass
    ''' <summary>
    ''' Minute string of the last alarm that fired, so the same minute cannot fire again on a later
    ''' timer tick.
    ''' </summary>
    Private strLastAlermTime As String
    Private objFusenData As New StickyNoteClass
    Private objSpeak As New SpeakClass
    ''' <summary>
    ''' Held in shared fields for the life of the process so the mutex and the file locks stay in
    ''' force until the process exits.
    ''' </summary>
    Private Shared _mutex As System.Threading.Mutex
    Private Shared _lockFile As IO.FileStream

    Private Declare Function HideCaret Lib "user32.dll" (ByVal hwnd As IntPtr) As Integer
    Private Declare Function ShowCaret Lib "user32.dll" (ByVal hwnd As IntPtr) As Integer
    Private Declare Function GetCaretPos Lib "user32.dll" () As Point

    Private Const SPI_GETSCREENSAVERRUNNING = 114

    Private Declare Auto Function SystemParametersInfo Lib "user32.dll" ( _
        ByVal uAction As Integer, _
        ByVal uParam As Integer, _
        ByRef pvParam As Integer, _
        ByVal fuWinIni As Integer) _
    As Boolean

    '付箋の生成

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Picks this process's note, either from the command-line path or from the first saved
        ' file. It then fixes the note's geometry, applies its look to the window and saves. With
        ' no argument and no other instance running, FindDataFile restores the saved notes. With
        ' an argument that does not load, the window closes before any file is written.
        Dim iCnt As Integer

        'パラメータを取得する

        iCnt = System.Environment.GetCommandLineArgs.Length
        If iCnt < 2 Then
            If Not CheckMutex() Then
                FindDataFile()
            End If
        Else
            ' Holds the mutex too, so a note started while only this one runs comes up blank.
            Call CheckMutex()
            If CheckArgument() Then

            Else
                Me.Close()
                Exit Sub
            End If
        End If

        ' EnableFlg True marks the note as open, and ReCreateToolStripMenuItem lists only notes
        ' with EnableFlg False, so other notes leave this one out of their reopen submenu.
        objFusenData.GetData().EnableFlg = True
        ' The path is rebuilt from CreatedTime whatever FindDataFile or CheckArgument set, so the
        ' file name always follows that field.
        objFusenData.SetDataFileFullPath(GetSaveDataFolder() & "note" & objFusenData.GetData.CreatedTime & ".xml")

        objFusenData.Save("")

        '大きさおよび座標の設定

        If objFusenData.GetData.Details() = "" Then
            ' Blank Details means a new note, so the window's current position and size become the
            ' stored ones. The height adds the frame thickness once more: for example, Height 200
            ' with ClientSize.Height 170 stores 230.
            objFusenData.GetData.X = Me.Location.X()
            objFusenData.GetData.Y = Me.Location.Y()
            objFusenData.GetData.Height = Me.Height() + (Me.Height() - Me.ClientSize.Height())
            objFusenData.GetData.Width = Me.Width()
        End If
        ' Pulls a note back on screen. Example: with a working area 1040 high, Y 1200 and Height
        ' 230, Y becomes 810. A note sitting above the top edge, with no more than 3 pixels of its
        ' bottom showing, is moved to Y 0; X is handled the same way below.
        If Screen.GetWorkingArea(Me).Height < objFusenData.GetData.Y Then
            objFusenData.GetData.Y = Screen.GetWorkingArea(Me).Height - objFusenData.GetData.Height
        Else
            If (objFusenData.GetData.Y + objFusenData.GetData.Height - 3) < 0 Then
                objFusenData.GetData.Y = 0
            End If
        End If
        If Screen.GetWorkingArea(Me).Width < objFusenData.GetData.X Then
            objFusenData.GetData.X = Screen.GetWorkingArea(Me).Width - objFusenData.GetData.Width
        Else
            If (objFusenData.GetData.X + objFusenData.GetData.Width - 3) < 0 Then
                objFusenData.GetData.X = 0
            End If
        End If

        Me.Height = objFusenData.GetData.Height
        Me.Width = objFusenData.GetData.Width

        ' The default alias is unique per note, and it also becomes the window caption and the
        ' alias handed to objPlaySound.Play.
        If objFusenData.GetData.AlermSoundAilias = "" Then
            objFusenData.GetData.AlermSoundAilias = "StickyNote" & objFusenData.GetData.CreatedTime()
        End If

        ' The text must be in TextBox1 before the Change* calls below, because each of them saves
        ' through SaveMyDataFile, which copies TextBox1.Text into Details.
        TextBox1.Text = objFusenData.GetData.Details()
        TextBox1.Font = New System.Drawing.Font(objFusenData.GetData.FontName(), objFusenData.GetData.FontSize())

        ' The window is placed before the saves below, since SaveMyDataFile reads X and Y back
        ' from Me.Location.
        SetDesktopLocation(objFusenData.GetData.X, objFusenData.GetData.Y)

        '色および透過度の設定

        ChangeTextBoxColor(objFusenData.GetData.Importance)
        ChangeOpacity(objFusenData.GetData.Opacity)
        ChangeTopMost(objFusenData.GetData.TopMost)

        ChangeFontSize(objFusenData.GetData.FontSize)

        'カーソルの先頭移動

        TextBox1.SelectionStart = 0
        TextBox1.SelectionLength = 0

        'キャプション表示

        Me.Text = objFusenData.GetData.AlermSoundAilias()

        'タスクバーの設定

        Me.ShowInTaskbar = False

        'スタートアップの登録状況を確認

        If SearchFile(System.Environment.GetFolderPath(Environment.SpecialFolder.Startup), My.Application.Info.AssemblyName & ".lnk") Then
            スタートアップへ登録ToolStripMenuItem.Checked = True
        Else
            スタートアップへ登録ToolStripMenuItem.Checked = False
        End If

        ' Notes open read-only, which is the mode in which dragging the text moves the window.
        TextBox1.WordWrap = objFusenData.GetData.WordWrap()

        '読み込み専用

        ReadOnlyTextBox1(True)

        ' The voice number is looked up again at every start; -1 from GetVoiceItemNumber means no
        ' voice, and the alarm and read-aloud code skips speaking in that case.
        objFusenData.GetData().AlermVoiceItemNumber = objSpeak.GetVoiceItemNumber("411", 1)

        SaveMyDataFile()

    End Sub

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' An empty note, or one stamped by the delete menu item, has its file removed, and any
        ' failure to delete is ignored. Any other note is saved with EnableFlg False, which makes
        ' it appear in other notes' reopen submenu.
        If (Me.TextBox1.TextLength = 0) Or objFusenData.GetData().DeleteTime <> "" Then
            Try
                objFusenData.delete()
            Catch ex As Exception

            End Try
        Else
            objFusenData.GetData().EnableFlg = False
            SaveMyDataFile()
        End If
    End Sub

    '大きさを自由にする
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Windowsメッセージ(定数)の定義
        Const WM_NCHITTEST As Integer = &H84&

        ' Windowsメッセージを捕捉する
        Select Case m.Msg
            ' LParam carries screen coordinates, X in the low 16 bits and Y in the high 16 bits.
            ' For example, 13107300 splits into X 100 and Y 200. Within 5 pixels of an edge or
            ' corner, the code returns that edge's hit-test code, so Windows treats a drag there
            ' as a resize. TextBox1 covers all but a 3-pixel margin, so only that margin reaches
            ' this handler.
            Case WM_NCHITTEST
                ' マウスの位置座標を取得する
                Dim ptMouseLocation As Point = _
                    Me.PointToClient(New Point(m.LParam.ToInt32() Mod 65536, _
                        m.LParam.ToInt32() \ 65536))

                ' フォーム内にマウスがある場合
                If Me.ClientRectangle.Right >= ptMouseLocation.X AndAlso _
                   Me.ClientRectangle.Left <= ptMouseLocation.X AndAlso _
                   Me.ClientRectangle.Top <= ptMouseLocation.Y AndAlso _
                   Me.ClientRectangle.Bottom >= ptMouseLocation.Y Then

                    If ptMouseLocation.X < Me.ClientRectangle.Left + 5 Then
                        If ptMouseLocation.Y < Me.ClientRectangle.Top + 5 Then
                            ' 左上角の場合
                            m.Result = New IntPtr(13)
                            Exit Sub
                        End If
                        If ptMouseLocation.Y > Me.ClientRectangle.Bottom - 5 Then
                            ' 左下角の場合
                            m.Result = New IntPtr(16)
                            Exit Sub
                        End If
                        ' 左枠の場合
                        m.Result = New IntPtr(10)
                        Exit Sub
                    End If

                    If ptMouseLocation.X > Me.ClientRectangle.Right - 5 Then
                        If ptMouseLocation.Y < Me.ClientRectangle.Top + 5 Then
                            ' 右上角の場合
                            m.Result = New IntPtr(14)
                            Exit Sub
                        End If
                        If ptMouseLocation.Y > Me.ClientRectangle.Bottom - 5 Then
                            ' 右下角の場合
                            m.Result = New IntPtr(17)
                            Exit Sub
                        End If
                        ' 右枠の場合
                        m.Result = New IntPtr(11)
                        Exit Sub
                    End If

                    If ptMouseLocation.Y < Me.ClientRectangle.Top + 5 Then
                        ' 上枠の場合
                        m.Result = New IntPtr(12)
                        Exit Sub
                    End If

                    If ptMouseLocation.Y > Me.ClientRectangle.Bottom - 5 Then
                        ' 下枠の場合
                        m.Result = New IntPtr(15)
                        Exit Sub
                    End If
                End If
        End Select

        ' Points that match no edge, and every other message, get the default handling.
        MyBase.WndProc(m)
    End Sub

    '読み込み専用の切り替え 01
    Private Sub TextBox1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseDoubleClick
        ' Double-click toggles between editing and read-only. The selection is cleared so the
        ' double-clicked word is not left highlighted.
        If TextBox1.ReadOnly() Then
            ReadOnlyTextBox1(False)
        Else
            ReadOnlyTextBox1(True)
        End If
        TextBox1.SelectionLength = 0
    End Sub

    '読み込み専用の切り替え 02
    Private Sub ReadOnlyTextBox1(ByVal readonlyflg As Boolean)
        ' Editing mode uses white and black with the edit context menu. Read-only mode restores
        ' the importance colours through ChangeTextBoxColor, which also saves, and uses the main
        ' menu with the caret hidden. Either way, read-aloud is enabled only when there is text.
        If readonlyflg = False Then
            TextBox1.ReadOnly = False
            TextBox1.BackColor = Color.White
            TextBox1.ForeColor = Color.Black
            TextBox1.ContextMenuStrip = Me.ContextMenuStrip_TextEdit()

            ShowCaret(TextBox1.Handle)
        Else
            TextBox1.ReadOnly = True
            ChangeTextBoxColor(objFusenData.GetData.Importance())
            TextBox1.ContextMenuStrip = Me.ContextMenuStrip_Main()
            TextBox1.SelectionLength = 0
            TextBox1.SelectionStart = 0
            HideCaret(TextBox1.Handle)
        End If

        If TextBox1.Text = "" Then
            読み上げるRToolStripMenuItem.Enabled = False
        Else
            読み上げるRToolStripMenuItem.Enabled = True
        End If

    End Sub

    '読み込み専用からのフォーカスはずれ
    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.LostFocus
        ' Leaving the text box always ends editing, which also saves the text through
        ' ChangeTextBoxColor.
        If TextBox1.ReadOnly = False Then
            ReadOnlyTextBox1(True)
        End If
    End Sub

    '大きさ変更イベントの処理
    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        'テキストボックスの表示位置更新
        TextBox1.Height = Me.Height - 6
        ' A 3-pixel inset on each side, 6 in total, leaves a margin around TextBox1. The form
        ' takes the text box's colour so the margin does not show, and WndProc turns that margin
        ' into resize handles.
        TextBox1.Width = Me.Width - 6
        TextBox1.Top = 3
        TextBox1.Left = 3
        Me.BackColor = TextBox1.BackColor
    End Sub

    '多重起動かどうか
    Private Function CheckMutex() As Boolean
        ' Returns True when another instance already runs, and False when this process is the
        ' first. Only the first process goes on to restore saved notes.
        Dim createdNew As Boolean

        _mutex = New System.Threading.Mutex( _
            True, _
            My.Application.Info.AssemblyName, _
            createdNew)

        ' Mono keeps a named mutex inside its own process. Locks on a file, which every process
        ' sees, tell the same there: each note process locks the byte at its process id, and the
        ' whole file locks only when no other note process runs.
        If createdNew Then
            Try
                ' The whole-range Lock succeeds only if no other process holds a byte lock on the
                ' file; an IOException means another note process runs.
                _lockFile = New IO.FileStream(IO.Path.Combine(IO.Path.GetTempPath(), My.Application.Info.AssemblyName & ".lock"), IO.FileMode.OpenOrCreate, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite)
                _lockFile.Lock(0, Integer.MaxValue)
                _lockFile.Unlock(0, Integer.MaxValue)
            Catch ex As IO.IOException
                createdNew = False
            End Try
            ' The byte at this process id stays locked, so later processes fail the whole-range
            ' Lock above.
            _lockFile.Lock(Process.GetCurrentProcess().Id, 1)
        End If

        Return Not createdNew
    End Function

    'データファイルがある場合、子プロセスを生成
    Private Function FindDataFile() As Boolean
        ' Walks note*.xml files with Dir, which returns bare names, so the folder is prefixed.
        ' Until one loads with text, each file is tried as this process's own note, and files that
        ' fail are skipped. Once this note's path is set, each later file starts a child process
        ' with its quoted path as the argument. Returns whether a file was adopted.
        Dim bolExists As Boolean
        Dim strFileName As String
        Dim strDataFileFileName As String
        Dim strStartCommand As String

        bolExists = False
        strDataFileFileName = GetSaveDataFolder() & "note*.xml"
        strFileName = Dir(strDataFileFileName)

        Do While strFileName <> ""

            If objFusenData.GetDataFileFullPath = ("") Then
                '最初の親プロセスが自分の固有データファイルを検索
                If ReadMyDataFile(GetSaveDataFolder() & strFileName) = True Then
                    'データファイルが存在していたらtrue
                    bolExists = True
                    '自分の固有データファイルのパスを保存
                    objFusenData.SetDataFileFullPath(GetSaveDataFolder() & strFileName)
                End If
            Else
                'データファイルがなくなるまで子プロセスを生成
                strStartCommand = """" & Application.ExecutablePath & """ """ & GetSaveDataFolder() & strFileName & """"
                Shell(strStartCommand, AppWinStyle.NormalFocus)
            End If

            ' Dir with no argument continues the same listing; it returns an empty string when the
            ' files run out, which ends the loop.
            strFileName = Dir()
        Loop
        Return bolExists
    End Function

    'データファイルパス入りの起動パラメータがある場合、自身の固有データファイルの読み込み処理をさせる
    Private Function CheckArgument() As Boolean
        ' Argument 1 is the data file path given by a parent process or the reopen submenu. A
        ' missing file returns False. A file that exists but does not load with text is deleted,
        ' so an empty or damaged note is not offered again.
        Dim strFileName As String   '起動パラメータのファイル名
        Dim bolExists As Boolean

        bolExists = False

        strFileName = System.Environment.GetCommandLineArgs(1)
        If Dir(strFileName) <> "" Then
            If ReadMyDataFile(strFileName) = True Then
                '自分の固有データファイルが読み込めたらtrue
                bolExists = True
                '自分の固有データファイルのパスを保存
                objFusenData.SetDataFileFullPath(strFileName)
            Else
                'データファイルがおかしかったらファイル削除
                IO.File.Delete(strFileName)
                bolExists = False
            End If
        End If

        Return bolExists
    End Function

    ''' <summary>
    ''' A note counts as readable only if Load succeeds and Details is not empty, so an empty saved
    ''' note is treated the same as a bad one.
    ''' </summary>
    Private Function ReadMyDataFile(ByVal strFileFullPath As String) As Boolean
        '固有のXMLファイルを読み込む

        If objFusenData.Load(strFileFullPath) Then
            If objFusenData.GetData.Details.Length > 0 Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Copies the live text, window geometry and font into the note data, then writes the file.
    ''' Every settings change ends here, so the file always reflects the window as it is at that
    ''' moment.
    ''' </summary>
    Private Function SaveMyDataFile() As Boolean
        objFusenData.GetData.Details = TextBox1.Text
        objFusenData.GetData.Height = Me.Height
        objFusenData.GetData.Width = Me.Width
        objFusenData.GetData.X = Me.Location.X
        objFusenData.GetData.Y = Me.Location.Y
        objFusenData.GetData.FontSize = TextBox1.Font.Size()
        objFusenData.GetData.FontName = TextBox1.Font.Name

        Return objFusenData.Save("")

    End Function

    ''' <summary>
    ''' The current time is formatted in the same pattern as AlermTime, so a plain string compare
    ''' decides when the alarm is due. While AutoDeleteTime is set, no alarm runs.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim strNowDateTime As String

        strNowDateTime = DateTime.Now.ToString("yyyy年MM月dd日 HH時mm分")

        If objFusenData.GetData().AutoDeleteTime <> "" Then

        Else
            If objFusenData.GetData().AlermTime <> "" Then
                Call Timer1_Tick_Alerm(strNowDateTime)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fires when the minute string equals AlermTime and has not fired yet. Because the format is
    ''' fixed-width and zero-padded, string order matches time order, so "&gt;" detects a missed
    ''' alarm. Returns True only when this call itself fired.
    ''' </summary>
    Private Function Timer1_Tick_Alerm(ByVal strNowDateTime As String) As Boolean
        Dim bolRet As Boolean
        Dim i As Integer
        Dim intMax As Integer
        Dim bolTopMost As Boolean
        Dim intCheckScreenSaver As Integer


        bolRet = False

        '通知
        If strNowDateTime = objFusenData.GetData().AlermTime And strNowDateTime <> strLastAlermTime Then

            strLastAlermTime = strNowDateTime

            '前面表示保存
            bolTopMost = 最前面表示モードToolStripMenuItem.Checked

            ' The window is forced to the front for the alarm, and the previous TopMost setting is
            ' put back afterwards.
            ChangeTopMost(True)

            'スクリーンセイバー起動を防ぐ
            '起動してたら解除
            'すでに起動している場合も反応してほしいので。
            SystemParametersInfo(SPI_GETSCREENSAVERRUNNING, 0, intCheckScreenSaver, 0)
            ' A nonzero result means the screen saver is running. A Shift keystroke followed by a
            ' one-second wait dismisses it, both before and after the sound.
            If intCheckScreenSaver Then
                My.Computer.Keyboard.SendKeys("+")
                System.Threading.Thread.Sleep(1000) '1秒待機
            End If

            ' Type 1 speaks the text; 2 plays the chosen sound file; 3 plays chaim.mp3 and then
            ' speaks; 4 speaks the time and then the text; 5 speaks only the time. Speaking types
            ' do nothing without a voice (-1), and other values play nothing. Repeat scheduling
            ' and saving still run in every case.
            Select Case objFusenData.GetData().AlermTimeType
                Case 1
                    If objFusenData.GetData().AlermVoiceItemNumber <> -1 Then
                        objSpeak.Speak(TextBox1.Text, objFusenData.GetData().AlermVoiceItemNumber, objFusenData.GetData().AlermVoiceRate)
                    End If
                Case 2
                    Call objPlaySound.Play(objFusenData.GetData().AlermSoundFilepath, objFusenData.GetData().AlermSoundAilias)
                Case 3
                    If objFusenData.GetData().AlermVoiceItemNumber <> -1 Then
                        Call objPlaySound.Play(GetStartupPath() & "chaim.mp3", objFusenData.GetData().AlermSoundAilias)
                        objSpeak.Speak(TextBox1.Text, objFusenData.GetData().AlermVoiceItemNumber, objFusenData.GetData().AlermVoiceRate)
                    End If
                Case 4
                    If objFusenData.GetData().AlermVoiceItemNumber <> -1 Then
                        objSpeak.Speak(DateTime.Now.ToString("HH:mm") & vbCrLf & TextBox1.Text, objFusenData.GetData().AlermVoiceItemNumber, objFusenData.GetData().AlermVoiceRate)
                    End If
                Case 5
                    If objFusenData.GetData().AlermVoiceItemNumber <> -1 Then
                        objSpeak.Speak(DateTime.Now.ToString("HH:mm"), objFusenData.GetData().AlermVoiceItemNumber, objFusenData.GetData().AlermVoiceRate)
                    End If
            End Select

            '前面表示復帰
            ChangeTopMost(bolTopMost)

            ' Moves AlermTime on to the next repeat before saving, so a restart does not fire this
            ' alarm again.
            Timer1_Tick_RepeatSet()

            SaveMyDataFile()

            'スクリーンセイバー起動を防ぐ
            '起動してたら解除
            'すでに起動している場合も反応してほしいので。
            SystemParametersInfo(SPI_GETSCREENSAVERRUNNING, 0, intCheckScreenSaver, 0)
            If intCheckScreenSaver Then
                My.Computer.Keyboard.SendKeys("+")
                System.Threading.Thread.Sleep(1000) '1秒待機
            End If

            bolRet = True

        ElseIf strNowDateTime > objFusenData.GetData().AlermTime And objFusenData.GetData().AlermRepeat > 0 Then

            ' Catches up a missed alarm by stepping AlermTime forward, up to AlermRepeat+1 times;
            ' setting i to intMax ends the loop. Example: alarm 09:00, interval 15, 3 repeats, now
            ' 09:31. The steps give 09:15, then 09:30, then 09:45 with 0 repeats left, and 09:45
            ' is later than now, so the loop stops. Landing exactly on now fires the alarm at
            ' once.
            intMax = objFusenData.GetData().AlermRepeat
            For i = 0 To intMax
                Timer1_Tick_RepeatSet()
                If strNowDateTime < objFusenData.GetData().AlermTime Then
                    i = intMax
                End If
                If strNowDateTime = objFusenData.GetData().AlermTime Then
                    Timer1_Tick_Alerm(strNowDateTime)
                    i = intMax
                End If
            Next
        End If

        Return bolRet

    End Function

    ''' <summary>
    ''' Advances AlermTime by one repeat and uses one up. Type 0 adds AlermInterval minutes, for
    ''' example 09:00 plus 15 gives 09:15. Type 1 adds one day. Any other type leaves the time but
    ''' still decrements. A count at or below zero is clamped to 0 and the time is left as it is.
    ''' </summary>
    Private Sub Timer1_Tick_RepeatSet()
        Dim objDt As System.DateTime

        If objFusenData.GetData().AlermRepeat <= 0 Then
            objFusenData.GetData().AlermRepeat = 0
            Exit Sub
        Else
            objDt = DateTime.Parse(objFusenData.GetData().AlermTime)

            Select Case objFusenData.GetData().AlermTimeRepeatType
                Case 0
                    objFusenData.GetData().AlermTime = objDt.AddMinutes(objFusenData.GetData().AlermInterval).ToString("yyyy年MM月dd日 HH時mm分")
                Case 1
                    objFusenData.GetData().AlermTime = objDt.AddDays(1).ToString("yyyy年MM月dd日 HH時mm分")
            End Select
            objFusenData.GetData.AlermRepeat = objFusenData.GetData.AlermRepeat - 1
        End If

    End Sub


    'マウスボタンダウン
    Private Sub TextBox1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseDown
        ' Dragging applies only in read-only mode; in editing mode the mouse selects text instead.
        If TextBox1.ReadOnly = True Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                '現在のマウスポインタの座標を取得
                ptMousePoint.X = e.X
                ptMousePoint.Y = e.Y
            End If
        End If
    End Sub

    'マウス移動
    Private Sub TextBox1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseMove
        ' Moves the window by the cursor's offset from the grab point. For example, a grab at
        ' (10,10) with the cursor now at (25,12) shifts the window by (15,2). After the move, the
        ' grab point is back under the cursor.
        If TextBox1.ReadOnly = True Then
            If (e.Button = Windows.Forms.MouseButtons.Left) Then
                'マウスが動いた距離だけウィンドウを動かす
                SetDesktopLocation(Me.Left + (e.X - ptMousePoint.X), Me.Top + (e.Y - ptMousePoint.Y))
            End If
        End If

    End Sub

    '新規付箋の追加
    Private Sub メモの作成MToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles メモの作成MToolStripMenuItem.Click
        CreateNewStickyNote()

        Me.ContextMenuStrip_Main().Close()

    End Sub
    Private Sub 新規NToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新規NToolStripMenuItem.Click
        CreateNewStickyNote()
    End Sub

    '新規付箋の生成（共通）
    Private Sub CreateNewStickyNote()
        ' Counts every file in the data folder, not only note files, and refuses at 16 or more.
        ' The new process runs with no argument; because CheckMutex sees this instance, it skips
        ' restoring and starts as a blank note.
        Dim objDirInfo As IO.DirectoryInfo

        objDirInfo = New IO.DirectoryInfo(GetSaveDataFolder())
        If objDirInfo.GetFiles().Length >= 16 Then
            MsgBox("これ以上追加できません")
            Exit Sub
        End If

        Call Shell(Application.ExecutablePath, AppWinStyle.NormalFocus)
    End Sub

    'サブメニューから付箋を開く
    Private Sub ContextMenuStrip_Main_DropDownClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim strFileName As String
        Dim strStartCommand As String

        ' sender.Tag holds the menu item's index, which ReCreateToolStripMenuItem also used as the
        ' array slot for that note's path. A file that no longer exists is ignored.
        strFileName = Dir(aryAnotherNoteFilePath(sender.Tag()))
        If strFileName <> "" Then

            strStartCommand = """" & Application.ExecutablePath & """ """ & aryAnotherNoteFilePath(sender.Tag()) & """"
            Shell(strStartCommand, AppWinStyle.NormalFocus)

            System.Threading.Thread.Sleep(1000)

        End If

    End Sub

    'コンテキストメニューのポップアップオープン
    Private Sub ContextMenuStrip_Main_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip_Main.Opening
        ' The submenu and the startup check are rebuilt every time the menu opens, so they reflect
        ' notes closed by other processes and shortcut changes made elsewhere.
        Call ReCreateToolStripMenuItem()

        If SearchFile(System.Environment.GetFolderPath(Environment.SpecialFolder.Startup), My.Application.Info.AssemblyName & ".lnk") Then
            スタートアップへ登録ToolStripMenuItem.Checked = True
        Else
            スタートアップへ登録ToolStripMenuItem.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the reopen submenu with closed notes, that is, those with EnableFlg False, excluding
    ''' this note's own file. Each note appears as the first 10 characters of its text, with line
    ''' breaks and tabs removed; a note with no text gets no item.
    ''' </summary>
    Private Function ReCreateToolStripMenuItem() As Boolean
        Dim objDirInfo As IO.DirectoryInfo
        Dim i As Integer
        Dim fileTitle As String
        Dim fileDetails As String
        Dim objFusenData2 As StickyNoteClass
        Dim FileName As String
        Dim tsmiNew As ToolStripItem

        objDirInfo = New IO.DirectoryInfo(GetSaveDataFolder())
        If objDirInfo.GetFiles().Length > 0 Then
            ' ReDim n+1 gives n+2 slots, because path slots are indexed by menu position and
            ' listed notes start after the first two items.
            ReDim aryAnotherNoteFilePath(objDirInfo.GetFiles().Length() + 1)
        Else
            ReDim aryAnotherNoteFilePath(1)
        End If

        ' Removes the old note items from the end back to index 2, which keeps the first two
        ' items. Going backwards keeps the remaining indexes valid while items are disposed.
        For i = メモの作成MToolStripMenuItem.DropDownItems.Count - 1 To 2 Step -1
            tsmiNew = メモの作成MToolStripMenuItem.DropDownItems(i)
            RemoveHandler tsmiNew.Click, AddressOf ContextMenuStrip_Main_DropDownClick
            メモの作成MToolStripMenuItem.DropDownItems(i).Dispose()
        Next

        objFusenData2 = New StickyNoteClass
        For i = 0 To objDirInfo.GetFiles("*.xml", IO.SearchOption.AllDirectories).Length - 1
            FileName = objDirInfo.GetFiles("*.xml", IO.SearchOption.AllDirectories)(i).Name

            If FileName <> objFusenData.GetDataFileName Then
                If objFusenData2.Load(GetSaveDataFolder & FileName) = True Then
                    If objFusenData2.GetData().EnableFlg = False Then
                        fileTitle = objFusenData2.GetData.Details()
                        If objFusenData2.GetData.Details.Length > 0 Then
                            fileTitle = fileTitle.Replace(vbCrLf, "")
                            fileTitle = fileTitle.Replace(vbLf, "")
                            fileTitle = fileTitle.Replace(vbTab, "")
                        End If
                        If fileTitle.Length > 10 Then
                            fileDetails = fileTitle.Substring(0, 10)
                        Else
                            fileDetails = fileTitle
                        End If
                        If fileDetails.Length > 0 Then
                            tsmiNew = メモの作成MToolStripMenuItem.DropDown.Items.Add(fileDetails)
                            AddHandler tsmiNew.Click, AddressOf ContextMenuStrip_Main_DropDownClick
                            メモの作成MToolStripMenuItem.DropDownItems(メモの作成MToolStripMenuItem.DropDownItems.Count - 1).Tag = メモの作成MToolStripMenuItem.DropDownItems.Count - 1
                            aryAnotherNoteFilePath(メモの作成MToolStripMenuItem.DropDownItems.Count - 1) = GetSaveDataFolder() & FileName
                        End If
                    End If
                End If
            End If
        Next
        objFusenData2 = Nothing

        Return True

    End Function

    '読み上げるストリング
    Private Sub 読み上げるRToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 読み上げるRToolStripMenuItem.Click
        ' Resolves a voice on first use if none is set, and shows the error dialog if there is
        ' still none. An empty note is not spoken.
        Dim objError As Dialog_ReadingError

        If objFusenData.GetData().AlermVoiceItemNumber = -1 Then
            objFusenData.GetData().AlermVoiceItemNumber = objSpeak.GetVoiceItemNumber("411", 1)
        End If

        If objFusenData.GetData().AlermVoiceItemNumber = -1 Then
            objError = New Dialog_ReadingError
            objError.ShowDialog()
            Exit Sub
        End If

        If TextBox1.Text = "" Then
            Exit Sub
        End If

        objSpeak.Speak(TextBox1.Text, objFusenData.GetData().AlermVoiceItemNumber, objFusenData.GetData().AlermVoiceRate)
    End Sub

    'アラーム設定ダイアログの表示
    Private Sub アラーム設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles アラーム設定ToolStripMenuItem.Click
        ' The dialog edits a copy of the settings; they are copied back into objFusenData and
        ' saved only when the user presses OK.
        Dim objDialog As Dialog_Alerm

        objDialog = New Dialog_Alerm
        objDialog.SetData(objFusenData)

        If objDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            objDialog.GetData(objFusenData)
            Call SaveMyDataFile()
        End If
        objDialog.Dispose()

    End Sub

    '文字の大きさ
    Private Sub ToolStripMenuItem_FontSize96_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_FontSize96.Click
        ' FONTSIZE entries 0 to 3 must stay in the same order as the items in
        ' CheckedToolStripMenuItem_FontSize.
        ChangeFontSize(FONTSIZE(0))
    End Sub

    Private Sub ToolStripMenuItem_FontSize24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_FontSize24.Click
        ' Each menu item passes its FONTSIZE entry by index.
        ChangeFontSize(FONTSIZE(1))
    End Sub
    Private Sub ToolStripMenuItem_FontSize12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_FontSize12.Click
        ChangeFontSize(FONTSIZE(2))
    End Sub

    Private Sub ToolStripMenuItem_FontSize10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_FontSize10.Click
        ChangeFontSize(FONTSIZE(3))
    End Sub

    ''' <summary>
    ''' Replaces the font, keeping its name, at the new size. The matching menu item is checked by
    ''' its position in FONTSIZE, and a size not found there leaves the current checks unchanged.
    ''' </summary>
    Private Sub ChangeFontSize(ByVal size As Single)
        Activate()

        TextBox1.Font = New System.Drawing.Font(TextBox1.Font.Name, size)
        objFusenData.GetData.FontSize = size

        For i As Integer = 0 To FONTSIZE.Length - 1
            If size = FONTSIZE(i) Then
                CheckedToolStripMenuItem_FontSize(i)
            End If
        Next

        Call SaveMyDataFile()
    End Sub

    ''' <summary>
    ''' Unchecks all four items and then checks one. iCheckNumber must be between 0 and 3, or the
    ''' array index fails.
    ''' </summary>
    Private Sub CheckedToolStripMenuItem_FontSize(ByVal iCheckNumber As Integer)
        Dim apItem(3) As ToolStripMenuItem
        apItem(0) = ToolStripMenuItem_FontSize96
        apItem(1) = ToolStripMenuItem_FontSize24
        apItem(2) = ToolStripMenuItem_FontSize12
        apItem(3) = ToolStripMenuItem_FontSize10

        For i As Integer = 0 To apItem.Length - 1
            apItem(i).Checked = False
        Next

        apItem(iCheckNumber).Checked = True
    End Sub

    '色の変更
    Private Sub 緊急ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 緊急ToolStripMenuItem.Click
        ChangeTextBoxColor(4)
    End Sub
    Private Sub 重要ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 重要ToolStripMenuItem.Click
        ChangeTextBoxColor(3)
    End Sub
    Private Sub 普通ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 普通ToolStripMenuItem.Click
        ChangeTextBoxColor(2)
    End Sub
    Private Sub 低いToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 低いToolStripMenuItem.Click
        ChangeTextBoxColor(1)
    End Sub
    Private Sub 無視ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 無視ToolStripMenuItem.Click
        ChangeTextBoxColor(0)
    End Sub

    '色変更
    Private Sub ChangeTextBoxColor(ByVal num As Integer)
        ' Sets the menu check, the text colours and the form colour for an importance from 0 to 4,
        ' then stores the colours and the importance and saves. Any other value is treated as 2.
        Activate()

        緊急ToolStripMenuItem.Checked = False
        重要ToolStripMenuItem.Checked = False
        普通ToolStripMenuItem.Checked = False
        低いToolStripMenuItem.Checked = False
        無視ToolStripMenuItem.Checked = False

        With TextBox1
            Select Case num
                Case 0
                    無視ToolStripMenuItem.Checked = True
                Case 1
                    低いToolStripMenuItem.Checked = True
                Case 2
                    普通ToolStripMenuItem.Checked = True
                Case 3
                    重要ToolStripMenuItem.Checked = True
                Case 4
                    緊急ToolStripMenuItem.Checked = True
                Case Else
                    普通ToolStripMenuItem.Checked = True
                    num = 2
            End Select
        End With

        TextBox1.BackColor = TEXTBOXBACKCOLOR(num)
        TextBox1.ForeColor = TEXTBOXFORECOLOR(num)

        Me.BackColor = TextBox1.BackColor

        objFusenData.GetData.BackColor_ARGB = TEXTBOXBACKCOLOR(num).ToArgb()
        objFusenData.GetData.ForeColor_ARGB = TEXTBOXFORECOLOR(num).ToArgb()
        objFusenData.GetData.Importance = num

        SaveMyDataFile()
    End Sub

    '透明度
    Private Sub ToolStripMenuItem_Opacity0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Opacity0.Click
        ' Each menu item passes its opacity directly.
        ChangeOpacity(1.0)
    End Sub

    Private Sub ToolStripMenuItem_Opacity10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Opacity10.Click
        ChangeOpacity(0.9)
    End Sub

    Private Sub ToolStripMenuItem_Opacity20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Opacity20.Click
        ChangeOpacity(0.8)
    End Sub

    Private Sub ToolStripMenuItem_Opacity30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Opacity30.Click
        ChangeOpacity(0.7)
    End Sub

    Private Sub ToolStripMenuItem_Opacity40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Opacity40.Click
        ChangeOpacity(0.6)
    End Sub

    Private Sub ToolStripMenuItem_Opacity50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Opacity50.Click
        ChangeOpacity(0.5)
    End Sub

    Private Sub ToolStripMenuItem_Opacity60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Opacity60.Click
        ChangeOpacity(0.4)
    End Sub

    Private Sub ToolStripMenuItem_Opacity70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Opacity70.Click
        ChangeOpacity(0.3)
    End Sub

    Private Sub ToolStripMenuItem_Opacity80_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Opacity80.Click
        ChangeOpacity(0.2)
    End Sub

    Private Sub ToolStripMenuItem_Opacity90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Opacity90.Click
        ChangeOpacity(0.1)
    End Sub

    ''' <summary>
    ''' Checks the matching menu item by a tenths index. For example, 0.7 gives 7, which selects
    ''' item 10-7=3, ToolStripMenuItem_Opacity30; 1.0 selects item 0.
    ''' </summary>
    Private Sub ChangeOpacity(ByVal dOpacity As Double)
        Activate()

        Me.Opacity = dOpacity
        objFusenData.GetData.Opacity = dOpacity

        CheckedToolStripMenuItem_Opacity(dOpacity * 10)

        Me.Opacity = dOpacity

        SaveMyDataFile()
    End Sub

    ''' <summary>
    ''' Items are stored in the reverse order of iCheckNumber, so the index is Length-iCheckNumber.
    ''' Only values from 1 to 10 land inside the array.
    ''' </summary>
    Private Sub CheckedToolStripMenuItem_Opacity(ByVal iCheckNumber As Integer)
        Dim apItem(9) As ToolStripMenuItem
        apItem(0) = ToolStripMenuItem_Opacity0
        apItem(1) = ToolStripMenuItem_Opacity10
        apItem(2) = ToolStripMenuItem_Opacity20
        apItem(3) = ToolStripMenuItem_Opacity30
        apItem(4) = ToolStripMenuItem_Opacity40
        apItem(5) = ToolStripMenuItem_Opacity50
        apItem(6) = ToolStripMenuItem_Opacity60
        apItem(7) = ToolStripMenuItem_Opacity70
        apItem(8) = ToolStripMenuItem_Opacity80
        apItem(9) = ToolStripMenuItem_Opacity90

        For i As Integer = 0 To apItem.Length - 1
            apItem(i).Checked = False
        Next

        apItem(apItem.Length - iCheckNumber).Checked = True

    End Sub

    ''' <summary>
    ''' Toggles from the window's actual TopMost state, not from the menu check.
    ''' </summary>
    Private Sub 最前面表示モードToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 最前面表示モードToolStripMenuItem.Click
        Activate()

        If Me.TopMost = False Then
            ChangeTopMost(True)
        Else
            ChangeTopMost(False)
        End If
    End Sub

    ''' <summary>
    ''' The menu check follows the value, and the setting is saved. The alarm also uses this to
    ''' bring the note to the front for a moment.
    ''' </summary>
    Private Sub ChangeTopMost(ByVal style As Boolean)
        Me.TopMost = style

        最前面表示モードToolStripMenuItem.Checked = style
        objFusenData.GetData.TopMost = style

        SaveMyDataFile()
    End Sub

    ''' <summary>
    ''' Toggles a shortcut to this executable in the user's Startup folder. The check is flipped
    ''' first, then the shortcut is deleted, or it is created through the WScript.Shell COM object
    ''' with late binding.
    ''' </summary>
    Private Sub スタートアップへ登録ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles スタートアップへ登録ToolStripMenuItem.Click
        Dim strShortCutFilename As String
        Dim objShortCut As Object
        Dim objWS As Object

        If スタートアップへ登録ToolStripMenuItem.Checked Then
            スタートアップへ登録ToolStripMenuItem.Checked = False

            strShortCutFilename = System.Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & My.Application.Info.AssemblyName & ".lnk"

            IO.File.Delete(strShortCutFilename)


        Else

            スタートアップへ登録ToolStripMenuItem.Checked = True

            objWS = CreateObject("WScript.Shell")
            strShortCutFilename = System.Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & My.Application.Info.AssemblyName & ".lnk"

            objShortCut = objWS.CreateShortcut(strShortCutFilename)
            objShortCut.Description = "付箋ソフト"
            objShortCut.TargetPath = Application.StartupPath & "\" & My.Application.Info.AssemblyName & ".exe"
            objShortCut.Save()

        End If

        SaveMyDataFile()
    End Sub

    ''' <summary>
    ''' The dialog receives the data folder and this note's file name.
    ''' </summary>
    Private Sub ToolStripMenuItem_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_About.Click
        Dim objDialog As Form

        objDialog = New Dialog_about(GetSaveDataFolder(), objFusenData.GetDataFileName())
        objDialog.ShowDialog()

        SaveMyDataFile()
    End Sub

    '付箋をはがす（閉じる）
    Private Sub はがすXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles はがすXToolStripMenuItem.Click
        ' Closing goes through Form1_FormClosed, which keeps a note that has text and deletes an
        ' empty one.
        Me.Close()
    End Sub

    '付箋を削除する
    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click
        ' Any non-empty DeleteTime makes Form1_FormClosed delete the file instead of saving it.
        objFusenData.GetData().DeleteTime = String.Format("{0:yyyyMMddHHmmssffff}", Now)
        Me.Close()
    End Sub

    'コンテキストメニュー 01
    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        ' The edit context menu is attached only in editing mode, so these commands act on
        ' editable text.
        TextBox1.Undo()
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        TextBox1.Cut()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        TextBox1.Copy()
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        TextBox1.Paste()
    End Sub

    Private Sub EditEndToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditEndToolStripMenuItem.Click
        ReadOnlyTextBox1(True)
    End Sub

End Class
