Imports System.IO
Imports Xunit

''' <summary>The loader, the licence tool and the example in Microsoft/.</summary>
Public Class ProgramStartTests

    <Fact>
    Public Sub Loader_WithoutMainProgramBesideIt_ReportsAndExitsMinusOne()
        ' Copies only the DLLs and the loader into a new temporary folder, so ZalvoNia2.exe is not
        ' beside the loader there.
        Dim dir As String = NewTempDir()
        For Each f As String In Directory.GetFiles(BinDir, "*.dll").Concat({Path.Combine(BinDir, "ZalvoNiaLoader.exe")})
            File.Copy(f, Path.Combine(dir, Path.GetFileName(f)))
        Next
        Dim p As Process = StartProgram(Path.Combine(dir, "ZalvoNiaLoader.exe"), "")
        Dim box As String = FindWindow("Error", 30000)
        Assert.NotEqual("", box)
        PressKey(box, "Return")
        Assert.True(p.WaitForExit(30000))
        ' An exit code of -1 keeps only its low 8 bits when the process ends, so the shell reads
        ' it as 255.
        Assert.Equal(255, p.ExitCode) ' Environment.Exit(-1) as the shell sees it
    End Sub

    <Fact>
    Public Sub Loader_StartsMainProgramBesideItAndExitsZero()
        ' Clears the registry so the program the loader starts finds a fresh install and opens
        ' with its trial dialog.
        ClearRegistry()
        Dim p As Process = StartProgram(Path.Combine(BinDir, "ZalvoNiaLoader.exe"), "")
        Try
            ' Waits for the loader itself to exit before it looks for the started program's
            ' window.
            Assert.True(p.WaitForExit(60000))
            Assert.Equal(0, p.ExitCode)
            Assert.NotEqual("", FindWindow("ZalvoNia Trial", 30000)) ' the started program's first window
        Finally
            ' pkill -f matches the full command line, so this ends the ZalvoNia2.exe the loader
            ' started, even when an assertion above fails.
            Process.Start("pkill", "-f " & Path.Combine(BinDir, "ZalvoNia2.exe")).WaitForExit()
        End Try
    End Sub

    <Fact>
    Public Sub Tool_WithoutInstallation_SaysNotInstalled()
        ClearRegistry()
        Using watcher As New ModalWatcher(), f As New ZalvoNiaTool.Form1()
            f.Show()
            Application.DoEvents()
            ' Single also requires that the tool showed exactly one message.
            Assert.Contains("ZalvoNia has not been installed.", watcher.Messages.Single())
        End Using
    End Sub

    <Fact>
    Public Sub Tool_ShowsSerialAndRefusesWrongCodes()
        ClearRegistry()
        ' With ActiveDirFlags set, the tool fills its serial field and shows no message.
        SetMachineValue("Software\Policies\Maintr", "ActiveDirFlags", "0123456789ABCDEF")
        Using watcher As New ModalWatcher(), f As New ZalvoNiaTool.Form1()
            f.Show()
            Assert.NotEqual("", f.edSerialNumber.Text)
            Assert.Empty(watcher.Messages)

            ' Each of the four presses below adds one message. The inputs are an empty code, a
            ' short code, a wrong 20-character code, and then the same code again.
            f.edCode.Text = ""
            f.btnOK.PerformClick()
            f.edCode.Text = "abc"
            f.btnOK.PerformClick()
            f.edCode.Text = "zzzzzzzzzzzzzzzzzzzz"
            f.btnOK.PerformClick()
            ' Only OwnerSID changes before the fourth press, and that press is answered with
            ' "already registered" instead of "Invalid".
            SetMachineValue("Software\Policies\Maintr", "OwnerSID", "S-1-5-1-1")
            f.btnOK.PerformClick()

            Assert.Equal(4, watcher.Messages.Count)
            Assert.StartsWith("Please enter the code", watcher.Messages(0))
            Assert.StartsWith("Invalid code entered", watcher.Messages(1))
            Assert.StartsWith("Invalid", watcher.Messages(2))
            Assert.StartsWith("ZalvoNia already registered", watcher.Messages(3))
            ' None of the four refused attempts has written SystemSID.
            Assert.Null(GetMachineValue("Software\Policies\Maintr", "SystemSID"))
        End Using
    End Sub

    <Fact>
    Public Sub Tool_AfterTwoTrialStartsOfTheProgram_StillJudgesTheCode()
        Using watcher As New ModalWatcher()
            ' The second start keeps the registry the first start left, so the trial state carries
            ' over. The assertion after them checks that neither start wrote OwnerSID.
            Finish(Start(watcher, withDatabase:=False))
            Finish(Start(watcher, withDatabase:=False, keepRegistry:=True))
            Assert.Null(GetMachineValue("Software\Policies\Maintr", "OwnerSID"))

            ' The tool shares the watcher with both starts, so its message is the last one
            ' recorded.
            Using f As New ZalvoNiaTool.Form1()
                f.Show()
                f.edCode.Text = "zzzzzzzzzzzzzzzzzzzz"
                f.btnOK.PerformClick()
                Assert.StartsWith("Invalid", watcher.Messages.Last())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub MicrosoftExample_PrintsTheLicenceServersRefusalsAndWhichRecipientsResolve()
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(BinDir, "MicrosoftExample.exe") & """")
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Dim p As Process = Process.Start(psi)
        ' Reading all of stdout before waiting keeps the child from blocking on a full pipe.
        ' RemoveEmptyEntries drops the empty piece after the final line feed.
        Dim lines As String() = p.StandardOutput.ReadToEnd().Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.True(p.WaitForExit(60000))
        Assert.Equal(0, p.ExitCode)
        Assert.Equal({"Licenses for customer 1001: 0",
                      "Remaining registrations: 0",
                      "Re-register: license 0, error 1",
                      "Activation code: """", expires 0001-01-01",
                      "Recipient maintenance@example.com: resolved",
                      "Recipient Hangar Crew: not resolved",
                      "Recipient : not resolved"}, lines)
    End Sub

End Class
