Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' CustomRpt1.exe started with its 14 arguments on the work database that opening an aircraft
''' in the main program fills (ReportAircraft, ReportJobTests.vb).
''' </summary>
Public Class CustomReportTests

    Private Shared ReadOnly Exe As String = Path.Combine(BinDir, "CustomRpt1.exe")

    <Fact>
    Public Sub CustomRpt1_ShowsTheDueComponentsOfTheOpenedAircraft()
        Using work As New KeptWorkFile(), watcher As New ModalWatcher()
            Dim form As Global.ZalvoNia.ZalvoNia = StartWithAircraft(watcher)
            Dim p As Process = Nothing
            Try
                ' Airframe (2), by description (2), descending (4), together (2), 30 days.
                p = StartProgram(Exe, """N123RB"" ""Cessna"" ""172S"" ""172S8001"" ""0012.5"" ""1000"" ""800"" ""0"" ""900"" ""2"" ""2"" ""4"" ""2"" ""30""")
                Dim shown As String = ReportText(FindWindow("Custom Report", 30000))

                Assert.Contains("paramTailNum: N123RB" & vbLf & "paramAFMfg: Cessna", shown)
                Assert.Contains("paramAFHourMeter: 12.50", shown)
                Assert.Contains("paramAFLandings: 0", shown)
                ' Components due within its fixed 100 days, on-condition ones left out.
                Assert.Equal({"Fuel pump", "ELT battery", "Brake assembly"}, Descriptions(shown))
            Finally
                If p IsNot Nothing AndAlso Not p.HasExited Then p.Kill()
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CustomRpt1_WithTooFewArguments_SaysInvalidReportStartAndExits300()
        Dim p As Process = StartProgram(Exe, """N123RB"" ""2""")
        Dim box As String = FindWindow("Error Creating Reports", 30000)
        Assert.NotEqual("", box)
        PressKey(box, "Return")
        Assert.True(p.WaitForExit(30000))
        Assert.Equal(300 And 255, p.ExitCode)
    End Sub

    <Fact>
    Public Sub CustomRpt1_WithATailNotInTheWorkDatabase_Exits301()
        Using work As New KeptWorkFile(), watcher As New ModalWatcher()
            Dim form As Global.ZalvoNia.ZalvoNia = StartWithAircraft(watcher)
            Try
                Dim p As Process = StartProgram(Exe, """N999ZZ"" """" """" """" ""0"" ""0"" ""0"" ""0"" ""0"" ""2"" ""2"" ""2"" ""2"" ""30""")
                ' The search's own warning, then the report's error.
                For Each title As String In {"Warning", "Error"}
                    Dim box As String = FindWindow(title, 30000)
                    Assert.NotEqual("", box)
                    PressKey(box, "Return")
                Next
                Assert.True(p.WaitForExit(30000))
                Assert.Equal(301 And 255, p.ExitCode)
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The text the report window shows, copied from it as a user would (Ctrl+A, Ctrl+C), once
    ''' the window has its report.
    ''' </summary>
    Private Shared Function ReportText(ByVal window As String) As String
        Assert.NotEqual("", window)
        Clipboard.Clear()
        Dim text As String = ""
        For attempt As Integer = 1 To 40
            PressKey(window, "ctrl+a")
            PressKey(window, "ctrl+c")
            Threading.Thread.Sleep(250)
            Application.DoEvents() ' takes note of the new owner of the clipboard
            text = Clipboard.GetText().Replace(vbCr, "")
            If text.Contains("[ZalvoNia_ACComponent]") Then Exit For
        Next
        Return text
    End Function

    ''' <summary>The Desc column of the rows under the report's data set, in order.</summary>
    Private Shared Function Descriptions(ByVal shown As String) As String()
        Dim lines As String() = shown.Substring(shown.IndexOf("[ZalvoNia_ACComponent]")).Split(ChrW(10)).Skip(1).Where(Function(l) l.Contains(" | ")).ToArray()
        Dim column As Integer = Array.IndexOf(lines(0).Split("|"c).Select(Function(c) c.Trim()).ToArray(), "Desc")
        Return lines.Skip(1).Select(Function(l) l.Split("|"c)(column).Trim()).ToArray()
    End Function

End Class
