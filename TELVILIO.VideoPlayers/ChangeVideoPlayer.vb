''' <summary>
''' Installs a video player's files for the program: the folder is named after the player (e.g.
''' TARGETDIR & "VLC") and its files are copied into its parent, the program folder.
''' </summary>
Public Class ChangeVideoPlayer

    ''' <summary>True when every file of the folder was copied, overwriting; False when the folder is missing or a copy failed.</summary>
    Public Function copyFiles(ByVal folder As String) As Boolean
        Try
            Dim source As New DirectoryInfo(folder)
            If Not source.Exists Then Return False
            For Each fi As FileInfo In source.GetFiles()
                fi.CopyTo(Path.Combine(source.Parent.FullName, fi.Name), True)
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
