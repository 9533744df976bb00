''' <summary>
''' Tells from the registry whether VLC is installed: its installer writes HKLM\SOFTWARE\VideoLAN\VLC
''' (under Wow6432Node for a 32-bit VLC on a 64-bit system).
''' </summary>
Public Class VLCchecker

    Public Function VLCinstallationExists() As Boolean
        For Each keyName As String In {"SOFTWARE\VideoLAN\VLC", "SOFTWARE\Wow6432Node\VideoLAN\VLC"}
            Using key As RegistryKey = Registry.LocalMachine.OpenSubKey(keyName)
                If key IsNot Nothing Then Return True
            End Using
        Next
        Return False
    End Function

End Class
