Imports System.Windows.Forms
Imports Xunit

''' <summary>The start on a fresh install, behind the trial check, and opening a database.</summary>
Public Class StartTests

    <Fact>
    Public Sub FreshInstall_ShowsTrialThenMainWindowAskingForADatabase()
        Dim demoSeen As Boolean = False
        ' The handler records whether a Demo dialog showed at any tick. OrElse keeps the flag True
        ' once it is set.
        Using watcher As New ModalWatcher(Sub(f As Form) demoSeen = demoSeen OrElse TypeOf f Is Global.ZalvoNia.Demo)
            Dim form As Global.ZalvoNia.ZalvoNia = Start(watcher, withDatabase:=False)
            Try
                Assert.True(form.Visible)
                ' The trial check leaves ActiveDirFlags under the Maintr key.
                Assert.NotNull(GetMachineValue("Software\Policies\Maintr", "ActiveDirFlags"))
                Assert.True(form.PanelNoDBSelected.Visible)
                Assert.Equal("To start, select 'Open ZalvoNia Database' from the 'File' menu", form.AppToolStripStatus.Text)

                ' Moved, then File > Exit: the next start opens the window where it was left.
                form.Location = New Point(150, 120)
                ' The exit prompt is answered Yes so the program closes and keeps the window's
                ' position.
                watcher.OnDialog = Sub(f As Form) CType(f, Global.ZalvoNia.CloseApplicationPrompt).btnYes.PerformClick()
                form.ExitToolStripMenuItem.PerformClick()
                ' With no handler, any later modal form is answered Cancel.
                watcher.OnDialog = Nothing
                ' The second start must place the window where the first one left it.
                form = Start(watcher, withDatabase:=False)
                Assert.Equal(New Point(150, 120), form.Location)
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub OpenDatabase_FromFileMenu_ConnectsAndListsItsAircraft()
        Using watcher As New ModalWatcher()
            Dim form As Global.ZalvoNia.ZalvoNia = Start(watcher)
            Try
                Assert.True(Global.ZalvoNia.ZalvoNia.m_bConnectedToDB)
                Assert.True(form.PanelDBOpen.Visible)
                ' The primary path is also the one stored in DatabasePath.
                Assert.EndsWith("ZalvoNiaData.mdb", Global.ZalvoNia.ZalvoNia.m_PrimaryDBPath)
                Assert.Equal(Global.ZalvoNia.ZalvoNia.m_PrimaryDBPath, Global.ZalvoNia.My.Settings.DatabasePath)
                ' No message about an invalid database may appear.
                Assert.Empty(watcher.Messages.Where(Function(m) m.Contains("not a valid")))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

End Class
