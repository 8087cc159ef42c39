''' <summary>
''' An about dialog that shows the assembly name and version, plus a data folder and file name given
''' to its constructor; the constructor stores the two strings in fields and the Load handler copies
''' them into text boxes.
''' </summary>
Public Class Dialog_about
    Dim strDataFolder As String
    Dim strDataFileName As String

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Setting DialogResult lets a ShowDialog caller tell OK from Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()  ''フォームを閉じる
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()  ''フォームを閉じる
    End Sub

    Private Sub Dialog_about_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Label_SoftName.Text = My.Application.Info.AssemblyName
        Label_VersionNumber.Text = My.Application.Info.Version.ToString()
        'データ関連表示
        TextBox_DataFolder.Text = strDataFolder
        TextBox_DataFileName.Text = strDataFileName
    End Sub

    Public Sub New(ByVal strFolder As String, ByVal strFileName As String)
        MyBase.New()

        ' この呼び出しは、Windows Form デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で、初期化を追加します。
        strDataFolder = strFolder
        ' Only stored here; Load shows them when the dialog first opens.
        strDataFileName = strFileName
    End Sub
End Class
