<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_Alerm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.OK_Button = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.Label_声の出演 = New System.Windows.Forms.Label
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label_VoiceAct = New System.Windows.Forms.Label
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.TextBoxAlermSoundFilePath = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.RepeatInterval_NumericUpDown_Label2 = New System.Windows.Forms.Label
        Me.RadioButton_Repeat2 = New System.Windows.Forms.RadioButton
        Me.RepeatInterval_NumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.Repeat_NumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.RadioButton_Repeat1 = New System.Windows.Forms.RadioButton
        Me.DateTimePickerAlermTime = New System.Windows.Forms.DateTimePicker
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.RepeatInterval_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repeat_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(331, 310)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "キャンセル"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton6)
        Me.GroupBox2.Controls.Add(Me.RadioButton5)
        Me.GroupBox2.Controls.Add(Me.RadioButton4)
        Me.GroupBox2.Controls.Add(Me.Label_声の出演)
        Me.GroupBox2.Controls.Add(Me.RadioButton3)
        Me.GroupBox2.Controls.Add(Me.RadioButton1)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.Label_VoiceAct)
        Me.GroupBox2.Controls.Add(Me.RadioButton2)
        Me.GroupBox2.Controls.Add(Me.TextBoxAlermSoundFilePath)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(465, 181)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "アラーム動作"
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(6, 105)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(68, 16)
        Me.RadioButton6.TabIndex = 7
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "時刻のみ"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(6, 83)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(104, 16)
        Me.RadioButton5.TabIndex = 6
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "時刻＋読み上げ"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(6, 61)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(116, 16)
        Me.RadioButton4.TabIndex = 5
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "チャイム＋読み上げ"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'Label_声の出演
        '
        Me.Label_声の出演.AutoSize = True
        Me.Label_声の出演.Location = New System.Drawing.Point(117, 44)
        Me.Label_声の出演.Name = "Label_声の出演"
        Me.Label_声の出演.Size = New System.Drawing.Size(53, 12)
        Me.Label_声の出演.TabIndex = 12
        Me.Label_声の出演.Text = "声の出演:"
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(6, 127)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(105, 16)
        Me.RadioButton3.TabIndex = 8
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "音声ファイル再生"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(6, 18)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(79, 16)
        Me.RadioButton1.TabIndex = 3
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "アラームなし"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(383, 146)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "参照..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label_VoiceAct
        '
        Me.Label_VoiceAct.AutoSize = True
        Me.Label_VoiceAct.Location = New System.Drawing.Point(176, 44)
        Me.Label_VoiceAct.Name = "Label_VoiceAct"
        Me.Label_VoiceAct.Size = New System.Drawing.Size(83, 12)
        Me.Label_VoiceAct.TabIndex = 13
        Me.Label_VoiceAct.Text = "Label_VoiceAct"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(6, 40)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(77, 16)
        Me.RadioButton2.TabIndex = 4
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "読み上げる"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'TextBoxAlermSoundFilePath
        '
        Me.TextBoxAlermSoundFilePath.Location = New System.Drawing.Point(23, 148)
        Me.TextBoxAlermSoundFilePath.Name = "TextBoxAlermSoundFilePath"
        Me.TextBoxAlermSoundFilePath.ReadOnly = True
        Me.TextBoxAlermSoundFilePath.Size = New System.Drawing.Size(354, 19)
        Me.TextBoxAlermSoundFilePath.TabIndex = 9
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.DateTimePickerAlermTime)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 199)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(217, 136)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "アラーム設定時間"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.RepeatInterval_NumericUpDown_Label2)
        Me.GroupBox3.Controls.Add(Me.RadioButton_Repeat2)
        Me.GroupBox3.Controls.Add(Me.RepeatInterval_NumericUpDown)
        Me.GroupBox3.Controls.Add(Me.Repeat_NumericUpDown)
        Me.GroupBox3.Controls.Add(Me.RadioButton_Repeat1)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 41)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(200, 88)
        Me.GroupBox3.TabIndex = 18
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "繰返指定"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "繰返回数"
        '
        'RepeatInterval_NumericUpDown_Label2
        '
        Me.RepeatInterval_NumericUpDown_Label2.AutoSize = True
        Me.RepeatInterval_NumericUpDown_Label2.Location = New System.Drawing.Point(149, 50)
        Me.RepeatInterval_NumericUpDown_Label2.Name = "RepeatInterval_NumericUpDown_Label2"
        Me.RepeatInterval_NumericUpDown_Label2.Size = New System.Drawing.Size(41, 12)
        Me.RepeatInterval_NumericUpDown_Label2.TabIndex = 14
        Me.RepeatInterval_NumericUpDown_Label2.Text = "分間隔"
        '
        'RadioButton_Repeat2
        '
        Me.RadioButton_Repeat2.AutoSize = True
        Me.RadioButton_Repeat2.Location = New System.Drawing.Point(17, 65)
        Me.RadioButton_Repeat2.Name = "RadioButton_Repeat2"
        Me.RadioButton_Repeat2.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton_Repeat2.TabIndex = 17
        Me.RadioButton_Repeat2.TabStop = True
        Me.RadioButton_Repeat2.Text = "毎日"
        Me.RadioButton_Repeat2.UseVisualStyleBackColor = True
        '
        'RepeatInterval_NumericUpDown
        '
        Me.RepeatInterval_NumericUpDown.Location = New System.Drawing.Point(94, 43)
        Me.RepeatInterval_NumericUpDown.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.RepeatInterval_NumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RepeatInterval_NumericUpDown.Name = "RepeatInterval_NumericUpDown"
        Me.RepeatInterval_NumericUpDown.Size = New System.Drawing.Size(49, 19)
        Me.RepeatInterval_NumericUpDown.TabIndex = 15
        Me.RepeatInterval_NumericUpDown.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Repeat_NumericUpDown
        '
        Me.Repeat_NumericUpDown.Location = New System.Drawing.Point(65, 18)
        Me.Repeat_NumericUpDown.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.Repeat_NumericUpDown.Name = "Repeat_NumericUpDown"
        Me.Repeat_NumericUpDown.Size = New System.Drawing.Size(49, 19)
        Me.Repeat_NumericUpDown.TabIndex = 12
        '
        'RadioButton_Repeat1
        '
        Me.RadioButton_Repeat1.AutoSize = True
        Me.RadioButton_Repeat1.Location = New System.Drawing.Point(17, 46)
        Me.RadioButton_Repeat1.Name = "RadioButton_Repeat1"
        Me.RadioButton_Repeat1.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton_Repeat1.TabIndex = 16
        Me.RadioButton_Repeat1.TabStop = True
        Me.RadioButton_Repeat1.Text = "時間指定"
        Me.RadioButton_Repeat1.UseVisualStyleBackColor = True
        '
        'DateTimePickerAlermTime
        '
        Me.DateTimePickerAlermTime.CustomFormat = "yyyy年MM月dd日 HH時mm分"
        Me.DateTimePickerAlermTime.Location = New System.Drawing.Point(6, 16)
        Me.DateTimePickerAlermTime.Name = "DateTimePickerAlermTime"
        Me.DateTimePickerAlermTime.Size = New System.Drawing.Size(200, 19)
        Me.DateTimePickerAlermTime.TabIndex = 11
        '
        'Dialog_Alerm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(488, 349)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog_Alerm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "アラーム機能"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.RepeatInterval_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repeat_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_声の出演 As System.Windows.Forms.Label
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label_VoiceAct As System.Windows.Forms.Label
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxAlermSoundFilePath As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DateTimePickerAlermTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Repeat_NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents RepeatInterval_NumericUpDown_Label2 As System.Windows.Forms.Label
    Friend WithEvents RepeatInterval_NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadioButton_Repeat1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Repeat2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox

End Class
