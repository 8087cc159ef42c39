''' <summary>
''' Plays a sound file (mp3, wma) through winmm's MCI, under an alias that names the sound.
''' </summary>
Public Class PlaySoundClass

    Private Declare Auto Function mciSendString Lib "winmm.dll" ( _
        ByVal lpszCommand As String, _
        ByVal lpszReturnString As String, _
        ByVal cchReturn As Integer, _
        ByVal hwndCallback As IntPtr) _
    As Integer

    Public Sub Play(ByVal strFileFullPath As String, ByVal strAlias As String)
        ' An alias left open by the last alarm would refuse the next open.
        mciSendString("close " & strAlias, "", 0, IntPtr.Zero)
        If mciSendString("open """ & strFileFullPath & """ alias " & strAlias, "", 0, IntPtr.Zero) = 0 Then
            mciSendString("play " & strAlias, "", 0, IntPtr.Zero)
        End If
    End Sub

End Class
