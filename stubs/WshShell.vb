' Stand-in for Windows Script Host's WScript.Shell, for Linux only: there is no COM here, and
' CreateObject("WScript.Shell") finds this class by its ProgId. Only the shortcut members that
' Form1 calls are here.
<Runtime.InteropServices.ProgId("WScript.Shell")>
Public Class WshShell

    Public Function CreateShortcut(ByVal strPathLink As String) As WshShortcut
        Return New WshShortcut With {.FullName = strPathLink}
    End Function

End Class

Public Class WshShortcut

    Public FullName As String
    Public Description As String = ""
    Public TargetPath As String = ""

    ''' <summary>
    ''' Writes the shortcut file: its target on the first line, its description on the second.
    ''' </summary>
    Public Sub Save()
        IO.File.WriteAllLines(FullName, {TargetPath, Description})
    End Sub

End Class
