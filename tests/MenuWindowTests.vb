''' <summary>
''' Editing, moving and resizing the note, new and reopened notes, and the size, colour,
''' transparency and top-most items; then the rules they rest on.
''' </summary>
Public Class MenuWindowTests

    ''' <summary>
    ''' Turns each item's check into one character, x when checked and - when not, in menu order, so
    ''' one string comparison covers every item; the second of four checked gives "-x--". The Cast
    ''' throws on any item that is not a ToolStripMenuItem.
    ''' </summary>
    Function Checked(ByVal objItems As ToolStripItemCollection) As String
        Return String.Join("", objItems.Cast(Of ToolStripMenuItem)().Select(Function(i) If(i.Checked, "x", "-")))
    End Function

    ''' <summary>
    ''' A double-click on the read-only box starts editing: the box becomes writable and white, and
    ''' gets the edit menu, whose second item has empty text. A second double-click ends editing,
    ''' restores the colour and the main menu, and writes the text to the note file.
    ''' </summary>
    <Fact>
    Public Sub Edit_DoubleClickEdits_DoubleClickEditEndOrLeavingReturnsAndSaves()
        OnUiThread(
            Sub()
                NewDataFolder()
                Dim objForm As Form1 = OpenNote()
                Dim objBox As TextBox = objForm.TextBox1
                ' Left button, two clicks, at (10,10). Raise calls the protected handler directly,
                ' because no real input reaches the box here.
                Dim objDoubleClick As New MouseEventArgs(MouseButtons.Left, 2, 10, 10, 0)

                Raise(objBox, "OnMouseDoubleClick", objDoubleClick)
                Assert.False(objBox.ReadOnly)
                Assert.Equal(Color.White, objBox.BackColor)
                Assert.Equal("元に戻す||切り取り|コピー|貼り付け|編集終了",
                             String.Join("|", objBox.ContextMenuStrip.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Text)))
                objBox.Text = "書いた"
                Raise(objBox, "OnMouseDoubleClick", objDoubleClick)
                Assert.True(objBox.ReadOnly)
                ' A new note has importance 2, so the read-only colour expected is
                ' TEXTBOXBACKCOLOR(2).
                Assert.Equal(TEXTBOXBACKCOLOR(2), objBox.BackColor)
                Assert.Same(objForm.ContextMenuStrip_Main, objBox.ContextMenuStrip)
                ' The file is read right after editing ends, so the save must happen then and not
                ' later.
                Assert.Equal("書いた", ReadNote(NoteFile(objForm)).Details)

                ' Checks the two other ways out of editing, the 編集終了 item and the box losing
                ' focus; each must leave the box read-only.
                Raise(objBox, "OnMouseDoubleClick", objDoubleClick)
                objForm.EditEndToolStripMenuItem.PerformClick()
                Assert.True(objBox.ReadOnly)
                Raise(objBox, "OnMouseDoubleClick", objDoubleClick)
                Raise(objBox, "OnLostFocus", EventArgs.Empty)
                Assert.True(objBox.ReadOnly)
                objForm.Close()
            End Sub)
    End Sub

    ''' <summary>
    ''' Pressing at (10,10) and moving to (30,25) must move the form by the pointer's offset,
    ''' (20,15). The place reaches the file only at the next save, which here is the one that 編集終了
    ''' causes.
    ''' </summary>
    <Fact>
    Public Sub Move_DragFollowsThePointer_PlaceSavedWithTheNextSave()
        OnUiThread(
            Sub()
                NewDataFolder()
                Dim objForm As Form1 = OpenNote()
                Dim ptStart As Point = objForm.Location

                Raise(objForm.TextBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
                Raise(objForm.TextBox1, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 30, 25, 0))
                Assert.Equal(New Point(ptStart.X + 20, ptStart.Y + 15), objForm.Location)

                ' The save is triggered here only so the new X and Y can be read back from the
                ' file.
                objForm.EditEndToolStripMenuItem.PerformClick()
                With ReadNote(NoteFile(objForm))
                    Assert.Equal(objForm.Location, New Point(.X, .Y))
                End With
                objForm.Close()
            End Sub)
    End Sub

    ''' <summary>
    ''' At 320 by 240 the box must sit at (3,3) and be 314 by 234, a 3-pixel margin on every side:
    ''' 320 − 2 × 3 = 314 and 240 − 2 × 3 = 234.
    ''' </summary>
    <Fact>
    Public Sub Resize_TextBoxFollowsInsideTheMargin()
        OnUiThread(
            Sub()
                NewDataFolder()
                Dim objForm As Form1 = OpenNote()

                objForm.Size = New Size(320, 240)

                Assert.Equal(New Rectangle(3, 3, 314, 234), objForm.TextBox1.Bounds)
                objForm.Close()
            End Sub)
    End Sub

    ''' <summary>
    ''' Drives the real program under mono with xdotool, so it runs off the UI thread. The keys m
    ''' then Return pick the new-note item, and a second file and a second process must then appear,
    ''' with the new note empty.
    ''' </summary>
    <Fact>
    Public Sub NewNote_StartsABlankNoteInANewProcess()
        ' From the first instance, and from a note opened by its file while no first instance runs.
        For Each strStart As String In {"", "file"}
            NewDataFolder()
            ' The file goes into the folder the started process reads, not the folder
            ' NewDataFolder returned to this process.
            Dim strFile As String = WriteNote(NorremexFolder(), "今のメモ")
            Try
                ' An empty argument starts the program with no file; otherwise the path is quoted
                ' so it is passed as one argument.
                StartNorremex(If(strStart = "", "", """" & strFile & """"))
                Assert.True(WaitOpened(strFile))

                UseMenu(ReadNote(strFile).CreatedTime, "m Return")

                Assert.True(WaitFor(Function() IO.Directory.GetFiles(NorremexFolder()).Length = 2), strStart)
                Assert.True(WaitFor(Function() CountNorremex() = 2))
                ' The new file's name is not known in advance, so the test waits until the folder
                ' holds two files and takes the one that is not strFile.
                Dim strNew As String = IO.Directory.GetFiles(NorremexFolder()).Single(Function(f) f <> strFile)
                Assert.True(WaitOpened(strNew))
                Assert.Equal("", ReadNote(strNew).Details)
            Finally
                ' Kills the process the menu started as well, so the next pass of the loop and the
                ' next test start with nothing running.
                StopNorremex()
            End Try
        Next
    End Sub

    ''' <summary>
    ''' The open note's own file and fifteen others make sixteen. The new-note item must then refuse
    ''' with a message and write nothing, so the count stays 16.
    ''' </summary>
    <Fact>
    Public Sub NewNote_WithSixteenFilesInTheFolder_SaysNoMore()
        OnUiThread(
            Sub()
                Dim strFolder As String = NewDataFolder()
                Dim objForm As Form1 = OpenNote()
                ' Only the count of files matters here, so these are empty text files and not
                ' notes.
                For i As Integer = 1 To 15
                    IO.File.WriteAllText(strFolder & "other" & i & ".txt", "")
                Next
                Dim strMessage As String = ""

                ' Must be set before the click, because the click blocks while the dialog is
                ' shown. The timer fires inside the dialog's message loop, reads its private
                ' msgbox_text by reflection and closes it, so PerformClick can return.
                OnDialog(Sub(objDialog) strMessage = objDialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(objDialog))
                objForm.新規NToolStripMenuItem.PerformClick()

                Assert.Equal("これ以上追加できません", strMessage)
                Assert.Equal(16, IO.Directory.GetFiles(strFolder).Length)
                objForm.Close()
            End Sub)
    End Sub

    ''' <summary>
    ''' Down moves from the new-note item to the first closed note in the list. That note must open
    ''' in a process of its own, leaving two running.
    ''' </summary>
    <Fact>
    Public Sub Reopen_AClosedNoteFromTheMenuOpensItInItsOwnProcess()
        NewDataFolder()
        ' Both files are written disabled, but only strFile is passed on the command line, so
        ' strClosed stays closed and is listed for reopening.
        Dim strFile As String = WriteNote(NorremexFolder(), "今のメモ")
        Dim strClosed As String = WriteNote(NorremexFolder(), "閉じたメモ")
        Try
            StartNorremex("""" & strFile & """")
            Assert.True(WaitOpened(strFile))

            UseMenu(ReadNote(strFile).CreatedTime, "m Down Return")

            Assert.True(WaitOpened(strClosed))
            Assert.Equal(2, CountNorremex())
        Finally
            StopNorremex()
        End Try
    End Sub

    ''' <summary>
    ''' 24 is the second of the four sizes, FONTSIZE(1), so the check string is "-x--". The size
    ''' must both reach the box and be written to the file.
    ''' </summary>
    <Fact>
    Public Sub FontSize_TakesTheSizeChecksItsItemAndSaves()
        OnUiThread(
            Sub()
                NewDataFolder()
                Dim objForm As Form1 = OpenNote()

                objForm.ToolStripMenuItem_FontSize24.PerformClick()

                Assert.Equal(24, objForm.TextBox1.Font.Size)
                Assert.Equal("-x--", Checked(objForm.文字の大きさSToolStripMenuItem.DropDownItems))
                Assert.Equal(24, ReadNote(NoteFile(objForm)).FontSize)
                objForm.Close()
            End Sub)
    End Sub

    ''' <summary>
    ''' 緊急 is importance 4, so the box and the form take TEXTBOXBACKCOLOR(4) and the box's text
    ''' takes TEXTBOXFORECOLOR(4).
    ''' </summary>
    <Fact>
    Public Sub Importance_ColoursTheNoteChecksItsItemAndSaves()
        OnUiThread(
            Sub()
                NewDataFolder()
                Dim objForm As Form1 = OpenNote()

                objForm.緊急ToolStripMenuItem.PerformClick()

                Assert.Equal({TEXTBOXBACKCOLOR(4), TEXTBOXFORECOLOR(4), TEXTBOXBACKCOLOR(4)},
                             {objForm.TextBox1.BackColor, objForm.TextBox1.ForeColor, objForm.BackColor})
                ' Its check is the first of five, so the menu lists importance from 緊急 down, the
                ' reverse of the colour arrays' order.
                Assert.Equal("x----", Checked(objForm.重要度IToolStripMenuItem.DropDownItems))
                Assert.Equal(4, ReadNote(NoteFile(objForm)).Importance)
                objForm.Close()
            End Sub)
    End Sub

    ''' <summary>
    ''' Opacity30 stands for 30 percent transparency, so opacity 0.7. It is the fourth of ten items;
    ''' the next test's formula for i = 3 gives (10 − 3) / 10 = 0.7.
    ''' </summary>
    <Fact>
    Public Sub Transparency_SetsOpacityChecksItsItemAndSaves()
        OnUiThread(
            Sub()
                NewDataFolder()
                Dim objForm As Form1 = OpenNote()

                objForm.ToolStripMenuItem_Opacity30.PerformClick()

                ' The form's opacity is compared to three decimal places, while the value in the
                ' file must equal 0.7 itself.
                Assert.Equal(0.7, objForm.Opacity, 3)
                Assert.Equal("---x------", Checked(objForm.透明度ToolStripMenuItem.DropDownItems))
                Assert.Equal(0.7, ReadNote(NoteFile(objForm)).Opacity)
                objForm.Close()
            End Sub)
    End Sub

    ''' <summary>
    ''' Two clicks must turn top-most on and then off again, in the form, in the item's check and in
    ''' the file alike; And and Or join all three into one assert.
    ''' </summary>
    <Fact>
    Public Sub AlwaysOnTop_TogglesTopMostAndItsCheckAndSaves()
        OnUiThread(
            Sub()
                NewDataFolder()
                Dim objForm As Form1 = OpenNote()

                objForm.最前面表示モードToolStripMenuItem.PerformClick()
                Assert.True(objForm.TopMost And objForm.最前面表示モードToolStripMenuItem.Checked And ReadNote(NoteFile(objForm)).TopMost)
                objForm.最前面表示モードToolStripMenuItem.PerformClick()
                Assert.False(objForm.TopMost Or objForm.最前面表示モードToolStripMenuItem.Checked Or ReadNote(NoteFile(objForm)).TopMost)
                objForm.Close()
            End Sub)
    End Sub

    ''' <summary>
    ''' Sends the hit-test message straight to WndProc for points in the client area. The corners
    ''' must give 13, 14, 16 and 17, and the edges 10, 11, 12 and 15 (the Windows hit-test codes for
    ''' them). A point at (50,50), outside the band, must give none of these.
    ''' </summary>
    <Fact>
    Public Sub HitTest_EdgesAndCornersOfTheFivePixelBand()
        OnUiThread(
            Sub()
                NewDataFolder()
                Dim objForm As Form1 = OpenNote()
                Dim objWndProc As MethodInfo = GetType(Form1).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
                Dim rcClient As Rectangle = objForm.ClientRectangle
                Dim iRight As Integer = rcClient.Right - 1
                Dim iBottom As Integer = rcClient.Bottom - 1
                Dim iResults As New List(Of Integer)

                ' Right and Bottom are one past the last pixel, hence the − 1. Points 4 and iRight
                ' − 3 lie inside the band near its inner edge.
                For Each ptClient As Point In {New Point(0, 0), New Point(iRight, 0), New Point(0, iBottom), New Point(iRight, iBottom),
                                               New Point(4, 50), New Point(iRight - 3, 50), New Point(50, 4), New Point(50, iBottom - 3),
                                               New Point(50, 50)}
                    Dim ptScreen As Point = objForm.PointToScreen(ptClient)
                    ' LParam carries the screen point with y in the high 16 bits and x in the low
                    ' 16 bits; a point at (300,200) gives 200 × 65536 + 300 = 13107500.
                    Dim objArgs() As Object = {Message.Create(objForm.Handle, &H84, IntPtr.Zero, New IntPtr(ptScreen.Y * 65536 + ptScreen.X))}
                    objWndProc.Invoke(objForm, objArgs)
                    ' Message is a structure passed by reference, so WndProc sets Result on the
                    ' copy in the argument array, and the result is read back from objArgs.
                    iResults.Add(CType(objArgs(0), Message).Result.ToInt32())
                Next

                Assert.Equal({13, 14, 16, 17, 10, 11, 12, 15}, iResults.Take(8))
                Assert.DoesNotContain(iResults(8), {10, 11, 12, 13, 14, 15, 16, 17})
                objForm.Close()
            End Sub)
    End Sub

    ''' <summary>
    ''' Clicking item i must check that item alone and set the opacity to (10 − i) / 10. The first
    ''' item is therefore fully opaque and the last 0.1; for i = 3 the string is "---x------".
    ''' </summary>
    <Fact>
    Public Sub Transparency_EachItemChecksItselfAlone()
        OnUiThread(
            Sub()
                NewDataFolder()
                Dim objForm As Form1 = OpenNote()
                Dim objItems As ToolStripItemCollection = objForm.透明度ToolStripMenuItem.DropDownItems

                For i As Integer = 0 To 9
                    objItems(i).PerformClick()
                    Assert.Equal(New String("-"c, i) & "x" & New String("-"c, 9 - i), Checked(objItems))
                    Assert.Equal((10 - i) / 10, objForm.Opacity, 3)
                Next
                objForm.Close()
            End Sub)
    End Sub

    ''' <summary>
    ''' An importance of 7, put straight into the data, matches none of the five colours. Ending an
    ''' edit must treat it as 2, check 普通 (the third of five) and write 2 back.
    ''' </summary>
    <Fact>
    Public Sub Importance_OutsideZeroToFourFallsBackToNormal()
        OnUiThread(
            Sub()
                NewDataFolder()
                Dim objForm As Form1 = OpenNote()
                Note(objForm).GetData.Importance = 7

                objForm.EditEndToolStripMenuItem.PerformClick()

                Assert.Equal("--x--", Checked(objForm.重要度IToolStripMenuItem.DropDownItems))
                Assert.Equal(TEXTBOXBACKCOLOR(2), objForm.TextBox1.BackColor)
                Assert.Equal(2, ReadNote(NoteFile(objForm)).Importance)
                objForm.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub ReopenMenu_ListsClosedNotesWithTextByTheirFirstTenCharacters()
        OnUiThread(
            Sub()
                Dim strFolder As String = NewDataFolder()
                Dim objForm As Form1 = OpenNote()
                objForm.TextBox1.Text = "自分のメモ"
                objForm.EditEndToolStripMenuItem.PerformClick()
                ' Tabs and line breaks, CR LF or LF alone, are dropped from the listed text. The
                ' first note thus reads 一二三四五六七八九十十一 and is cut to its first ten characters.
                WriteNote(strFolder, "一二三" & vbCrLf & "四五" & vbTab & "六七八九十十一")
                WriteNote(strFolder, "短い" & vbLf & "メモ")
                WriteNote(strFolder, "")
                WriteNote(strFolder, "開いているメモ", True)

                ' The submenu is read after the menu is shown. The note written with no text, the
                ' enabled note and this form's own enabled note must all be left out.
                objForm.ContextMenuStrip_Main.Show(objForm, 5, 5)

                ' Skip(2) passes over the two items before the notes. Sorting by length and
                ' reversing puts the 10-character entry before the 4-character one, whatever order
                ' the files were listed in.
                Assert.Equal({"一二三四五六七八九十", "短いメモ"},
                             objForm.メモの作成MToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem)().Skip(2).Select(Function(i) i.Text).OrderBy(Function(t) t.Length).Reverse())
                objForm.ContextMenuStrip_Main.Close()
                objForm.Close()
            End Sub)
    End Sub

End Class
