<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.ContextMenuStrip_Main = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.メモの作成MToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.新規NToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.読み上げるRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.アラーム設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.文字の大きさSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_FontSize96 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_FontSize24 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_FontSize12 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_FontSize10 = New System.Windows.Forms.ToolStripMenuItem
        Me.重要度IToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.緊急ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.重要ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.普通ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.低いToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.無視ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.透明度ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Opacity0 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Opacity10 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Opacity20 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Opacity30 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Opacity40 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Opacity50 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Opacity60 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Opacity70 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Opacity80 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Opacity90 = New System.Windows.Forms.ToolStripMenuItem
        Me.最前面表示モードToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.スタートアップへ登録ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem_About = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.はがすXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip_TextEdit = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditEndToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip_Main.SuspendLayout()
        Me.ContextMenuStrip_TextEdit.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.AcceptsTab = True
        Me.TextBox1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.ContextMenuStrip = Me.ContextMenuStrip_Main
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox1.Name = "TextBox1"
        '
        'ContextMenuStrip_Main
        '
        Me.ContextMenuStrip_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.メモの作成MToolStripMenuItem, Me.読み上げるRToolStripMenuItem, Me.ToolStripSeparator4, Me.アラーム設定ToolStripMenuItem, Me.文字の大きさSToolStripMenuItem, Me.重要度IToolStripMenuItem, Me.透明度ToolStripMenuItem, Me.最前面表示モードToolStripMenuItem, Me.スタートアップへ登録ToolStripMenuItem, Me.ToolStripSeparator1, Me.ToolStripMenuItem_About, Me.ToolStripSeparator5, Me.はがすXToolStripMenuItem, Me.削除ToolStripMenuItem})
        Me.ContextMenuStrip_Main.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip_Main, "ContextMenuStrip_Main")
        '
        'メモの作成MToolStripMenuItem
        '
        Me.メモの作成MToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新規NToolStripMenuItem, Me.ToolStripSeparator2})
        Me.メモの作成MToolStripMenuItem.Name = "メモの作成MToolStripMenuItem"
        resources.ApplyResources(Me.メモの作成MToolStripMenuItem, "メモの作成MToolStripMenuItem")
        '
        '新規NToolStripMenuItem
        '
        Me.新規NToolStripMenuItem.Name = "新規NToolStripMenuItem"
        resources.ApplyResources(Me.新規NToolStripMenuItem, "新規NToolStripMenuItem")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        '読み上げるRToolStripMenuItem
        '
        Me.読み上げるRToolStripMenuItem.Name = "読み上げるRToolStripMenuItem"
        resources.ApplyResources(Me.読み上げるRToolStripMenuItem, "読み上げるRToolStripMenuItem")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'アラーム設定ToolStripMenuItem
        '
        Me.アラーム設定ToolStripMenuItem.Name = "アラーム設定ToolStripMenuItem"
        resources.ApplyResources(Me.アラーム設定ToolStripMenuItem, "アラーム設定ToolStripMenuItem")
        '
        '文字の大きさSToolStripMenuItem
        '
        Me.文字の大きさSToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_FontSize96, Me.ToolStripMenuItem_FontSize24, Me.ToolStripMenuItem_FontSize12, Me.ToolStripMenuItem_FontSize10})
        Me.文字の大きさSToolStripMenuItem.Name = "文字の大きさSToolStripMenuItem"
        resources.ApplyResources(Me.文字の大きさSToolStripMenuItem, "文字の大きさSToolStripMenuItem")
        '
        'ToolStripMenuItem_FontSize96
        '
        Me.ToolStripMenuItem_FontSize96.Name = "ToolStripMenuItem_FontSize96"
        resources.ApplyResources(Me.ToolStripMenuItem_FontSize96, "ToolStripMenuItem_FontSize96")
        '
        'ToolStripMenuItem_FontSize24
        '
        Me.ToolStripMenuItem_FontSize24.Name = "ToolStripMenuItem_FontSize24"
        resources.ApplyResources(Me.ToolStripMenuItem_FontSize24, "ToolStripMenuItem_FontSize24")
        '
        'ToolStripMenuItem_FontSize12
        '
        Me.ToolStripMenuItem_FontSize12.Name = "ToolStripMenuItem_FontSize12"
        resources.ApplyResources(Me.ToolStripMenuItem_FontSize12, "ToolStripMenuItem_FontSize12")
        '
        'ToolStripMenuItem_FontSize10
        '
        Me.ToolStripMenuItem_FontSize10.Name = "ToolStripMenuItem_FontSize10"
        resources.ApplyResources(Me.ToolStripMenuItem_FontSize10, "ToolStripMenuItem_FontSize10")
        '
        '重要度IToolStripMenuItem
        '
        Me.重要度IToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.緊急ToolStripMenuItem, Me.重要ToolStripMenuItem, Me.普通ToolStripMenuItem, Me.低いToolStripMenuItem, Me.無視ToolStripMenuItem})
        Me.重要度IToolStripMenuItem.Name = "重要度IToolStripMenuItem"
        resources.ApplyResources(Me.重要度IToolStripMenuItem, "重要度IToolStripMenuItem")
        '
        '緊急ToolStripMenuItem
        '
        Me.緊急ToolStripMenuItem.Name = "緊急ToolStripMenuItem"
        resources.ApplyResources(Me.緊急ToolStripMenuItem, "緊急ToolStripMenuItem")
        '
        '重要ToolStripMenuItem
        '
        Me.重要ToolStripMenuItem.Name = "重要ToolStripMenuItem"
        resources.ApplyResources(Me.重要ToolStripMenuItem, "重要ToolStripMenuItem")
        '
        '普通ToolStripMenuItem
        '
        Me.普通ToolStripMenuItem.Name = "普通ToolStripMenuItem"
        resources.ApplyResources(Me.普通ToolStripMenuItem, "普通ToolStripMenuItem")
        '
        '低いToolStripMenuItem
        '
        Me.低いToolStripMenuItem.Name = "低いToolStripMenuItem"
        resources.ApplyResources(Me.低いToolStripMenuItem, "低いToolStripMenuItem")
        '
        '無視ToolStripMenuItem
        '
        Me.無視ToolStripMenuItem.Name = "無視ToolStripMenuItem"
        resources.ApplyResources(Me.無視ToolStripMenuItem, "無視ToolStripMenuItem")
        '
        '透明度ToolStripMenuItem
        '
        Me.透明度ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Opacity0, Me.ToolStripMenuItem_Opacity10, Me.ToolStripMenuItem_Opacity20, Me.ToolStripMenuItem_Opacity30, Me.ToolStripMenuItem_Opacity40, Me.ToolStripMenuItem_Opacity50, Me.ToolStripMenuItem_Opacity60, Me.ToolStripMenuItem_Opacity70, Me.ToolStripMenuItem_Opacity80, Me.ToolStripMenuItem_Opacity90})
        Me.透明度ToolStripMenuItem.Name = "透明度ToolStripMenuItem"
        resources.ApplyResources(Me.透明度ToolStripMenuItem, "透明度ToolStripMenuItem")
        '
        'ToolStripMenuItem_Opacity0
        '
        Me.ToolStripMenuItem_Opacity0.Name = "ToolStripMenuItem_Opacity0"
        resources.ApplyResources(Me.ToolStripMenuItem_Opacity0, "ToolStripMenuItem_Opacity0")
        '
        'ToolStripMenuItem_Opacity10
        '
        Me.ToolStripMenuItem_Opacity10.Name = "ToolStripMenuItem_Opacity10"
        resources.ApplyResources(Me.ToolStripMenuItem_Opacity10, "ToolStripMenuItem_Opacity10")
        '
        'ToolStripMenuItem_Opacity20
        '
        Me.ToolStripMenuItem_Opacity20.Name = "ToolStripMenuItem_Opacity20"
        resources.ApplyResources(Me.ToolStripMenuItem_Opacity20, "ToolStripMenuItem_Opacity20")
        '
        'ToolStripMenuItem_Opacity30
        '
        Me.ToolStripMenuItem_Opacity30.Name = "ToolStripMenuItem_Opacity30"
        resources.ApplyResources(Me.ToolStripMenuItem_Opacity30, "ToolStripMenuItem_Opacity30")
        '
        'ToolStripMenuItem_Opacity40
        '
        Me.ToolStripMenuItem_Opacity40.Name = "ToolStripMenuItem_Opacity40"
        resources.ApplyResources(Me.ToolStripMenuItem_Opacity40, "ToolStripMenuItem_Opacity40")
        '
        'ToolStripMenuItem_Opacity50
        '
        Me.ToolStripMenuItem_Opacity50.Name = "ToolStripMenuItem_Opacity50"
        resources.ApplyResources(Me.ToolStripMenuItem_Opacity50, "ToolStripMenuItem_Opacity50")
        '
        'ToolStripMenuItem_Opacity60
        '
        Me.ToolStripMenuItem_Opacity60.Name = "ToolStripMenuItem_Opacity60"
        resources.ApplyResources(Me.ToolStripMenuItem_Opacity60, "ToolStripMenuItem_Opacity60")
        '
        'ToolStripMenuItem_Opacity70
        '
        Me.ToolStripMenuItem_Opacity70.Name = "ToolStripMenuItem_Opacity70"
        resources.ApplyResources(Me.ToolStripMenuItem_Opacity70, "ToolStripMenuItem_Opacity70")
        '
        'ToolStripMenuItem_Opacity80
        '
        Me.ToolStripMenuItem_Opacity80.Name = "ToolStripMenuItem_Opacity80"
        resources.ApplyResources(Me.ToolStripMenuItem_Opacity80, "ToolStripMenuItem_Opacity80")
        '
        'ToolStripMenuItem_Opacity90
        '
        Me.ToolStripMenuItem_Opacity90.Name = "ToolStripMenuItem_Opacity90"
        resources.ApplyResources(Me.ToolStripMenuItem_Opacity90, "ToolStripMenuItem_Opacity90")
        '
        '最前面表示モードToolStripMenuItem
        '
        Me.最前面表示モードToolStripMenuItem.Name = "最前面表示モードToolStripMenuItem"
        resources.ApplyResources(Me.最前面表示モードToolStripMenuItem, "最前面表示モードToolStripMenuItem")
        '
        'スタートアップへ登録ToolStripMenuItem
        '
        Me.スタートアップへ登録ToolStripMenuItem.Name = "スタートアップへ登録ToolStripMenuItem"
        resources.ApplyResources(Me.スタートアップへ登録ToolStripMenuItem, "スタートアップへ登録ToolStripMenuItem")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ToolStripMenuItem_About
        '
        Me.ToolStripMenuItem_About.Name = "ToolStripMenuItem_About"
        resources.ApplyResources(Me.ToolStripMenuItem_About, "ToolStripMenuItem_About")
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'はがすXToolStripMenuItem
        '
        Me.はがすXToolStripMenuItem.Name = "はがすXToolStripMenuItem"
        resources.ApplyResources(Me.はがすXToolStripMenuItem, "はがすXToolStripMenuItem")
        '
        '削除ToolStripMenuItem
        '
        Me.削除ToolStripMenuItem.Name = "削除ToolStripMenuItem"
        resources.ApplyResources(Me.削除ToolStripMenuItem, "削除ToolStripMenuItem")
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 5000
        '
        'ContextMenuStrip_TextEdit
        '
        Me.ContextMenuStrip_TextEdit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.ToolStripSeparator3, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.EditEndToolStripMenuItem})
        Me.ContextMenuStrip_TextEdit.Name = "ContextMenuStrip2"
        resources.ApplyResources(Me.ContextMenuStrip_TextEdit, "ContextMenuStrip_TextEdit")
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        resources.ApplyResources(Me.UndoToolStripMenuItem, "UndoToolStripMenuItem")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        resources.ApplyResources(Me.CutToolStripMenuItem, "CutToolStripMenuItem")
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        resources.ApplyResources(Me.CopyToolStripMenuItem, "CopyToolStripMenuItem")
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        resources.ApplyResources(Me.PasteToolStripMenuItem, "PasteToolStripMenuItem")
        '
        'EditEndToolStripMenuItem
        '
        Me.EditEndToolStripMenuItem.Name = "EditEndToolStripMenuItem"
        resources.ApplyResources(Me.EditEndToolStripMenuItem, "EditEndToolStripMenuItem")
        '
        'Form1
        '
        Me.AllowDrop = True
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Controls.Add(Me.TextBox1)
        Me.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form1"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.ContextMenuStrip_Main.ResumeLayout(False)
        Me.ContextMenuStrip_TextEdit.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip_Main As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents メモの作成MToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 重要度IToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents はがすXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 重要ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 普通ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 無視ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 緊急ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 透明度ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Opacity0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Opacity10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Opacity20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Opacity30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Opacity40 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Opacity50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Opacity60 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Opacity70 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Opacity80 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Opacity90 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 文字の大きさSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_FontSize96 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_FontSize24 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_FontSize12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_FontSize10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents 新規NToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 低いToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 最前面表示モードToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読み上げるRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents アラーム設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents スタートアップへ登録ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip_TextEdit As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditEndToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
