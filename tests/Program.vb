Imports System.Reflection
Imports TELVILIO.EasySubtitlesSynchronizer

''' <summary>Starts the program's main form as the program does and reaches its handlers.</summary>
Public Module Program
    Public ReadOnly Folder As String = Path.GetDirectoryName(Application.ExecutablePath)

    ''' <summary>
    ''' Shows a new Form1 (Form1_Load runs). The test runner's own arguments reach Form1 as a
    ''' command line, so it reports "TELVILIO.Tests.dll" as a subtitles file it cannot open.
    ''' </summary>
    Public Function StartForm() As Form1
        TELVILIO.EasySubtitlesSynchronizer.My.Settings.TimesToSupport = 0
        Dim f As New Form1()
        UI.Run(Sub()
                   f.Show()
                   WaitFor(Function() UI.Shown.Count > 0)
               End Sub)
        Assert.Contains("Error loading Sutitles file", UI.Shown.Single())
        Return f
    End Function

    ''' <summary>Pumps the message loop until the condition holds (at most 10 s, or the given milliseconds).</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal limit As Integer = 10000)
        Dim watch = Diagnostics.Stopwatch.StartNew()
        Do Until condition() OrElse watch.ElapsedMilliseconds > limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Calls a private member of the form, e.g. a handler.</summary>
    Public Function Inv(ByVal f As Form, ByVal name As String, ParamArray args() As Object) As Object
        Dim m As MethodInfo = f.GetType().GetMethods(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).First(Function(x) x.Name = name AndAlso x.GetParameters().Length = args.Length)
        Try
            Return m.Invoke(f, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>
    ''' Puts a fake xdg-open first on PATH; each call adds a line "argument count:arguments" to the
    ''' returned file.
    ''' </summary>
    Public Function FakeOpener() As String
        Dim dir As String = UI.TempDir()
        Dim opener As String = Path.Combine(dir, "xdg-open")
        File.WriteAllText(opener, "#!/bin/sh" & vbLf & "echo ""$#:$*"" >> '" & dir & "/opened'" & vbLf)
        Diagnostics.Process.Start("chmod", "+x """ & opener & """").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", dir & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return Path.Combine(dir, "opened")
    End Function

    ''' <summary>The lines the fake opener wrote, once there are at least count of them.</summary>
    Public Function Opened(ByVal record As String, ByVal count As Integer) As String()
        WaitFor(Function() File.Exists(record) AndAlso File.ReadAllLines(record).Length >= count)
        Return If(File.Exists(record), File.ReadAllLines(record), New String() {})
    End Function

    ''' <summary>Calls a handler with (sender, EventArgs.Empty), inside UI.Run so its message boxes are closed.</summary>
    Public Sub Click(ByVal f As Form, ByVal handler As String)
        UI.Run(Sub() Inv(f, handler, f, EventArgs.Empty))
    End Sub
End Module

Public Module Sample
    ''' <summary>
    ''' 22 subtitles 2.5 s apart: 5 overlaps 6, 8 is too long, a 30 s gap before 12, 15 is short,
    ''' every third has a second line.
    ''' </summary>
    Public Function TwentyTwo() As Object()
        Dim subs As New List(Of Object)
        Dim start As Integer = 2000
        For i As Integer = 1 To 22
            Dim text As String = "Line number " & i
            If i = 8 Then text = "This is a very long line of subtitle text that goes on and on, and on further"
            If i Mod 3 = 0 Then text &= "|second line"
            If i = 12 Then start += 30000
            subs.AddRange({start, start + If(i = 5, 4000, If(i = 15, 300, 2000)), text})
            start += 2500
        Next
        Return subs.ToArray()
    End Function

    ''' <summary>Writes the sample as Show.Name.S01E05.srt in a new folder and opens it in the form.</summary>
    Public Function OpenSample(ByVal f As Form1) As String
        Dim file As String = Path.Combine(UI.TempDir(), "Show.Name.S01E05.srt")
        IO.File.WriteAllText(file, SrtText(vbCrLf, TwentyTwo()))
        UI.Run(Sub() Inv(f, "OpenSubtitlesFile", file, ""))
        Return file
    End Function
End Module

''' <summary>A started Form1, closed after each test.</summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected ReadOnly f As Form1 = StartForm()

    Public Sub Dispose() Implements IDisposable.Dispose
        UI.Run(Sub() f.Close())
    End Sub

    Protected ReadOnly Property Subs As TELVILIO.Subtitles.SubtitlesClass
        Get
            Return Form1.m_workingProj.Subtitles
        End Get
    End Property
End Class
