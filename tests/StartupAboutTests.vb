''' <summary>
''' The shortcut in the Startup folder, and the About dialog.
''' </summary>
Public Class StartupAboutTests

    <Fact>
    Public Sub StartWithTheSession_CheckWritesTheShortcut_UncheckRemovesIt()
        OnUiThread(
            Sub()
                NewDataFolder()
                Dim strLink As String = Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\norremex.Tests.lnk"
                ' Any shortcut left by an earlier run is removed first, so the check below starts
                ' from no shortcut.
                IO.File.Delete(strLink)
                Dim objForm As Form1 = OpenNote()
                Dim objItem As ToolStripMenuItem = objForm.スタートアップへ登録ToolStripMenuItem

                objItem.PerformClick()
                ' The shortcut is read as plain text lines: the executable path, then the
                ' description.
                Assert.Equal({Application.StartupPath & "\norremex.Tests.exe", "付箋ソフト"}, IO.File.ReadAllLines(strLink))
                ' The menu is opened before Checked is read, and its check mark must follow
                ' whether the shortcut file exists.
                objForm.ContextMenuStrip_Main.Show(objForm, 5, 5)
                Assert.True(objItem.Checked)
                objForm.ContextMenuStrip_Main.Close()

                ' A second click on the checked item must delete the file rather than write it
                ' again.
                objItem.PerformClick()
                Assert.False(IO.File.Exists(strLink))
                objForm.ContextMenuStrip_Main.Show(objForm, 5, 5)
                Assert.False(objItem.Checked)
                objForm.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub About_ShowsNameVersionDataFolderAndTheNotesFileName()
        OnUiThread(
            Sub()
                Dim strFolder As String = NewDataFolder()
                Dim objForm As Form1 = OpenNote()
                Dim strShown As String = ""

                OnDialog(Sub(objDialog As Dialog_about) strShown = String.Join("|", objDialog.Label_SoftName.Text,
                    objDialog.Label_VersionNumber.Text, objDialog.TextBox_DataFolder.Text, objDialog.TextBox_DataFileName.Text))
                objForm.ToolStripMenuItem_About.PerformClick()

                ' The expected values are the test assembly's name and version, the data folder
                ' this test created, and only the file name of the note's path.
                Assert.Equal("norremex.Tests|1.0.0.0|" & strFolder & "|" & IO.Path.GetFileName(NoteFile(objForm)), strShown)
                objForm.Close()
            End Sub)
    End Sub

End Class
