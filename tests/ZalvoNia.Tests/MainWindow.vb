Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Mono.Data.Sqlite
Imports Main = ZalvoNia.ZalvoNia

''' <summary>
''' The main program as the user starts it, inside the test process: the installed data folder
''' (install.sh), the start behind the trial dialog, then the program's settings and primary
''' databases pointed at a fresh set in a temporary folder.
''' </summary>
Public Module MainWindow

    ''' <summary>CommonApplicationData\ZalvoNia under Mono.</summary>
    Public ReadOnly InstallDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ZalvoNia")

    ''' <summary>Lays a fresh set of the three databases (install.sh DIR) and returns DIR/ZalvoNia.</summary>
    Public Function NewData() As String
        Dim dir As String = NewTempDir()
        RunInstall(dir)
        Return Path.Combine(dir, "ZalvoNia")
    End Function

    Private Sub RunInstall(ByVal dir As String)
        Dim psi As New ProcessStartInfo("bash", """" & Path.Combine(RootDir, "install.sh") & """ """ & dir & """")
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Dim p As Process = Process.Start(psi)
        p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        If p.ExitCode <> 0 Then Throw New InvalidOperationException("install.sh failed")
    End Sub

    ''' <summary>
    ''' Starts the main window on a fresh install (empty registry unless kept from an earlier
    ''' start, no default database), answering the trial dialog with OK; then points the program's
    ''' settings at a fresh settings database in a temporary folder and, unless told not to, opens
    ''' the primary database beside it through File > Open. The work database stays the installed
    ''' one, where opening an aircraft copies it (Support.BackupRecords).
    ''' </summary>
    Public Function Start(ByVal watcher As ModalWatcher, Optional ByVal withDatabase As Boolean = True, Optional ByVal keepRegistry As Boolean = False) As Main
        If Not keepRegistry Then ClearRegistry()
        RunInstall(Path.GetDirectoryName(InstallDir))
        ' A fresh install's user settings, and the main form's shared fields as a new process has
        ' them (earlier tests in this process changed both).
        ProgramSettingsFiles()
        Global.ZalvoNia.My.MySettings.Default.Reset()
        GetType(Main).TypeInitializer.Invoke(Nothing, Nothing)

        Dim previous As Action(Of Form) = watcher.OnDialog
        watcher.OnDialog = Sub(f As Form)
                               If previous IsNot Nothing Then previous(f)
                               If TypeOf f Is Global.ZalvoNia.Demo AndAlso f.Visible Then f.AcceptButton.PerformClick()
                           End Sub
        Dim form As Main = Global.ZalvoNia.My.MyProject.Forms.ZalvoNia
        form.Show()
        Application.DoEvents()
        watcher.OnDialog = previous

        Dim data As String = NewData()
        Main.m_SettingsDBPath = Path.Combine(data, "ZalvoNia.db")
        Main.m_SettingsConnString = Main.K_CONN_BASE_STR & Main.m_SettingsDBPath
        If withDatabase Then OpenDatabase(form, watcher, Path.Combine(data, "ZalvoNiaData.mdb"))
        Return form
    End Function

    ''' <summary>The user settings files of this test process, apart from the test host's own.</summary>
    Private ReadOnly SettingsDir As String = NewTempDir()

    ''' <summary>
    ''' Points Mono's provider of the program's user settings at the configuration ZalvoNia2.exe
    ''' runs with (it takes the entry assembly's, here the test host's) and at user settings files
    ''' of this process, and returns the files it reads and writes.
    ''' </summary>
    Public Function ProgramSettingsFiles() As Configuration.ExeConfigurationFileMap
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim provider As Object = Global.ZalvoNia.My.MySettings.Default.Providers("LocalFileSettingsProvider")
        Dim impl As Object = provider.GetType().GetField("impl", flags).GetValue(provider)
        impl.GetType().GetMethod("CreateExeMap", flags).Invoke(impl, Nothing)
        Dim map = CType(impl.GetType().GetField("exeMapCurrent", flags).GetValue(impl), Configuration.ExeConfigurationFileMap)
        map.ExeConfigFilename = Path.Combine(BinDir, "ZalvoNia2.exe.config")
        map.LocalUserConfigFilename = Path.Combine(Directory.CreateDirectory(Path.Combine(SettingsDir, "local")).FullName, "user.config")
        map.RoamingUserConfigFilename = Path.Combine(Directory.CreateDirectory(Path.Combine(SettingsDir, "roaming")).FullName, "user.config")
        Return map
    End Function

    ''' <summary>File > Open ZalvoNia Database, choosing the file in the file dialog.</summary>
    Public Sub OpenDatabase(ByVal form As Main, ByVal watcher As ModalWatcher, ByVal file As String)
        Dim previous As Action(Of Form) = watcher.OnDialog
        watcher.OnDialog = Sub(f As Form) ChooseFile(f, file)
        watcher.Answers.Enqueue(DialogResult.No) ' not the default database
        form.OpenDBToolStripMenuItem.PerformClick()
        watcher.OnDialog = previous
    End Sub

    ''' <summary>Types a file name into an open or save dialog and presses its Open/Save button.</summary>
    Public Sub ChooseFile(ByVal dialogForm As Form, ByVal file As String)
        Dim dlg As Object = dialogForm.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialogForm)
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dlg), ComboBox).Text = file
        CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dlg), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' A mouse click (xdotool) at a point of a control where it shows on the screen, the window
    ''' pumped before and after.
    ''' </summary>
    Public Sub MouseClick(ByVal c As Control, ByVal at As Point)
        Pump(200)
        Dim p As Point = c.PointToScreen(at)
        Process.Start("xdotool", "mousemove " & p.X & " " & p.Y & " click 1").WaitForExit()
        Pump(800)
    End Sub

    Private Sub Pump(ByVal ms As Integer)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do While sw.ElapsedMilliseconds < ms
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Closes the main window without the closing prompts, for the next test.</summary>
    Public Sub Finish(ByVal form As Main)
        ' Closing stops the list refresh timer (FormClosing); Dispose alone leaves it ticking into
        ' later jobs when Options restarted it after the start-up had disposed it.
        form.RefreshTimer.Stop()
        form.Dispose()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Disposes the main form's default instance of this thread that dialogs used without a main
    ''' window make when they read the decimal separator through it: its list refresh timer
    ''' would otherwise tick into a later job on this thread.
    ''' </summary>
    Public Sub DropHiddenMainForm()
        Global.ZalvoNia.My.MyProject.Forms.ZalvoNia = Nothing
    End Sub

    ''' <summary>
    ''' Reads a database file the way a test checks it, outside the program; the values fill the
    ''' SQL's ? parameters in order.
    ''' </summary>
    Public Function Query(ByVal file As String, ByVal sql As String, ByVal ParamArray values As Object()) As DataTable
        Using cn As New SqliteConnection("Data Source=" & file)
            cn.Open()
            Dim table As New DataTable()
            Using cmd As New SqliteCommand(sql, cn)
                For Each value As Object In values
                    cmd.Parameters.Add(New SqliteParameter() With {.Value = value})
                Next
                Using reader As SqliteDataReader = cmd.ExecuteReader()
                    table.Load(reader)
                End Using
            End Using
            Return table
        End Using
    End Function

End Module
