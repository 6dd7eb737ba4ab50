Option Strict On
Option Explicit On
Option Infer Off

Imports System.Threading

Public Class Form1

#Region "Declarations"

    Private K_SLEEP_INTERVAL As Integer = 300 ' 0.3 seconds
    Private K_MAX_LOOP As Integer = 5000      ' 5 seconds

#End Region

#Region "Form1 Events"

    ''' <summary>
    ''' All work runs here, and every path ends in Environment.Exit, so the form never stays open.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intTStart As Integer

        ' Set the cursor to busy
        Me.Cursor = Cursors.AppStarting

        ' Clear environment variable
        Environment.SetEnvironmentVariable("ZalvoNiaLoaded", "", EnvironmentVariableTarget.User)

        ' Create new process
        Dim MyPrg As New Process()

        ' Setup the process
        MyPrg.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        ' The path is built from the launcher's own folder, not the working directory, with the
        ' system's separator, so that the started program finds the libraries beside it.
        MyPrg.StartInfo.FileName = IO.Path.Combine(My.Application.Info.DirectoryPath, "ZalvoNia2.exe")

        ' Run process
        Try
            MyPrg.Start()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Unable to launch ZalvoNia application!" & vbNewLine & vbNewLine & vbNewLine & "Please report.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Environment.Exit(-1) ' Exit with error code -1
        End Try

        ' While-Loop
        intTStart = 0 ' Reset to zero
        ' Waits in 300 ms steps until the flag is seen or the counter reaches 5000, which is at
        ' most 17 sleeps (5100 ms). The exit code is 0 either way.
        While ((Not (ZalvoNiaLoaded()) And (intTStart < K_MAX_LOOP)))
            ' Wait for 0.3 seconds
            Thread.Sleep(K_SLEEP_INTERVAL)
            ' Increase counter
            intTStart += K_SLEEP_INTERVAL
        End While

        ' Exit with no error
        Environment.Exit(0) ' Exit with no error

    End Sub

#End Region

#Region "Form1 Functions"

    ''' <summary>
    ''' Checks if ZalvoNia is loaded.
    ''' </summary>
    Private Function ZalvoNiaLoaded() As Boolean

        ' Check if environment variable is empty (not set).
        If String.IsNullOrEmpty(Environment.GetEnvironmentVariable("ZalvoNiaLoaded", EnvironmentVariableTarget.User)) Then
            ' An empty value counts as not loaded. A value that is found is cleared for the next
            ' launch.
            Return False
        End If

        ' Clear the environment variable
        Environment.SetEnvironmentVariable("ZalvoNiaLoaded", "", EnvironmentVariableTarget.User)

        ' Return true
        Return True
    End Function

#End Region

End Class
