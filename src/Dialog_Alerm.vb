''' <summary>
''' Lets the user edit a sticky note's alarm settings: the time, one of six time types, a sound
''' file, the repeat count and the repeat interval. Values move through the public fields. SetData
''' copies them from a StickyNoteClass, Load shows them in the controls, OK reads the controls back
''' into the fields, and GetData writes the fields back to the note. SetData must therefore run
''' before the dialog is shown, and GetData is only worth calling after OK. Cancel leaves the fields
''' as SetData left them. A SpeakClass lookup decides whether the voice-related time types can be
''' chosen.
''' </summary>
Public Class Dialog_Alerm

    ''' <summary>
    ''' Holds the picker's Text, so after OK it follows the custom format set in Load.
    ''' </summary>
    Public AlermTime As String = ""
    ''' <summary>
    ''' Index 0 to 5 of the checked time radio button, RadioButton1 to RadioButton6.
    ''' </summary>
    Public AlermTimeType As Integer = 0
    Public AlermTimeRepeatType As Integer = 0

    Public AlermSoundFilePath As String = ""
    Public AlermVoiceItemNumber As Integer = 0

    ''' <summary>
    ''' A repeat count of 0 or less hides every interval control.
    ''' </summary>
    Public AlermRepeat As Integer = 0
    Public AlermInterval As Integer = 0

    ''' <summary>
    ''' Fills the fields from the note. It must be called before the dialog is shown, because Load
    ''' reads these fields to set up the controls.
    ''' </summary>
    Public Sub SetData(ByVal inputData As StickyNoteClass)

        AlermTime = inputData.GetData.AlermTime
        AlermTimeType = inputData.GetData.AlermTimeType

        AlermSoundFilePath = inputData.GetData.AlermSoundFilepath
        AlermVoiceItemNumber = inputData.GetData.AlermVoiceItemNumber

        AlermRepeat = inputData.GetData.AlermRepeat
        AlermInterval = inputData.GetData.AlermInterval

        AlermTimeRepeatType = inputData.GetData.AlermTimeRepeatType

    End Sub

    ''' <summary>
    ''' Writes every field back into the note. AlermVoiceItemNumber is written back as well,
    ''' although this dialog never changes it.
    ''' </summary>
    Public Sub GetData(ByRef outputData As StickyNoteClass)

        outputData.GetData.AlermTime = AlermTime
        outputData.GetData.AlermTimeType = AlermTimeType

        outputData.GetData.AlermSoundFilepath = AlermSoundFilePath
        outputData.GetData.AlermVoiceItemNumber = AlermVoiceItemNumber

        outputData.GetData.AlermRepeat = AlermRepeat
        outputData.GetData.AlermInterval = AlermInterval

        outputData.GetData.AlermTimeRepeatType = AlermTimeRepeatType

    End Sub


    ''' <summary>
    ''' Copies the controls into the fields. If no time radio button is checked, AlermTimeType keeps
    ''' its earlier value.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DialogResult = Windows.Forms.DialogResult.OK

        AlermTime = DateTimePickerAlermTime.Text

        If RadioButton1.Checked = True Then
            AlermTimeType = 0
        ElseIf RadioButton2.Checked = True Then
            AlermTimeType = 1
        ElseIf RadioButton3.Checked = True Then
            AlermTimeType = 2
        ElseIf RadioButton4.Checked = True Then
            AlermTimeType = 3
        ElseIf RadioButton5.Checked = True Then
            AlermTimeType = 4
        ElseIf RadioButton6.Checked = True Then
            AlermTimeType = 5

        End If


        AlermSoundFilePath = TextBoxAlermSoundFilePath.Text

        ' The control's Decimal Value is narrowed to Integer here.
        AlermRepeat = Repeat_NumericUpDown.Value


        ' Repeat1 takes the interval from the control. Repeat2 stores the fixed value 1440
        ' instead. If neither is checked, the earlier interval stays.
        If RadioButton_Repeat1.Checked = True Then
            AlermInterval = RepeatInterval_NumericUpDown.Value
        ElseIf RadioButton_Repeat2.Checked = True Then
            AlermInterval = 1440
        End If


        If RadioButton_Repeat1.Checked = True Then
            AlermTimeRepeatType = 0
        ElseIf RadioButton_Repeat2.Checked = True Then
            AlermTimeRepeatType = 1
        End If


        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Order matters. The time button is checked before the voice test, so that test can move a
    ''' disabled choice back to type 0.
    ''' </summary>
    Private Sub Dialog_Alerm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DateTimePickerAlermTime.Format = DateTimePickerFormat.Custom
        ' The picker shows this pattern, and its Text later feeds AlermTime.
        DateTimePickerAlermTime.CustomFormat = "yyyy年MM月dd日 HH時mm分"

        Select Case AlermTimeType
            Case 0
                RadioButton1.Checked = True
            Case 1
                RadioButton2.Checked = True
            Case 2
                RadioButton3.Checked = True
            Case 3
                RadioButton4.Checked = True
            Case 4
                RadioButton5.Checked = True
            Case 5
                RadioButton6.Checked = True
        End Select

        DateTimePickerAlermTime.Text = AlermTime

        Dim objSpeak As New SpeakClass
        ' GetVoiceName is called twice with the same index. An empty name means no voice is
        ' available for this item.
        If objSpeak.GetVoiceName(AlermVoiceItemNumber) <> "" Then
            Label_VoiceAct.Text = objSpeak.GetVoiceName(AlermVoiceItemNumber)
        Else

            Label_声の出演.Visible = False
            Label_VoiceAct.Visible = False

            ' Only a checked RadioButton2 falls back to RadioButton1 and type 0. RadioButton4 to
            ' RadioButton6 are disabled but keep any check they have.
            RadioButton2.Enabled = False
            If RadioButton2.Checked = True Then
                RadioButton1.Checked = True
                AlermTimeType = 0
            End If
            RadioButton4.Enabled = False
            RadioButton5.Enabled = False
            RadioButton6.Enabled = False

        End If

        TextBoxAlermSoundFilePath.Text = AlermSoundFilePath


        ' Setting NumericUpDown.Value outside Minimum..Maximum throws ArgumentOutOfRangeException,
        ' so out-of-range stored counts use Minimum instead. For example, a stored 500 with
        ' Maximum 99 shows Minimum.
        If (Repeat_NumericUpDown.Minimum <= AlermRepeat) And (Repeat_NumericUpDown.Maximum >= AlermRepeat) Then
            Repeat_NumericUpDown.Value = AlermRepeat
        Else
            Repeat_NumericUpDown.Value = Repeat_NumericUpDown.Minimum
        End If

        ' ValueChanged does not fire when the clamped value equals the control's current value, so
        ' the hidden state for a zero count is set here directly.
        If Repeat_NumericUpDown.Value <= 0 Then
            RepeatInterval_NumericUpDown.Visible = False
            RepeatInterval_NumericUpDown_Label2.Visible = False

            RadioButton_Repeat1.Visible = False
            RadioButton_Repeat2.Visible = False

        End If


        ' The interval is clamped in the same way. A stored 1440 that is above Maximum is shown as
        ' Minimum, while RadioButton_Repeat2 below still restores the fixed choice.
        If (RepeatInterval_NumericUpDown.Minimum <= AlermInterval) And (RepeatInterval_NumericUpDown.Maximum >= AlermInterval) Then
            RepeatInterval_NumericUpDown.Value = AlermInterval
        Else
            RepeatInterval_NumericUpDown.Value = RepeatInterval_NumericUpDown.Minimum
        End If


        ' Any other value leaves both repeat-type buttons as the designer set them.
        Select Case AlermTimeRepeatType
            Case 0
                RadioButton_Repeat1.Checked = True
            Case 1
                RadioButton_Repeat2.Checked = True
        End Select

    End Sub

    ''' <summary>
    ''' Lets the user browse for the sound file, starting in the folder of the current path, or in
    ''' the executable's folder when the box is empty.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim objFileSelect As New OpenFileDialog
        objFileSelect.FileName = ""
        If TextBoxAlermSoundFilePath.Text <> "" Then

            objFileSelect.InitialDirectory = System.IO.Path.GetDirectoryName(TextBoxAlermSoundFilePath.Text)

        Else


            objFileSelect.InitialDirectory = System.IO.Path.GetDirectoryName(Application.ExecutablePath)


        End If
        objFileSelect.Filter = "音声ファイル(*.mp3;*.wma)|*.mp3;*.wma|すべてのファイル(*.*)|*.*"
        objFileSelect.FilterIndex = 1
        objFileSelect.Title = "音声ファイルを選択してください"
        objFileSelect.RestoreDirectory = True
        objFileSelect.CheckFileExists = True
        objFileSelect.CheckPathExists = True
        ' Only a confirmed choice replaces the text box, so a cancel keeps the old path.
        If objFileSelect.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then

            TextBoxAlermSoundFilePath.Text = objFileSelect.FileName

        End If

    End Sub

    ''' <summary>
    ''' GroupBox1 is enabled by every time type except RadioButton1.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        GroupBox1.Enabled = False
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        GroupBox1.Enabled = True
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        GroupBox1.Enabled = True
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        GroupBox1.Enabled = True
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        GroupBox1.Enabled = True
    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        GroupBox1.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows the interval controls only while the repeat count is above zero. This mirrors the
    ''' check made in Load.
    ''' </summary>
    Private Sub Repeat_NumericUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Repeat_NumericUpDown.ValueChanged
        If Repeat_NumericUpDown.Value <= 0 Then
            RepeatInterval_NumericUpDown.Visible = False
            RepeatInterval_NumericUpDown_Label2.Visible = False

            RadioButton_Repeat1.Visible = False
            RadioButton_Repeat2.Visible = False

        Else
            RepeatInterval_NumericUpDown.Visible = True
            RepeatInterval_NumericUpDown_Label2.Visible = True

            RadioButton_Repeat1.Visible = True
            RadioButton_Repeat2.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' The interval control can be edited only when Repeat1 is chosen, because Repeat2 makes OK
    ''' store the fixed interval.
    ''' </summary>
    Private Sub RadioButton_Repeat1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Repeat1.CheckedChanged
        RepeatInterval_NumericUpDown.Enabled = True
        RepeatInterval_NumericUpDown_Label2.Enabled = True
    End Sub

    Private Sub RadioButton_Repeat2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Repeat2.CheckedChanged
        RepeatInterval_NumericUpDown.Enabled = False
        RepeatInterval_NumericUpDown_Label2.Enabled = False
    End Sub

End Class
