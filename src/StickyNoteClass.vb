''' <summary>
''' One note's data and the XML file it is kept in, note&lt;CreatedTime&gt;.xml in the data folder.
''' </summary>
Public Class StickyNoteClass

    Private objData As New StickyNoteData
    Private strDataFileFullPath As String = ""

    Public Function GetData() As StickyNoteData
        Return objData
    End Function

    Public Sub SetDataFileFullPath(ByVal strFileFullPath As String)
        strDataFileFullPath = strFileFullPath
    End Sub

    Public Function GetDataFileFullPath() As String
        Return strDataFileFullPath
    End Function

    ''' <summary>
    ''' The file name alone, as FileInfo.Name gives it.
    ''' </summary>
    Public Function GetDataFileName() As String
        Return IO.Path.GetFileName(strDataFileFullPath)
    End Function

    ''' <summary>
    ''' Writes the data as XML. An empty path means the note's own file.
    ''' </summary>
    Public Function Save(ByVal strFileFullPath As String) As Boolean
        If strFileFullPath = "" Then
            strFileFullPath = strDataFileFullPath
        End If
        ' Line breaks are written as character references, so a reader keeps CR LF as it was.
        Try
            Using objWriter As Xml.XmlWriter = Xml.XmlWriter.Create(strFileFullPath, New Xml.XmlWriterSettings With {.Indent = True, .NewLineHandling = Xml.NewLineHandling.Entitize})
                Call New Xml.Serialization.XmlSerializer(GetType(StickyNoteData)).Serialize(objWriter, objData)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the data from an XML file. A missing or broken file leaves the data as it was.
    ''' </summary>
    Public Function Load(ByVal strFileFullPath As String) As Boolean
        Try
            Using objReader As New IO.StreamReader(strFileFullPath)
                objData = New Xml.Serialization.XmlSerializer(GetType(StickyNoteData)).Deserialize(objReader)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub delete()
        IO.File.Delete(strDataFileFullPath)
    End Sub

End Class

''' <summary>
''' What one note file holds. A new note gets values the menus take.
''' </summary>
Public Class StickyNoteData
    Public Property EnableFlg As Boolean = False
    ' Down to a tenth of a millisecond, like DeleteTime, so no two new notes share a file name.
    Public Property CreatedTime As String = String.Format("{0:yyyyMMddHHmmssffff}", Now)
    Public Property Details As String = ""
    Public Property X As Integer
    Public Property Y As Integer
    Public Property Width As Integer
    Public Property Height As Integer
    Public Property FontName As String = "MS UI Gothic"
    Public Property FontSize As Single = CommonModule.FONTSIZE(2)
    Public Property Importance As Integer = 2
    Public Property Opacity As Double = 1.0
    Public Property TopMost As Boolean = False
    Public Property WordWrap As Boolean = True
    Public Property BackColor_ARGB As Integer
    Public Property ForeColor_ARGB As Integer
    Public Property DeleteTime As String = ""
    Public Property AutoDeleteTime As String = ""
    Public Property AlermTime As String = ""
    Public Property AlermTimeType As Integer
    Public Property AlermSoundFilepath As String = ""
    Public Property AlermSoundAilias As String = ""
    Public Property AlermVoiceItemNumber As Integer = -1
    Public Property AlermVoiceRate As Integer
    Public Property AlermRepeat As Integer
    Public Property AlermInterval As Integer
    Public Property AlermTimeRepeatType As Integer
End Class
