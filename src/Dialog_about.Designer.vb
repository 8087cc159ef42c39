<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_about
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label_SoftName = New System.Windows.Forms.Label()
        Me.Label_VersionNumber = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label_VersionTitle = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label_DataFolder = New System.Windows.Forms.Label()
        Me.TextBox_DataFolder = New System.Windows.Forms.TextBox()
        Me.Label_DataFileName = New System.Windows.Forms.Label()
        Me.TextBox_DataFileName = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(331, 151)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        Me.OK_Button.Visible = False
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "閉じる"
        '
        'Label_SoftName
        '
        Me.Label_SoftName.AutoSize = True
        Me.Label_SoftName.Font = New System.Drawing.Font("MS UI Gothic", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_SoftName.ForeColor = System.Drawing.Color.SlateBlue
        Me.Label_SoftName.Location = New System.Drawing.Point(6, 15)
        Me.Label_SoftName.Name = "Label_SoftName"
        Me.Label_SoftName.Size = New System.Drawing.Size(131, 27)
        Me.Label_SoftName.TabIndex = 1
        Me.Label_SoftName.Text = "Soft Name"
        '
        'Label_VersionNumber
        '
        Me.Label_VersionNumber.AutoSize = True
        Me.Label_VersionNumber.Location = New System.Drawing.Point(228, 28)
        Me.Label_VersionNumber.Name = "Label_VersionNumber"
        Me.Label_VersionNumber.Size = New System.Drawing.Size(83, 12)
        Me.Label_VersionNumber.TabIndex = 2
        Me.Label_VersionNumber.Text = "VersionNumber"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(28, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "本ソフトはフリーウェアです"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label_VersionTitle)
        Me.GroupBox1.Controls.Add(Me.LinkLabel1)
        Me.GroupBox1.Controls.Add(Me.Label_VersionNumber)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label_SoftName)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(463, 73)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'Label_VersionTitle
        '
        Me.Label_VersionTitle.AutoSize = True
        Me.Label_VersionTitle.Location = New System.Drawing.Point(183, 28)
        Me.Label_VersionTitle.Name = "Label_VersionTitle"
        Me.Label_VersionTitle.Size = New System.Drawing.Size(44, 12)
        Me.Label_VersionTitle.TabIndex = 8
        Me.Label_VersionTitle.Text = "Version"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(244, 51)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(148, 12)
        Me.LinkLabel1.TabIndex = 7
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "http://downloads.example/"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(156, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "最新版はこちら..."
        '
        'Label_DataFolder
        '
        Me.Label_DataFolder.AutoSize = True
        Me.Label_DataFolder.Location = New System.Drawing.Point(21, 88)
        Me.Label_DataFolder.Name = "Label_DataFolder"
        Me.Label_DataFolder.Size = New System.Drawing.Size(92, 12)
        Me.Label_DataFolder.TabIndex = 6
        Me.Label_DataFolder.Text = "データ保存フォルダ"
        '
        'TextBox_DataFolder
        '
        Me.TextBox_DataFolder.Location = New System.Drawing.Point(42, 103)
        Me.TextBox_DataFolder.Multiline = True
        Me.TextBox_DataFolder.Name = "TextBox_DataFolder"
        Me.TextBox_DataFolder.ReadOnly = True
        Me.TextBox_DataFolder.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.TextBox_DataFolder.Size = New System.Drawing.Size(432, 28)
        Me.TextBox_DataFolder.TabIndex = 8
        Me.TextBox_DataFolder.Text = "TextBox_DataFolder"
        '
        'Label_DataFileName
        '
        Me.Label_DataFileName.AutoSize = True
        Me.Label_DataFileName.Location = New System.Drawing.Point(21, 134)
        Me.Label_DataFileName.Name = "Label_DataFileName"
        Me.Label_DataFileName.Size = New System.Drawing.Size(79, 12)
        Me.Label_DataFileName.TabIndex = 9
        Me.Label_DataFileName.Text = "データファイル名"
        '
        'TextBox_DataFileName
        '
        Me.TextBox_DataFileName.Location = New System.Drawing.Point(42, 147)
        Me.TextBox_DataFileName.Multiline = True
        Me.TextBox_DataFileName.Name = "TextBox_DataFileName"
        Me.TextBox_DataFileName.ReadOnly = True
        Me.TextBox_DataFileName.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.TextBox_DataFileName.Size = New System.Drawing.Size(283, 18)
        Me.TextBox_DataFileName.TabIndex = 10
        Me.TextBox_DataFileName.Text = "TextBox_DataFileName"
        '
        'Dialog_about
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(489, 190)
        Me.Controls.Add(Me.TextBox_DataFileName)
        Me.Controls.Add(Me.Label_DataFileName)
        Me.Controls.Add(Me.TextBox_DataFolder)
        Me.Controls.Add(Me.Label_DataFolder)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog_about"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "このソフトについて"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label_SoftName As System.Windows.Forms.Label
    Friend WithEvents Label_VersionNumber As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label_DataFolder As System.Windows.Forms.Label
    Friend WithEvents TextBox_DataFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label_VersionTitle As System.Windows.Forms.Label
    Friend WithEvents Label_DataFileName As System.Windows.Forms.Label
    Friend WithEvents TextBox_DataFileName As System.Windows.Forms.TextBox

End Class
