Imports System.Numerics
Imports TELVILIO.EasySubtitlesSynchronizer
Imports TELVILIO.Subtitles

<Collection("UI")>
Public Class ProgramStartTests
    <Fact> Public Sub StartsWithTitleSettingsAndPlayer()
        ' Deleting Settings.xml first makes the start write a fresh file, so the defaults checked
        ' below, such as the 20000 gap, come from that new file.
        File.Delete(Path.Combine(Folder, "Settings.xml"))
        Dim f As Form1 = StartForm()
        Try
            Assert.Matches("^Easy Subtitles Synchronizer \d+\.\d+\.\d+\.\d+ with Windows Media Player$", f.Text)
            Assert.True(File.Exists(Path.Combine(Folder, "Settings.xml")))
            Assert.Equal(20000L, TELVILIO.Settings.SettingsClass.Gap)
            Assert.Equal("none", f.VideoPlayer.uiMode)
            Assert.Equal(1, TELVILIO.EasySubtitlesSynchronizer.My.Settings.TimesToSupport)
            Assert.Equal(9, f.RecynchFromCB.Properties.Items.Count)
        Finally
            UI.Run(Sub() f.Close())
        End Try
    End Sub

    ''' <summary>
    ''' At 25 fps, frame {25} reads as 1000 ms and frame {100} as 4000 ms. Saving at 20 fps turns
    ''' 1000 ms into frame 20 and 4000 ms into frame 80, which gives the expected {20}{40} and
    ''' {60}{80}.
    ''' </summary>
    <Fact> Public Sub RateFormChoiceReadsAndWritesSub()
        Dim dir As String = UI.TempDir()
        Dim file As String = Path.Combine(dir, "film.SUB")
        IO.File.WriteAllText(file, "{25}{50}Hello|World" & vbCrLf & "{75}{100}Second" & vbCrLf)
        Dim f As Form1 = StartForm()
        Try
            UI.OnDialog = Function(d) ChooseRate(d, 25.0)
            UI.Run(Sub() Inv(f, "OpenSubtitlesFile", file, ""))
            Assert.Equal(1000L, Form1.m_workingProj.Subtitles(0).StartPosition)
            Assert.Equal(4000L, Form1.m_workingProj.Subtitles(1).EndPosition)

            UI.OnDialog = Function(d) ChooseRate(d, 20.0)
            UI.Run(Sub() Inv(f, "SaveSubtitles"))
            Assert.Contains("saved successfully", UI.Shown.Last())
            Assert.StartsWith("{20}{40}Hello|World" & vbCrLf & "{60}{80}Second|", IO.File.ReadAllText(file))
        Finally
            ' SubsRate is shared, so it is put back to 25 to keep the rate chosen here out of
            ' later tests.
            SubtitlesClass.SubsRate = 25
            UI.Run(Sub() f.Close())
        End Try
    End Sub

    ''' <summary>
    ''' Returns False for any dialog that is not a RateForm; otherwise it picks the given rate and
    ''' presses OK.
    ''' </summary>
    Private Function ChooseRate(ByVal d As Form, ByVal rate As Double) As Boolean
        Dim r = TryCast(d, RateForm)
        If r Is Nothing Then Return False
        r.RateComboBox.SelectedItem = rate
        Return UI.Press(r.OKButton)
    End Function

    ''' <summary>
    ''' The expected hash is the file length plus every 64-bit little-endian word of the first and
    ''' last 64 KiB, taken modulo 2^64 and written as 16 hex digits. The array holds 200001 bytes,
    ''' so the last block starts at 134465 and does not overlap the first.
    ''' </summary>
    <Fact> Public Sub MovieHashIsSizePlusTheWordsOfBothEnds()
        Dim data(200000) As Byte
        Call New Random(5).NextBytes(data)
        Dim file As String = Path.Combine(UI.TempDir(), "movie.avi")
        IO.File.WriteAllBytes(file, data)
        Dim expected As BigInteger = data.Length
        For Each start As Integer In {0, data.Length - 65536}
            For i As Integer = start To start + 65535 Step 8
                expected += BitConverter.ToUInt64(data, i)
            Next
        Next
        ' The sum is kept in a BigInteger and reduced modulo 2^64, which lets CULng convert it
        ' without overflow.
        expected = expected Mod BigInteger.Pow(2, 64)
        Assert.Equal(CULng(expected).ToString("x16"), New MovieHasher().ComputeHash2(file))
    End Sub
End Class
