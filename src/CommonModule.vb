''' <summary>
''' Folders, file lookup and the tables the menus index.
''' </summary>
Module CommonModule

    ''' <summary>
    ''' In the order of the 文字の大きさ items.
    ''' </summary>
    Public FONTSIZE() As Single = {96, 24, 12, 10}

    ''' <summary>
    ''' Indexed by importance: 0 無視, 1 低い, 2 普通, 3 重要, 4 緊急.
    ''' </summary>
    Public TEXTBOXBACKCOLOR() As Color = {Color.LightGray, Color.LightCyan, Color.LightYellow, Color.Orange, Color.Red}
    Public TEXTBOXFORECOLOR() As Color = {Color.DimGray, Color.Black, Color.Black, Color.Black, Color.White}

    ''' <summary>
    ''' This program's folder under the user's application data, made when missing. It ends in a
    ''' separator, so a file name can be appended.
    ''' </summary>
    Public Function GetSaveDataFolder() As String
        Dim strFolder As String

        strFolder = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), My.Application.Info.AssemblyName) & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(strFolder)
        Return strFolder
    End Function

    ''' <summary>
    ''' The executable's folder, ending in a separator.
    ''' </summary>
    Public Function GetStartupPath() As String
        Return Application.StartupPath & IO.Path.DirectorySeparatorChar
    End Function

    ''' <summary>
    ''' Whether the file is in the folder. The path is built as Form1 builds the shortcut's.
    ''' </summary>
    Public Function SearchFile(ByVal strFolder As String, ByVal strFileName As String) As Boolean
        Return IO.File.Exists(strFolder & "\" & strFileName)
    End Function

End Module
