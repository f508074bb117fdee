''' <summary>
''' Keeps the current track's album, artist, year and genre, plus an abort flag, as shared
''' module-level strings, along with helpers that pick an output folder and split drive, path and
''' title text on fixed separators. Each helper returns through its function name, so input without
''' the expected separator gives back only its first piece.
''' </summary>
Module PathUtils
    Public Aborted As String
    Public TrackAlbum As String
    Public TrackArtist As String
    Public TrackYear As String
    Public TrackGenre As String
    ''' <summary>
    ''' On cancel the function name is never assigned, so Nothing is returned; otherwise a trailing
    ''' backslash is trimmed, so "C:\" becomes "C:".
    ''' </summary>
    Public Function SelectOutputDirectory()
        Dim dialog As New dirbrowser
        dialog.Description = "Select directory to save to"
        If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim selectedPath As String = dialog.ReturnPath
            SelectOutputDirectory = selectedPath.TrimEnd("\"c)
        End If
    End Function
    Public Function GetPartRoot(ByVal drives As String, ByVal d As Integer)
        Dim path As String() = Split(drives, "|")
        ' The index is zero-based, so drives "C|D" with d = 1 gives "D:\".
        GetPartRoot = path(d) & ":\"
    End Function
    Public Function GetDrivePrefix(ByVal path As String)
        Dim d As String() = Split(path, ":")
        GetDrivePrefix = d(0) & ":" & d(1)
    End Function
    Public Function TrimTitleSuffix(ByVal title As String)
        Dim d As String() = Split(title, "  (")
        TrimTitleSuffix = d(0)
    End Function
    Public Function GetFileBaseName(ByVal filepath As String)
        ' The file dialogs give "/" paths under Mono, so both separators end a folder.
        Dim d As String() = filepath.Split("\"c, "/"c)
        Dim filename As String = d(d.Length - 1)
        ' Only the text before the first dot is kept, so "a.b.mp3" gives "a".
        d = Split(filename, ".")
        GetFileBaseName = d(0)
    End Function

End Module
