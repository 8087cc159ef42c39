<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Steps the tests share: a fresh data folder, notes written through StickyNoteClass, input
''' raised on a note as the user's would be, and the built norremex.exe started as a user starts it.
''' </summary>
Module Helpers

    Public Home As String

    ''' <summary>
    ''' A fresh configuration folder; returns this process's data folder inside it.
    ''' </summary>
    Function NewDataFolder() As String
        Home = IO.Path.Combine(IO.Path.GetTempPath(), "norremex-test-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(Home)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Home)
        Return GetSaveDataFolder()
    End Function

    Function WriteNote(ByVal strFolder As String, ByVal strDetails As String, Optional ByVal bolEnable As Boolean = False) As String
        Dim objNote As New StickyNoteClass
        Threading.Thread.Sleep(2)
        objNote.GetData.Details = strDetails
        objNote.GetData.X = 100 : objNote.GetData.Y = 100 : objNote.GetData.Width = 200 : objNote.GetData.Height = 150
        objNote.GetData.EnableFlg = bolEnable
        objNote.SetDataFileFullPath(strFolder & "note" & objNote.GetData.CreatedTime & ".xml")
        objNote.Save("")
        Return objNote.GetDataFileFullPath()
    End Function

    ''' <summary>
    ''' Waits until a norremex.exe process has opened the note file and finished its start.
    ''' </summary>
    Function WaitOpened(ByVal strPath As String) As Boolean
        Dim objNote As New StickyNoteClass
        If WaitFor(Function() objNote.Load(strPath) AndAlso objNote.GetData.EnableFlg) Then
            Threading.Thread.Sleep(1000)
            Return True
        End If
        Return False
    End Function

    Function ReadNote(ByVal strPath As String) As StickyNoteData
        Dim objNote As New StickyNoteClass
        Assert.True(objNote.Load(strPath), strPath)
        Return objNote.GetData()
    End Function

    ''' <summary>
    ''' Runs a test on a thread of its own, like the program's one UI thread: on xunit's threads
    ''' Mono never makes the window again that Form1's Load drops by setting ShowInTaskbar.
    ''' </summary>
    Sub OnUiThread(ByVal actTest As Action)
        Dim objError As Exception = Nothing
        Dim objThread As New Threading.Thread(
            Sub()
                Try
                    actTest()
                Catch ex As Exception
                    objError = ex
                End Try
            End Sub)
        objThread.Start()
        objThread.Join()
        If objError IsNot Nothing Then
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(objError).Throw()
        End If
    End Sub

    ''' <summary>
    ''' Opens a note as the program does, and lets its window come up.
    ''' </summary>
    Function OpenNote() As Form1
        Dim objForm As New Form1
        objForm.Show()
        WaitFor(Function()
                    Application.DoEvents()
                    Return objForm.IsHandleCreated
                End Function, 5)
        Return objForm
    End Function

    Function NoteFile(ByVal objForm As Form1) As String
        Return GetSaveDataFolder() & Note(objForm).GetDataFileName()
    End Function

    Function Note(ByVal objForm As Form1) As StickyNoteClass
        Return GetType(Form1).GetField("objFusenData", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(objForm)
    End Function

    ''' <summary>
    ''' Raises a protected On... method, as Windows Forms does for real input.
    ''' </summary>
    Sub Raise(ByVal objTarget As Object, ByVal strMethod As String, ByVal objArgs As EventArgs)
        objTarget.GetType().GetMethod(strMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(objTarget, {objArgs})
    End Sub

    ''' <summary>
    ''' Hands the next modal dialog to the action, from inside its own message loop.
    ''' </summary>
    Sub OnDialog(ByVal actDialog As Action(Of Form))
        Dim objTimer As New Timer With {.Interval = 100}
        AddHandler objTimer.Tick,
            Sub()
                For Each objForm As Form In Application.OpenForms
                    If objForm.Modal Then
                        objTimer.Dispose()
                        actDialog(objForm)
                        objForm.Close()
                        Exit For
                    End If
                Next
            End Sub
        objTimer.Start()
    End Sub

    ''' <summary>
    ''' Puts a shell script in front of PATH under the name of an outside program.
    ''' </summary>
    Sub Shim(ByVal strName As String, ByVal strScript As String)
        Dim strDir As String = IO.Path.Combine(Home, "bin")
        IO.Directory.CreateDirectory(strDir)
        IO.File.WriteAllText(IO.Path.Combine(strDir, strName), "#!/bin/sh" & vbLf & strScript & vbLf)
        Process.Start("chmod", "+x " & IO.Path.Combine(strDir, strName)).WaitForExit()
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(strDir) Then
            Environment.SetEnvironmentVariable("PATH", strDir & ":" & Environment.GetEnvironmentVariable("PATH"))
        End If
    End Sub

    ''' <summary>
    ''' Starts the built norremex.exe with this test's folders, as a user starts it.
    ''' </summary>
    Function StartNorremex(ByVal strArguments As String) As Process
        Dim objStart As New ProcessStartInfo("mono", """" & NorremexExe() & """ " & strArguments)
        objStart.UseShellExecute = False
        objStart.EnvironmentVariables("TMPDIR") = Home
        Return Process.Start(objStart)
    End Function

    Function NorremexExe() As String
        Return GetType(Form1).Assembly.Location
    End Function

    ''' <summary>
    ''' norremex.exe's own data folder in this test's configuration folder.
    ''' </summary>
    Function NorremexFolder() As String
        Dim strFolder As String = IO.Path.Combine(Home, "norremex") & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(strFolder)
        Return strFolder
    End Function

    ''' <summary>
    ''' Ends every norremex.exe process the tests started, and the ones those started.
    ''' </summary>
    Sub StopNorremex()
        Process.Start("pkill", "-KILL -f " & Text.RegularExpressions.Regex.Escape(NorremexExe())).WaitForExit()
    End Sub

    ''' <summary>
    ''' Right-clicks the note's window and presses the keys in its menu, as a user does.
    ''' </summary>
    Sub UseMenu(ByVal strCreatedTime As String, ByVal strKeys As String)
        Process.Start("xdotool", "search --sync --onlyvisible --name StickyNote" & strCreatedTime &
                      " mousemove --window %1 20 20 click 3 sleep 1").WaitForExit()
        Process.Start("xdotool", "key --delay 300 " & strKeys).WaitForExit()
    End Sub

    ''' <summary>
    ''' Where and how large the note's windows are on the screen, each different one once.
    ''' </summary>
    Function WindowPlaces(ByVal strCreatedTime As String) As String()
        Dim objStart As New ProcessStartInfo("xdotool", "search --name StickyNote" & strCreatedTime & " getwindowgeometry %@")
        objStart.UseShellExecute = False
        objStart.RedirectStandardOutput = True
        Return Process.Start(objStart).StandardOutput.ReadToEnd().Split(ControlChars.Lf) _
            .Where(Function(l) l.StartsWith("  ")).Select(Function(l) l.Trim()).Distinct().ToArray()
    End Function

    Function CountNorremex() As Integer
        Dim objStart As New ProcessStartInfo("pgrep", "-c -f " & Text.RegularExpressions.Regex.Escape(NorremexExe()))
        objStart.UseShellExecute = False
        objStart.RedirectStandardOutput = True
        Return CInt(Process.Start(objStart).StandardOutput.ReadToEnd())
    End Function

    Function WaitFor(ByVal fncCondition As Func(Of Boolean), Optional ByVal iSeconds As Integer = 20) As Boolean
        Dim dtEnd As DateTime = Now.AddSeconds(iSeconds)
        Do Until fncCondition()
            If Now > dtEnd Then
                Return False
            End If
            Threading.Thread.Sleep(50)
        Loop
        Return True
    End Function

End Module
