' Stand-in for SAPI's SpVoice, for Linux only: there is no COM or SAPI here, and
' CreateObject("SAPI.SpVoice") finds this class by its ProgId. The voices and the speech come
' from espeak-ng. Only the members that SpeakClass calls are here.
<Runtime.InteropServices.ProgId("SAPI.SpVoice")>
Public Class SpVoice

    Public Voice As SpObjectToken
    ' SAPI's -10 to 10; 10 is three times the normal speed.
    Public Rate As Integer

    ''' <summary>
    ''' espeak-ng's voices, each with its language as an LCID in hex (ja is 411).
    ''' </summary>
    Public Function GetVoices() As List(Of SpObjectToken)
        Dim objVoices As New List(Of SpObjectToken)
        Dim strLines() As String = RunEspeak("--voices", "").Split(ControlChars.Lf)

        ' Each line after the heading: priority, language, age/gender, name, file.
        For i As Integer = 1 To strLines.Length - 1
            Dim strFields() As String = strLines(i).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If strFields.Length >= 5 Then
                ' A language that has no culture here is left out.
                Try
                    objVoices.Add(New SpObjectToken With {
                        .Id = strFields(4),
                        .Language = Globalization.CultureInfo.CreateSpecificCulture(strFields(1)).LCID.ToString("X"),
                        .Description = strFields(3)})
                Catch ex As Exception
                End Try
            End If
        Next
        Return objVoices
    End Function

    ''' <summary>
    ''' Speaks the text with the chosen voice and rate, and returns when it is spoken.
    ''' </summary>
    Public Sub Speak(ByVal strText As String)
        Dim strArguments As String = "-s " & CInt(175 * 3 ^ (Rate / 10))

        If Voice IsNot Nothing Then
            strArguments = strArguments & " -v " & Voice.Id
        End If
        RunEspeak(strArguments & " --stdin", strText)
    End Sub

    Private Function RunEspeak(ByVal strArguments As String, ByVal strInput As String) As String
        Dim objStart As New ProcessStartInfo("espeak-ng", strArguments)
        objStart.UseShellExecute = False
        objStart.RedirectStandardInput = True
        objStart.RedirectStandardOutput = True
        objStart.StandardOutputEncoding = Text.Encoding.UTF8

        Using objProcess As Process = Process.Start(objStart)
            Using objInput As New IO.StreamWriter(objProcess.StandardInput.BaseStream, New Text.UTF8Encoding(False))
                objInput.Write(strInput)
            End Using
            Dim strOutput As String = objProcess.StandardOutput.ReadToEnd()
            objProcess.WaitForExit()
            Return strOutput
        End Using
    End Function

End Class

Public Class SpObjectToken

    Public Id As String
    Public Language As String
    Public Description As String

    Public Function GetAttribute(ByVal strName As String) As String
        If strName = "Language" Then
            Return Language
        End If
        Return ""
    End Function

    Public Function GetDescription() As String
        Return Description
    End Function

End Class
