' Keeps the program's settings in shared fields and saves them in a Settings.xml file beside the
' executable, through a single-row "Settings" table in a private DataSet. ReadFromXML creates that
' file from getDefaultSettingsFile when it is missing, loads it, and copies each column into the
' fields, falling back to SetDefaults on any error. To save, UpdateDS copies the fields back into
' the row and WriteToXML writes the DataSet out. Both of those index Rows(0), so ReadFromXML must
' have loaded the table first. The word separator is a space in memory but a "+" in the file, and
' each method converts between the two.
Imports System.IO
Namespace Settings
Public Class SettingsClass


    ''' <summary>
    ''' Default Values
    ''' </summary>
    Public Shared ReadOnly EncodingReadDefault As System.Text.Encoding = System.Text.Encoding.Default
    Public Shared ReadOnly EncodingWriteDefault As System.Text.Encoding = System.Text.Encoding.Default
    Public Shared ReadOnly DurationPerCharacterDefault As Integer = 60
    Public Shared ReadOnly DurationPerLineDefault As Integer = 70
    Public Shared ReadOnly MaxLengthTwoLinesDefault As Integer = 90
    Public Shared ReadOnly MaxLengthOneLineDefault As Integer = 50
    Public Shared ReadOnly VideoAutoPlayDefault As Integer = 1
    Public Shared ReadOnly FirstTimeDefault As Integer = 1
    Public Shared ReadOnly SeasonEpisodeTypeDefault As Integer = 1
    ''' <summary>
    ''' The separator's file form is "+"; UpdateDS, WriteToXML and ReadFromXML convert between it
    ''' and this space.
    ''' </summary>
    Public Shared ReadOnly WordsSeparatorDefault As String = " "
    Public Shared ReadOnly FirstFromVideoDefault As Integer = 1
    Public Shared ReadOnly GapDefault As Long = 20000


    ''' <summary>
    ''' Current values, filled by SetDefaults or ReadFromXML; fields with no initializer stay
    ''' Nothing or zero until one of them runs.
    ''' </summary>
    Public Shared EncodingRead As System.Text.Encoding
    Public Shared EncodingWrite As System.Text.Encoding
    Public Shared DurationPerCharacter As Integer
    Public Shared DurationPerLine As Integer
    Public Shared MaxLengthTwoLines As Integer
    Public Shared MaxLengthOneLine As Integer
    Public Shared VideoAutoPlay As Integer
    Public Shared FirstTime As Integer
    ''' <summary>
    ''' These initializers are overwritten by SetDefaults or ReadFromXML, which give 1, " " and 1 by
    ''' default.
    ''' </summary>
    Public Shared SeasonEpisodeType As Integer = 0
    Public Shared WordsSeparator As String = " "
    Public Shared FirstFromVideo As Integer = 0
    Public Shared Gap As Long

    ''' <summary>
    ''' Neither SetDefaults nor the XML methods touch these fields or the two search flags below, so
    ''' they keep whatever other code assigns.
    ''' </summary>
    Public Shared UsernameSubs As String = ""
    Public Shared PasswordSubs As String = ""
    Public Shared LanguageList As List(Of String)


    ''' <summary>
    ''' Holds the loaded Settings.xml; its "Settings" table and row 0 exist only after ReadFromXML's
    ''' ReadXml succeeds, and UpdateDS and WriteToXML depend on that.
    ''' </summary>
    Private Shared ds As New DataSet()

    Public Shared SearchSubsByName As Boolean
    Public Shared SearchSubsByHash As Boolean


    ''' <summary>
    ''' Resets each setting that has a Default counterpart; credentials, LanguageList and the search
    ''' flags are left unchanged.
    ''' </summary>
    Public Shared Sub SetDefaults()
        SettingsClass.EncodingRead = SettingsClass.EncodingReadDefault
        SettingsClass.EncodingWrite = SettingsClass.EncodingWriteDefault
        SettingsClass.DurationPerCharacter = SettingsClass.DurationPerCharacterDefault
        SettingsClass.DurationPerLine = SettingsClass.DurationPerLineDefault
        SettingsClass.MaxLengthTwoLines = SettingsClass.MaxLengthTwoLinesDefault
        SettingsClass.MaxLengthOneLine = SettingsClass.MaxLengthOneLineDefault
        SettingsClass.FirstTime = SettingsClass.FirstTimeDefault
        SettingsClass.VideoAutoPlay = SettingsClass.VideoAutoPlayDefault
        SettingsClass.SeasonEpisodeType = SettingsClass.SeasonEpisodeTypeDefault
        SettingsClass.WordsSeparator = SettingsClass.WordsSeparatorDefault
        SettingsClass.FirstFromVideo = SettingsClass.FirstFromVideoDefault
        SettingsClass.Gap = SettingsClass.GapDefault
    End Sub

    ''' <summary>
    ''' Encodings are matched by reference with Is against the shared Encoding instances, so an
    ''' instance not taken from one of these seven properties leaves the EncodingRead or
    ''' EncodingWrite cell as it was.
    ''' </summary>
    Public Shared Sub UpdateDS()
        If SettingsClass.EncodingRead Is System.Text.Encoding.Default Then ds.Tables("Settings").Rows(0)("EncodingRead") = "Default"
        If SettingsClass.EncodingRead Is System.Text.Encoding.ASCII Then ds.Tables("Settings").Rows(0)("EncodingRead") = "ASCII"
        If SettingsClass.EncodingRead Is System.Text.Encoding.Unicode Then ds.Tables("Settings").Rows(0)("EncodingRead") = "Unicode"
        If SettingsClass.EncodingRead Is System.Text.Encoding.UTF32 Then ds.Tables("Settings").Rows(0)("EncodingRead") = "UTF32"
        If SettingsClass.EncodingRead Is System.Text.Encoding.UTF7 Then ds.Tables("Settings").Rows(0)("EncodingRead") = "UTF7"
        If SettingsClass.EncodingRead Is System.Text.Encoding.UTF8 Then ds.Tables("Settings").Rows(0)("EncodingRead") = "UTF8"
        If SettingsClass.EncodingRead Is System.Text.Encoding.BigEndianUnicode Then ds.Tables("Settings").Rows(0)("EncodingRead") = "Unicode Big Endian"

        If SettingsClass.EncodingWrite Is System.Text.Encoding.Default Then ds.Tables("Settings").Rows(0)("EncodingWrite") = "Default"
        If SettingsClass.EncodingWrite Is System.Text.Encoding.ASCII Then ds.Tables("Settings").Rows(0)("EncodingWrite") = "ASCII"
        If SettingsClass.EncodingWrite Is System.Text.Encoding.Unicode Then ds.Tables("Settings").Rows(0)("EncodingWrite") = "Unicode"
        If SettingsClass.EncodingWrite Is System.Text.Encoding.UTF32 Then ds.Tables("Settings").Rows(0)("EncodingWrite") = "UTF32"
        If SettingsClass.EncodingWrite Is System.Text.Encoding.UTF7 Then ds.Tables("Settings").Rows(0)("EncodingWrite") = "UTF7"
        If SettingsClass.EncodingWrite Is System.Text.Encoding.UTF8 Then ds.Tables("Settings").Rows(0)("EncodingWrite") = "UTF8"
        If SettingsClass.EncodingWrite Is System.Text.Encoding.BigEndianUnicode Then ds.Tables("Settings").Rows(0)("EncodingWrite") = "Unicode Big Endian"


        ds.Tables("Settings").Rows(0)("DurationPerCharacter") = SettingsClass.DurationPerCharacter
        ds.Tables("Settings").Rows(0)("DurationPerLine") = SettingsClass.DurationPerLine
        ds.Tables("Settings").Rows(0)("MaxLengthTwoLines") = SettingsClass.MaxLengthTwoLines
        ds.Tables("Settings").Rows(0)("MaxLengthOneLine") = SettingsClass.MaxLengthOneLine

        ds.Tables("Settings").Rows(0)("FirstTime") = SettingsClass.FirstTime
        ds.Tables("Settings").Rows(0)("VideoAutoPlay") = SettingsClass.VideoAutoPlay

        ds.Tables("Settings").Rows(0)("FirstTime") = SettingsClass.FirstTime
        ds.Tables("Settings").Rows(0)("VideoAutoPlay") = SettingsClass.VideoAutoPlay


        ds.Tables("Settings").Rows(0)("SeasonEpisodeType") = SettingsClass.SeasonEpisodeType
        ' Changes the field itself to "+", not only the row; WriteToXML turns it back into a space
        ' after a successful write. The column name WorldsSeparator must match the element name in
        ' the file.
        If SettingsClass.WordsSeparator = " " Then
            SettingsClass.WordsSeparator = "+"
        End If
        ds.Tables("Settings").Rows(0)("WorldsSeparator") = SettingsClass.WordsSeparator
        ds.Tables("Settings").Rows(0)("FirstFromVideo") = SettingsClass.FirstFromVideo

        ds.Tables("Settings").Rows(0)("Gap") = SettingsClass.Gap


    End Sub

    ''' <summary>
    ''' Writes the DataSet without its schema and returns True, or shows the error and returns
    ''' False; with no declared return type, callers receive the Boolean as Object.
    ''' </summary>
    Public Shared Function WriteToXML()
        ' Only the field is converted here; the row is not refreshed, so UpdateDS must run first
        ' for changed settings to reach the file.
        If SettingsClass.WordsSeparator = " " Then
            SettingsClass.WordsSeparator = "+"
        End If

        Try
            ds.WriteXml(Path.GetDirectoryName(Application.ExecutablePath) & "\" & "Settings.xml", XmlWriteMode.IgnoreSchema)
            ' Restores the in-memory space; if WriteXml throws, this step is skipped and the field
            ' keeps "+".
            If SettingsClass.WordsSeparator = "+" Then
                SettingsClass.WordsSeparator = " "
            End If
            Return True


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error saving the settings", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads the file into the DataSet, then maps each column onto its field.
    ''' </summary>
    Public Shared Sub ReadFromXML()
        Try
            Dim fl As New FileInfo(Path.GetDirectoryName(Application.ExecutablePath) & "\" & "Settings.xml")
            ' A missing file is created from the default XML. A failure to create it is ignored
            ' here; the ReadXml below then throws into the outer handler, which applies
            ' SetDefaults.
            If Not fl.Exists Then
                Try
                    Dim stwr As StreamWriter = fl.CreateText()
                    stwr.Write(SettingsClass.getDefaultSettingsFile())
                    stwr.Close()
                    stwr = Nothing
                Catch ex As Exception
                End Try
            End If
            ds.ReadXml(fl.FullName)

            ' The cell holds the name written by UpdateDS; any other text, including an empty
            ' value, falls back to Encoding.Default.
            Select Case ds.Tables("Settings").Rows(0)("EncodingRead")
                Case "Default" : SettingsClass.EncodingRead = System.Text.Encoding.Default
                Case "Unicode" : SettingsClass.EncodingRead = System.Text.Encoding.Unicode
                Case "ASCII" : SettingsClass.EncodingRead = System.Text.Encoding.ASCII
                Case "UTF32" : SettingsClass.EncodingRead = System.Text.Encoding.UTF32
                Case "UTF7" : SettingsClass.EncodingRead = System.Text.Encoding.UTF7
                Case "UTF8" : SettingsClass.EncodingRead = System.Text.Encoding.UTF8
                Case "Unicode Big Endian" : SettingsClass.EncodingRead = System.Text.Encoding.BigEndianUnicode
                Case Else : SettingsClass.EncodingRead = System.Text.Encoding.Default
            End Select

            Select Case ds.Tables("Settings").Rows(0)("EncodingWrite")
                Case "Default" : SettingsClass.EncodingWrite = System.Text.Encoding.Default
                Case "Unicode" : SettingsClass.EncodingWrite = System.Text.Encoding.Unicode
                Case "ASCII" : SettingsClass.EncodingWrite = System.Text.Encoding.ASCII
                Case "UTF32" : SettingsClass.EncodingWrite = System.Text.Encoding.UTF32
                Case "UTF7" : SettingsClass.EncodingWrite = System.Text.Encoding.UTF7
                Case "UTF8" : SettingsClass.EncodingWrite = System.Text.Encoding.UTF8
                Case "Unicode Big Endian" : SettingsClass.EncodingWrite = System.Text.Encoding.BigEndianUnicode
                Case Else : SettingsClass.EncodingWrite = System.Text.Encoding.Default
            End Select


            ' Without a schema the values come back as text and are converted to Integer or Long
            ' on assignment. A missing column or a non-numeric value throws, and the catch resets
            ' everything; for example <Gap>20000</Gap> gives Gap = 20000.
            SettingsClass.DurationPerCharacter = ds.Tables("Settings").Rows(0)("DurationPerCharacter")
            SettingsClass.DurationPerLine = ds.Tables("Settings").Rows(0)("DurationPerLine")
            SettingsClass.MaxLengthTwoLines = ds.Tables("Settings").Rows(0)("MaxLengthTwoLines")
            SettingsClass.MaxLengthOneLine = ds.Tables("Settings").Rows(0)("MaxLengthOneLine")

            SettingsClass.FirstTime = ds.Tables("Settings").Rows(0)("FirstTime")
            SettingsClass.VideoAutoPlay = ds.Tables("Settings").Rows(0)("VideoAutoPlay")

            SettingsClass.SeasonEpisodeType = ds.Tables("Settings").Rows(0)("SeasonEpisodeType")
            ' A "+" in the file becomes a space; any other separator is kept exactly as stored.
            SettingsClass.WordsSeparator = ds.Tables("Settings").Rows(0)("WorldsSeparator")
            If SettingsClass.WordsSeparator = "+" Then
                SettingsClass.WordsSeparator = " "
            End If
            SettingsClass.FirstFromVideo = ds.Tables("Settings").Rows(0)("FirstFromVideo")

            SettingsClass.Gap = ds.Tables("Settings").Rows(0)("Gap")


        Catch ex As Exception
            ' Fields assigned before the failing step are overwritten as well, because SetDefaults
            ' covers every field this method reads; the DataSet keeps whatever was loaded.
            SettingsClass.SetDefaults()
            MessageBox.Show(ex.Message & Environment.NewLine & "Default values have stored.", "Error reading the Settings", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub


    ''' <summary>
    ''' Builds the content written when Settings.xml is missing: an Editor root holding one Settings
    ''' element, which ReadXml turns into the Settings table with a single row. The values match the
    ''' Default fields, with "+" standing for the space separator.
    ''' </summary>
    Public Shared Function getDefaultSettingsFile() As String
        Dim str As String = ""
        str += "<?xml version=""1.0"" standalone=""yes""?>"
        str += "  <Editor>"
        str += "  <Settings>"
        str += "  <EncodingRead>Default</EncodingRead>"
        str += "  <EncodingWrite>Default</EncodingWrite>"
        str += "  <DurationPerCharacter>60</DurationPerCharacter>"
        str += "  <DurationPerLine>70</DurationPerLine>"
        str += "  <MaxLengthTwoLines>90</MaxLengthTwoLines>"
        str += "  <MaxLengthOneLine>50</MaxLengthOneLine>"
        str += "  <FirstTime>1</FirstTime>"
        str += "  <VideoAutoPlay>1</VideoAutoPlay>"
        str += "  <SeasonEpisodeType>1</SeasonEpisodeType>"
        str += "  <WorldsSeparator>+</WorldsSeparator>"
        str += "  <FirstFromVideo>1</FirstFromVideo>"
        str += "  <Gap>20000</Gap>"
        str += "  </Settings>"
        str += "  </Editor>"

        Return str
    End Function

End Class
End Namespace
