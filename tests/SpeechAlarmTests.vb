''' <summary>
''' Reading aloud, the alarm dialog and the alarm itself.
''' </summary>
Public Class SpeechAlarmTests

    ''' <summary>
    ''' Alarm times are stored with minute precision in this format. Tests build the expected value
    ''' with the same format, so a minute that passes between firing and asserting makes the
    ''' comparison fail.
    ''' </summary>
    Const TIMEFORMAT As String = "yyyy年MM月dd日 HH時mm分"

    ''' <summary>
    ''' espeak-ng lists its voices, all or all but Japanese; what it is asked to say is kept
    ''' beside it.
    ''' </summary>
    Sub ShimEspeak(ByVal bolJapanese As Boolean)
        ' "$0" is the shim's own path. Asked for --voices, the shim hands over to the real
        ' espeak-ng, and without Japanese it drops every line containing " ja ". Any other call
        ' writes its arguments on the first line of "$0.said" and then appends whatever came on
        ' stdin.
        Shim("espeak-ng", "if [ ""$1"" = --voices ]; then /usr/bin/espeak-ng --voices" & If(bolJapanese, "", " | grep -v ' ja '") &
             "; else echo ""$*"" > ""$0.said""; cat >> ""$0.said""; fi")
    End Sub

    Function Said(ByVal strProgram As String) As String
        ' This only finds the shim's record if the shim was placed in the bin folder under Home.
        Dim strFile As String = IO.Path.Combine(Home, "bin", strProgram & ".said")
        WaitFor(Function() IO.File.Exists(strFile), 5)
        ' An empty result means the program was never started within the wait. TrimEnd drops the
        ' newline that echo and cat leave at the end.
        Return If(IO.File.Exists(strFile), IO.File.ReadAllText(strFile).TrimEnd(), "")
    End Function

    ''' <summary>
    ''' The alarm minute must not pass while a test sets and fires it.
    ''' </summary>
    Sub AwayFromMinuteEnd()
        ' Waits while the clock is in the last ten seconds of a minute. For example, at 12:00:55
        ' it waits until 12:01:00, which leaves at least ten seconds before the minute turns.
        WaitFor(Function() Now.Second < 50, 15)
    End Sub

    <Fact>
    Public Sub ReadAloud_SpeaksTheTextWithTheJapaneseVoice_OnlyWhenThereIsText()
        OnUiThread(
            Sub()
                NewDataFolder()
                ShimEspeak(True)
                Dim objForm As Form1 = OpenNote()
                ' An empty note starts with read-aloud disabled; the menu item is used only after
                ' text is committed with edit-end.
                Assert.False(objForm.読み上げるRToolStripMenuItem.Enabled)

                objForm.TextBox1.Text = "こんにちは"
                objForm.EditEndToolStripMenuItem.PerformClick()
                objForm.読み上げるRToolStripMenuItem.PerformClick()

                ' The first line holds the arguments the form passes (speed 175, voice jpx/ja,
                ' text on stdin) and the second line holds the text itself.
                Assert.Equal("-s 175 -v jpx/ja --stdin" & vbLf & "こんにちは", Said("espeak-ng"))
                objForm.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub NoJapaneseVoice_ReadAloudShowsTheErrorDialog_AlarmOffersNoSpeech()
        OnUiThread(
            Sub()
                NewDataFolder()
                ShimEspeak(False)
                Dim objForm As Form1 = OpenNote()
                objForm.TextBox1.Text = "こんにちは"
                objForm.EditEndToolStripMenuItem.PerformClick()
                Dim strDialog As String = ""
                Dim bolSpeech() As Boolean = {}

                ' The handler must be registered before the click, because the click opens the
                ' dialog.
                OnDialog(Sub(objDialog) strDialog = objDialog.GetType().Name)
                objForm.読み上げるRToolStripMenuItem.PerformClick()
                ' Only RadioButton3 is expected to stay enabled. In the settings test,
                ' RadioButton3 is stored as alarm type 2 along with a sound file path.
                OnDialog(Sub(objDialog As Dialog_Alerm) bolSpeech = {objDialog.RadioButton2.Enabled, objDialog.RadioButton3.Enabled,
                    objDialog.RadioButton4.Enabled, objDialog.RadioButton5.Enabled, objDialog.RadioButton6.Enabled})
                objForm.アラーム設定ToolStripMenuItem.PerformClick()

                Assert.Equal("Dialog_ReadingError", strDialog)
                ' The error dialog replaces speaking, so espeak-ng is never called for text and
                ' the record stays absent.
                Assert.Equal("", Said("espeak-ng"))
                Assert.Equal({False, True, False, False, False}, bolSpeech)
                objForm.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub AlarmSettings_OkWritesThemIntoTheNote_CancelChangesNothing()
        OnUiThread(
            Sub()
                NewDataFolder()
                ShimEspeak(True)
                Dim objForm As Form1 = OpenNote()
                Dim strVoice As String = ""

                OnDialog(
                    Sub(objDialog As Dialog_Alerm)
                        ' The label shows "Japanese" because the shim lists the real Japanese
                        ' voice.
                        strVoice = objDialog.Label_VoiceAct.Text
                        objDialog.DateTimePickerAlermTime.Value = New DateTime(2027, 1, 2, 3, 4, 0)
                        objDialog.RadioButton3.Checked = True
                        objDialog.TextBoxAlermSoundFilePath.Text = "/tmp/bell.mp3"
                        objDialog.Repeat_NumericUpDown.Value = 3
                        ' The expected interval of 1440 is 24 × 60 minutes. The interval is in
                        ' minutes, as the firing test shows when interval 10 moves the time by
                        ' AddMinutes(10).
                        objDialog.RadioButton_Repeat2.Checked = True
                        objDialog.OK_Button.PerformClick()
                    End Sub)
                objForm.アラーム設定ToolStripMenuItem.PerformClick()
                OnDialog(
                    Sub(objDialog As Dialog_Alerm)
                        ' Changing a choice and then cancelling must leave the note exactly as the
                        ' first dialog's OK wrote it, which is checked once after both dialogs.
                        objDialog.RadioButton1.Checked = True
                        objDialog.Cancel_Button.PerformClick()
                    End Sub)
                objForm.アラーム設定ToolStripMenuItem.PerformClick()

                Assert.Equal("Japanese", strVoice)
                With ReadNote(NoteFile(objForm))
                    Assert.Equal("2027年01月02日 03時04分|2|/tmp/bell.mp3|3|1440|1",
                                 String.Join("|", .AlermTime, .AlermTimeType, .AlermSoundFilepath, .AlermRepeat, .AlermInterval, .AlermTimeRepeatType))
                End With
                objForm.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub AlarmFires_ChimeAndSpeech_ThenSavesTheNextRepeat()
        OnUiThread(
            Sub()
                NewDataFolder()
                ShimEspeak(True)
                Shim("play", "echo ""$*"" > ""$0.said""")
                Dim objForm As Form1 = OpenNote()
                objForm.TextBox1.Text = "起きて"
                AwayFromMinuteEnd()
                With Note(objForm).GetData
                    ' The alarm is due this minute. Type 3 is expected to give both the chime and
                    ' speech, with 2 repeats 10 minutes apart.
                    .AlermTime = Now.ToString(TIMEFORMAT) : .AlermTimeType = 3 : .AlermRepeat = 2 : .AlermInterval = 10
                End With

                ' The timer's tick handler is invoked directly, so the test does not wait for the
                ' real interval.
                Raise(objForm.Timer1, "OnTick", EventArgs.Empty)

                Assert.Equal("-q " & GetStartupPath() & "chaim.mp3", Said("play"))
                Assert.EndsWith(vbLf & "起きて", Said("espeak-ng"))
                Assert.False(objForm.TopMost)
                With ReadNote(NoteFile(objForm))
                    ' After firing, the saved alarm moves on by one interval and the repeat count
                    ' drops from 2 to 1.
                    Assert.Equal(Now.AddMinutes(10).ToString(TIMEFORMAT) & "|1", .AlermTime & "|" & .AlermRepeat)
                End With
                objForm.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub MissedAlarm_CatchesUpByInterval_FiresOnTheDailyRepeat_StaysWithNoneLeft()
        OnUiThread(
            Sub()
                NewDataFolder()
                ShimEspeak(True)
                Dim objForm As Form1 = OpenNote()
                objForm.TextBox1.Text = "毎日"
                AwayFromMinuteEnd()
                Dim objData As StickyNoteData = Note(objForm).GetData

                ' Missed by 25 minutes with a 10-minute interval: catching up steps -25 → -15 → -5
                ' → +5. That is three steps, so the repeats fall from 5 to 2.
                objData.AlermTime = Now.AddMinutes(-25).ToString(TIMEFORMAT) : objData.AlermRepeat = 5 : objData.AlermInterval = 10
                Raise(objForm.Timer1, "OnTick", EventArgs.Empty)
                Assert.Equal(Now.AddMinutes(5).ToString(TIMEFORMAT) & "|2", objData.AlermTime & "|" & objData.AlermRepeat)

                ' With no repeats left, a missed alarm is neither moved nor fired.
                objData.AlermTime = Now.AddMinutes(-5).ToString(TIMEFORMAT) : objData.AlermRepeat = 0
                Raise(objForm.Timer1, "OnTick", EventArgs.Empty)
                Assert.Equal(Now.AddMinutes(-5).ToString(TIMEFORMAT) & "|0", objData.AlermTime & "|" & objData.AlermRepeat)

                ' Missed by a day with repeat type 1: the alarm lands on today's same minute,
                ' which is now, so it fires and uses the last repeat (1 to 0).
                objData.AlermTime = Now.AddDays(-1).ToString(TIMEFORMAT) : objData.AlermRepeat = 1
                objData.AlermTimeRepeatType = 1 : objData.AlermTimeType = 1
                Raise(objForm.Timer1, "OnTick", EventArgs.Empty)
                Assert.Equal(Now.ToString(TIMEFORMAT) & "|0", objData.AlermTime & "|" & objData.AlermRepeat)
                Assert.EndsWith(vbLf & "毎日", Said("espeak-ng"))
                objForm.Close()
            End Sub)
    End Sub

End Class
