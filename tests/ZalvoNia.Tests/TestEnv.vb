Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' What the tests share: where the built programs are, a registry of their own (Mono keeps it
''' in MONO_REGISTRY_PATH), and a watcher that answers the modal windows a job opens.
''' </summary>
Public Module TestEnv

    Public ReadOnly RootDir As String = FindRoot()
    Public ReadOnly BinDir As String = Path.Combine(RootDir, "bin")
    Private ReadOnly RegistryDir As String = UseOwnRegistry()

    Private Function FindRoot() As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(dir, "ZalvoNia.sln"))
            dir = Path.GetDirectoryName(dir.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return dir
    End Function

    ''' <summary>
    ''' Mono reads MONO_REGISTRY_PATH once a process, so this process keeps one registry of its
    ''' own; each test starts it without the values the programs keep (Mono can't reopen a
    ''' deleted key in the same process).
    ''' </summary>
    Private Function UseOwnRegistry() As String
        Dim dir As String = NewTempDir()
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", dir)
        Return dir
    End Function

    Public Sub ClearRegistry()
        For Each name As String In {"Software\Policies\Maintr", "Software\Policies\AppSetting"}
            Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(name)
                For Each value As String In key.GetValueNames()
                    key.DeleteValue(value)
                Next
            End Using
        Next
    End Sub

    ''' <summary>
    ''' Mono shares one handle a key path, and a program's Close of its handle spoils the others:
    ''' tests open, use and close the key at once.
    ''' </summary>
    Public Sub SetMachineValue(ByVal name As String, ByVal value As String, ByVal data As String)
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(name)
            key.SetValue(value, data)
        End Using
    End Sub

    Public Function GetMachineValue(ByVal name As String, ByVal value As String) As Object
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(name)
            Return key.GetValue(value)
        End Using
    End Function

    Public Function NewTempDir() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "zalvonia-test-" & Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>Starts a program of bin/ (or a copy of one) under Mono, as the README does.</summary>
    Public Function StartProgram(ByVal exePath As String, ByVal args As String) As Process
        Dim psi As New ProcessStartInfo("mono", """" & exePath & """ " & args)
        psi.UseShellExecute = False
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Process.Start(psi)
    End Function

    ''' <summary>Waits for a top-level X window whose title is the given text (xdotool).</summary>
    Public Function FindWindow(ByVal title As String, ByVal timeoutMs As Integer) As String
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do While sw.ElapsedMilliseconds < timeoutMs
            Dim psi As New ProcessStartInfo("xdotool", "search --name ""^" & title & "$""")
            psi.UseShellExecute = False
            psi.RedirectStandardOutput = True
            Dim p As Process = Process.Start(psi)
            Dim id As String = p.StandardOutput.ReadToEnd().Trim()
            p.WaitForExit()
            If id <> "" Then Return id.Split(ControlChars.Lf)(0)
            Threading.Thread.Sleep(250)
        Loop
        Return ""
    End Function

    Public Sub PressKey(ByVal windowId As String, ByVal key As String)
        Process.Start("xdotool", "key --window " & windowId & " " & key).WaitForExit()
    End Sub

End Module

''' <summary>
''' Answers the modal windows (message boxes and the program's own dialogs) that open while a job
''' runs on this thread: each message box's text is kept in Messages and the box is answered with
''' the next of Answers (OK when none is left); any other modal form, each time it shows, is
''' handed to OnDialog (Cancel when there is none).
''' </summary>
Public Class ModalWatcher
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Answers As New Queue(Of DialogResult)
    Public OnDialog As Action(Of Form)
    ''' <summary>What went wrong in the work that <see cref="Later"/> ran.</summary>
    Public ReadOnly Failures As New List(Of String)

    Private ReadOnly m_timer As New Timer()
    Private ReadOnly m_known As New List(Of Form)

    Public Sub New(Optional ByVal onDialog As Action(Of Form) = Nothing)
        Me.OnDialog = onDialog
        For Each f As Form In Application.OpenForms
            m_known.Add(f)
        Next
        m_timer.Interval = 100
        AddHandler m_timer.Tick, AddressOf Tick
        m_timer.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        ' A form hidden since (a dialog closed, kept for its next showing) is new again when shown.
        m_known.RemoveAll(Function(f) f.IsDisposed OrElse Not f.Visible)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If m_known.Contains(f) OrElse Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            ElseIf f.Modal Then
                m_known.Add(f)
                If OnDialog IsNot Nothing Then OnDialog(f) Else f.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    ''' <summary>
    ''' Works a dialog after the watcher's tick (the work may open nested dialogs); a failure is
    ''' kept in Failures and closes the dialog, so that the job does not wait on it.
    ''' </summary>
    Public Sub Later(ByVal f As Form, ByVal work As Action)
        f.BeginInvoke(New MethodInvoker(Sub()
                                            Try
                                                work()
                                            Catch ex As Exception
                                                Failures.Add(ex.ToString())
                                                f.DialogResult = DialogResult.Cancel
                                            End Try
                                        End Sub))
    End Sub

    Public Sub AssertNoFailures()
        Assert.True(Failures.Count = 0, String.Join(Environment.NewLine, Failures))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' A tick already queued must not reach the next job's dialogs.
        RemoveHandler m_timer.Tick, AddressOf Tick
        m_timer.Stop()
        m_timer.Dispose()
    End Sub

End Class
