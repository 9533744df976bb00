Partial Public Class Form1
   Inherits System.Windows.Forms.Form

#Region "DelegatesSubs"

   Private Delegate Sub CurrentPosition(ByVal s As Double)

#End Region

#Region "DelegatesGeneral"

   Private Delegate Sub TrackBarPosition(ByVal s As Integer)

   Private Delegate Sub CommandLineOpenDelegate()
   Private Delegate Sub StopVideoDelegate()
   Private Delegate Sub returnVersionDelegate(ByVal response As String)

#End Region

   Private Sub InitiateDownloadDG()

      ' Only the columns built below are shown. Each binds through its DataPropertyName to a field
      ' of the search results, so any other result fields stay hidden.
      Me.DownloadDG.AutoGenerateColumns = False
      Me.DownloadDG.ReadOnly = True
      ' Clearing first keeps repeated calls from adding the same columns twice.
      Me.DownloadDG.Columns.Clear()

      Me.DownloadDG.GridColor = System.Drawing.Color.SaddleBrown
      Me.DownloadDG.RowHeadersWidth = 10
      Me.DownloadDG.ColumnHeadersDefaultCellStyle.Font = _
         New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular)
      Me.DownloadDG.ColumnHeadersDefaultCellStyle.BackColor = Color.Goldenrod
      Me.DownloadDG.RowHeadersDefaultCellStyle.BackColor = Color.Goldenrod

      Dim defaultRowStyle As New DataGridViewCellStyle()
      defaultRowStyle.ForeColor = Color.Black
      defaultRowStyle.SelectionForeColor = Color.Red
      defaultRowStyle.SelectionBackColor = Color.Bisque
      defaultRowStyle.BackColor = Color.NavajoWhite
      Me.DownloadDG.RowsDefaultCellStyle = defaultRowStyle

      Dim movie As New DataGridViewTextBoxColumn()
      movie.DataPropertyName = "MovieName"
      movie.HeaderText = "Movie"
      movie.Width = 108
      movie.DefaultCellStyle.BackColor = Color.Bisque
      Me.DownloadDG.Columns.Add(movie)

      ' Subs Filename is the second column added, so it is cell index 1. The download and open
      ' handlers recolour that cell to mark a row as used.
      Dim subFileName As New DataGridViewTextBoxColumn()
      subFileName.DataPropertyName = "SubFileName"
      subFileName.HeaderText = "Subs Filename"
      subFileName.Width = 254
      subFileName.DefaultCellStyle.BackColor = Color.Bisque
      Me.DownloadDG.Columns.Add(subFileName)

      Dim year As New DataGridViewTextBoxColumn()
      year.DataPropertyName = "MovieYear"
      year.HeaderText = "Year"
      year.Width = 40
      Me.DownloadDG.Columns.Add(year)

      Dim language As New DataGridViewTextBoxColumn()
      language.DataPropertyName = "SubLanguageID"
      language.HeaderText = "Lan"
      language.Width = 30
      Me.DownloadDG.Columns.Add(language)

      Dim subFormat As New DataGridViewTextBoxColumn()
      subFormat.DataPropertyName = "SubFormat"
      subFormat.HeaderText = "Type"
      subFormat.Width = 38
      Me.DownloadDG.Columns.Add(subFormat)

      Dim downloads As New DataGridViewTextBoxColumn()
      downloads.DataPropertyName = "SubDownloadsCnt"
      downloads.HeaderText = "Down"
      downloads.Width = 45
      Me.DownloadDG.Columns.Add(downloads)

      Dim rating As New DataGridViewTextBoxColumn()
      rating.DataPropertyName = "SubRating"
      rating.HeaderText = "Rate"
      rating.Width = 40
      Me.DownloadDG.Columns.Add(rating)

      Dim cds As New DataGridViewTextBoxColumn()
      cds.DataPropertyName = "SubSumCD"
      cds.HeaderText = "CD"
      cds.Width = 30
      Me.DownloadDG.Columns.Add(cds)

      Dim matchedBy As New DataGridViewTextBoxColumn()
      matchedBy.DataPropertyName = "MatchedBy"
      matchedBy.HeaderText = "Matched"
      matchedBy.Width = 62
      Me.DownloadDG.Columns.Add(matchedBy)

      ' The right-click menu on this grid carries the download and open-in-browser actions handled
      ' below.
      Me.DownloadDG.ContextMenuStrip = SearchContextMenuStrip

   End Sub

   ''' <summary>
   ''' Both labels open the same two pages. If the first ShellOpen throws, the second page is not
   ''' opened and the error is shown instead.
   ''' </summary>
   Private Sub Label26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label26.Click, Label25.Click
      Try
         ShellOpen("http://www.opensubtitles.org/")
         ShellOpen("http://www.program-home.example/2009/10/blog-post.html")
      Catch ex As Exception
         MessageBox.Show(ex.Message, "Error while opening the default web browser", _
            MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
   End Sub

   ''' <summary>
   ''' Fetches the zip archive for the result at index, where index is a grid row index used
   ''' directly into results.Subtitles. On any failure it shows the message and returns Nothing,
   ''' which the caller checks.
   ''' </summary>
   Public Function DownloadSubtitle(ByVal index As Integer) As Byte()
      Try

         Using client As New System.Net.WebClient()
            Dim array As Byte() = client.DownloadData(results.Subtitles(index).ZipDownloadLink)
            Return array
         End Using
      Catch ex As Exception
         MsgBox(ex.Message)
         Return Nothing
      End Try
   End Function


   Private Sub DownloadSubtitlesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadSubtitlesToolStripMenuItem.Click

      If Me.DownloadDG.CurrentRow Is Nothing Then Return
      ' The grid row index doubles as the index into results.Subtitles, so grid rows and result
      ' order must stay aligned.
      Dim index As Integer = Me.DownloadDG.CurrentRow.Index

      Try

         Cursor = Cursors.WaitCursor
         Dim fileName As String = ""
         Dim contents As String = ""
         ' Downloads already unpacked are cached by subtitle file ID, so a repeat request reuses
         ' the stored text with no network call.
         If Me.m_SubsContents.ContainsKey(Me.results.Subtitles(index).IDSubtitleFile) Then
            fileName = Me.results.Subtitles(index).SubFileName
            contents = Me.m_SubsContents.Item(Me.results.Subtitles(index).IDSubtitleFile).contents
         Else
            ' A failed download has already shown its error.
            Dim zipData As Byte() = DownloadSubtitle(index)
            ' Exit Try leaves the outer Try, but the cursor is still reset after it.
            If zipData Is Nothing Then Exit Try
            Dim file As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(New System.IO.MemoryStream(zipData))
            Try
               Dim entry As Ionic.Zip.ZipEntry
               For Each entry In file
                  ' Only the archive entry named exactly like the result's SubFileName is read. If
                  ' none matches, fileName and contents stay empty and nothing is opened.
                  If entry.FileName = Me.results.Subtitles(index).SubFileName Then


                     fileName = Me.results.Subtitles(index).SubFileName


                     Dim ms As New System.IO.MemoryStream
                     entry.Extract(ms)
                     ' The text is decoded with the system's default ANSI code page.
                     Dim sr As New System.IO.StreamReader(ms, System.Text.Encoding.Default)
                     ' Extract leaves the stream at its end, so it is rewound before reading.
                     sr.BaseStream.Position = 0
                     contents = sr.ReadToEnd
                     sr.Close()
                     sr.Dispose()
                     ms.Close()
                     ms.Dispose()
                     Me.DownloadDG.CurrentRow.Cells(1).Style.ForeColor = Color.Green

                     ' This branch runs only when the ID was not cached, so Add cannot meet a
                     ' duplicate key.
                     Me.m_SubsContents.Add(Me.results.Subtitles(index).IDSubtitleFile, New SubsContents(Me.results.Subtitles(index).IDSubMovieFile, fileName, contents))


                     ' Caps the cache at 20 entries. When an add takes it to 21, the first key the
                     ' collection enumerates is removed.
                     If Me.m_SubsContents.Count > 20 Then
                        Me.m_SubsContents.Remove(Me.m_SubsContents.First.Key)
                     End If
                     Exit For
                  End If
                  Cursor = Cursors.WaitCursor
               Next
            Finally
               ' Disposes the archive even if extraction throws.
               If Not file Is Nothing Then file.Dispose()
            End Try


         End If


         ' Empty or whitespace-only text opens nothing and shows no message.
         If contents.Trim = "" Then

         Else

            Dim path As String = ""
            ' Any failure reading the video path is ignored, and the path stays empty.
            Try
               If Not TELVILIOVideo.Path Is Nothing Then

                  path = TELVILIOVideo.Path
               End If
            Catch ex As Exception

            End Try

            If path.Trim = "" Then

               ' With no usable video path, the subtitle file goes to the desktop folder.
               path = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
            End If


            ' The folder and file name are joined with a backslash. For example, a path of
            ' C:\Movies and a file named film.srt give C:\Movies\film.srt.
            OpenSubtitlesFile(path & "\" & fileName, contents)

         End If

      Catch ex As Exception

         MessageBox.Show(ex.Message, "Error reading subtitles from opensubtitles.org", _
            MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
      ' Reached after success, an early Exit Try, or a handled error, so the wait cursor is always
      ' cleared.
      Cursor = Cursors.Default


   End Sub

   Private Sub DownloadFromOpensubtitlesorgToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadFromOpensubtitlesorgToolStripMenuItem.Click
      If Me.DownloadDG.CurrentRow Is Nothing Then Return

      Try

         Dim link As Uri = Nothing
         ' Only absolute http or https addresses are opened. Anything else, such as a relative or
         ' file address, raises an error shown in the message box.
         If Not Uri.TryCreate(Me.results.Subtitles(Me.DownloadDG.CurrentRow.Index).SubtitlesLink, UriKind.Absolute, link) _
            OrElse (link.Scheme <> Uri.UriSchemeHttp AndAlso link.Scheme <> Uri.UriSchemeHttps) Then
            Throw New ArgumentException("The subtitles page address is not a web address.")
         End If
         ShellOpen(link.AbsoluteUri)
         ' Blue marks a row whose page was opened in the browser, while green marks a downloaded
         ' one.
         Me.DownloadDG.CurrentRow.Cells(1).Style.ForeColor = Color.Blue

      Catch ex As Exception
         MessageBox.Show(ex.Message, "Error while opening the default web browser", _
            MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
   End Sub


   Private Sub ClearAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearAllToolStripMenuItem.Click

      ' Playback and the timer are stopped before the project and video objects are replaced
      ' below.
      StopVideo()
      stopTimer()
      SubtitlesDG.Columns.Clear()
      SubtitlesDG.DataSource = Nothing
      ' The old project's subtitles are cleared before it is replaced.
      m_workingProj.Subtitles.ClearSubs()

      m_workingProj = New Subtitles.WorkingProjectClass
      TELVILIOVideo = New Video.VideoClass
      ' Columns are cleared again once the data source has been detached.
      SubtitlesDG.Columns.Clear()
      SubtitlesDG.Refresh()
      InfoLabel.Text = ""


   End Sub

End Class
