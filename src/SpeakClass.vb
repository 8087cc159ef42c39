''' <summary>
''' Reads text aloud through SAPI, late bound like WScript.Shell in Form1.
''' </summary>
Public Class SpeakClass

    Private objVoice As Object = CreateObject("SAPI.SpVoice")

    ''' <summary>
    ''' The place in the voice list of the n-th voice of the language (an LCID in hex, such as
    ''' "411"), or -1 when there is none.
    ''' </summary>
    Public Function GetVoiceItemNumber(ByVal strLanguage As String, ByVal iNumber As Integer) As Integer
        Dim objVoices As Object = objVoice.GetVoices()
        Dim iFound As Integer = 0

        For i As Integer = 0 To objVoices.Count - 1
            If objVoices.Item(i).GetAttribute("Language") = strLanguage Then
                iFound = iFound + 1
                If iFound = iNumber Then
                    Return i
                End If
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The name of the voice at that place, "" for none.
    ''' </summary>
    Public Function GetVoiceName(ByVal iItemNumber As Integer) As String
        Dim objVoices As Object = objVoice.GetVoices()

        If iItemNumber < 0 Or iItemNumber >= objVoices.Count Then
            Return ""
        End If
        Return objVoices.Item(iItemNumber).GetDescription()
    End Function

    Public Sub Speak(ByVal strText As String, ByVal iItemNumber As Integer, ByVal iRate As Integer)
        objVoice.Voice = objVoice.GetVoices().Item(iItemNumber)
        objVoice.Rate = iRate
        objVoice.Speak(strText)
    End Sub

End Class
