''' <summary>
''' A note's life from its file to closing or deleting it.
''' </summary>
Public Class NoteFileTests

    ''' <summary>
    ''' With no argument and two saved notes, the program must open both, one in the started process
    ''' and the other in a process of its own, so two run.
    ''' </summary>
    <Fact>
    Public Sub ReopenAllSavedNotes_FirstHereEveryOtherInItsOwnProcess()
        NewDataFolder()
        Dim strFirst As String = WriteNote(NorremexFolder(), "first")
        Dim strSecond As String = WriteNote(NorremexFolder(), "second")
        Try
            StartNorremex("")
            ' And, not AndAlso, so the second wait runs even when the first fails.
            Assert.True(WaitOpened(strFirst) And WaitOpened(strSecond))
            Assert.Equal(2, CountNorremex())
        Finally
            StopNorremex()
        End Try
    End Sub

    ''' <summary>
    ''' A new blank note must write its file at once, named note plus its CreatedTime and marked
    ''' enabled, and that file must be the only one in the folder.
    ''' </summary>
    <Fact>
    Public Sub BlankNewNote_WritesItsFileEnabled()
        OnUiThread(
            Sub()
                Dim strFolder As String = NewDataFolder()
                Dim objForm As Form1 = OpenNote()

                Assert.Equal("", objForm.TextBox1.Text)
                Dim strFile As String = Assert.Single(IO.Directory.GetFiles(strFolder))
                Assert.Equal("note" & ReadNote(strFile).CreatedTime & ".xml", IO.Path.GetFileName(strFile))
                Assert.True(ReadNote(strFile).EnableFlg)
                objForm.Close()
            End Sub)
    End Sub

    ''' <summary>
    ''' Every value differs from a new note's default, so reading each one back after the program
    ''' rewrites the file shows it was applied and kept. xdotool then confirms the window sits at
    ''' 120,90 and measures 320 by 210.
    ''' </summary>
    <Fact>
    Public Sub OpenOneNoteFile_ShowsItsTextSizePlaceFontAndLook()
        NewDataFolder()
        Dim objNote As New StickyNoteClass
        With objNote.GetData
            .Details = "open me" : .X = 120 : .Y = 90 : .Width = 320 : .Height = 210 : .FontSize = 24
            .Importance = 4 : .Opacity = 0.7 : .TopMost = True
        End With
        objNote.SetDataFileFullPath(NorremexFolder() & "note" & objNote.GetData.CreatedTime & ".xml")
        objNote.Save("")
        Try
            StartNorremex("""" & objNote.GetDataFileFullPath() & """")
            Assert.True(WaitOpened(objNote.GetDataFileFullPath()))
            With ReadNote(objNote.GetDataFileFullPath())
                Assert.Equal("open me|120|90|320|210|24|4|0.7|True",
                             String.Join("|", .Details, .X, .Y, .Width, .Height, .FontSize, .Importance, .Opacity, .TopMost))
            End With
            Assert.Equal({"Position: 120,90 (screen: 0)", "Geometry: 320x210"}, WindowPlaces(objNote.GetData.CreatedTime))
        Finally
            StopNorremex()
        End Try
    End Sub

    ''' <summary>
    ''' A truncated XML file, a note with no text and a path that does not exist must each make the
    ''' program exit within 20 seconds. The folder must end up empty, so both files that existed
    ''' were deleted.
    ''' </summary>
    <Fact>
    Public Sub OpenUnusableNoteFile_ClosesAndDeletesBrokenOrEmptyFiles()
        NewDataFolder()
        Dim strBroken As String = NorremexFolder() & "note1.xml"
        IO.File.WriteAllText(strBroken, "<StickyNoteData><Details>cut off")
        Dim strEmpty As String = WriteNote(NorremexFolder(), "")

        For Each strFile As String In {strBroken, strEmpty, NorremexFolder() & "missing.xml"}
            Dim objProcess As Process = StartNorremex("""" & strFile & """")
            Assert.True(objProcess.WaitForExit(20000), strFile)
        Next
        Assert.Empty(IO.Directory.GetFiles(NorremexFolder()))
    End Sub

    ''' <summary>
    ''' はがす must close the note but keep its file, with EnableFlg False, while it has text; the note
    ''' left empty must lose its file.
    ''' </summary>
    <Fact>
    Public Sub PeelOff_ClosesAndKeepsTheFileDisabled_EmptyNoteLosesIt()
        OnUiThread(
            Sub()
                NewDataFolder()
                Dim objForm As Form1 = OpenNote()
                Dim objEmpty As Form1 = OpenNote()
                objForm.TextBox1.Text = "keep me"

                objForm.はがすXToolStripMenuItem.PerformClick()
                objEmpty.はがすXToolStripMenuItem.PerformClick()

                Assert.True(objForm.IsDisposed)
                Assert.Equal("keep me", ReadNote(NoteFile(objForm)).Details)
                Assert.False(ReadNote(NoteFile(objForm)).EnableFlg)
                Assert.False(IO.File.Exists(NoteFile(objEmpty)))
            End Sub)
    End Sub

    ''' <summary>
    ''' 削除 must remove the file even though the note has text.
    ''' </summary>
    <Fact>
    Public Sub Delete_ClosesAndDeletesTheFile()
        OnUiThread(
            Sub()
                NewDataFolder()
                Dim objForm As Form1 = OpenNote()
                objForm.TextBox1.Text = "delete me"

                objForm.削除ToolStripMenuItem.PerformClick()

                Assert.True(objForm.IsDisposed)
                Assert.False(IO.File.Exists(NoteFile(objForm)))
            End Sub)
    End Sub

End Class
