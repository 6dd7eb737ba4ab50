' Stores a form's size and position as four integers under a per-form key in the current user's
' registry hive, and restores them later. The constructor opens or creates the key once, and both
' methods then share it.
Imports Microsoft.Win32

Public Class FormSettingStore

    Sub New(ByVal registryPath As String, ByVal formName As String)
        _RegPath = registryPath
        _FormName = formName
        ' The path and form name are joined with no separator, so the caller's path must end with
        ' one.
        Key = Registry.CurrentUser.CreateSubKey(registryPath & FormName)
    End Sub

    Private _RegPath As String
    Public ReadOnly Property RegistryPath() As String
        Get
            Return _RegPath
        End Get
    End Property

    Private _FormName As String
    Public ReadOnly Property FormName() As String
        Get
            Return _FormName
        End Get
    End Property

    Private Key As RegistryKey
    Sub SaveSettings(ByVal form As Windows.Forms.Form)
        ' If left or top is below -2000, nothing is saved, so the last stored values are kept.
        If form.Left < -2000 Or form.Top < -2000 Then
            Return
        End If

        Try
            Key.SetValue("Height", form.Height)
            Key.SetValue("Width", form.Width)
            Key.SetValue("Left", form.Left)
            Key.SetValue("Top", form.Top)
        Catch
            ' can't find the registry path... form should only be opened at least once
        End Try

    End Sub
    Sub ApplySettings(ByVal form As Windows.Forms.Form)
        ' Any coordinate outside -2000..5000 stops the whole restore, size included. For example,
        ' a stored Left of 6000 returns before Height is read.
        If CInt(Key.GetValue("Left", form.Left)) > 5000 Then Return
        If CInt(Key.GetValue("Left", form.Left)) < -2000 Then Return
        If CInt(Key.GetValue("Top", form.Top)) > 5000 Then Return
        If CInt(Key.GetValue("Top", form.Top)) < -2000 Then Return

        ' A saved position is kept: Mono would centre a CenterScreen form after its Load.
        If Key.GetValue("Left") IsNot Nothing Then form.StartPosition = Windows.Forms.FormStartPosition.Manual
        ' A missing value falls back to the form's current one, so a form that was never saved
        ' keeps its own size.
        form.Height = CInt(Key.GetValue("Height", form.Height))
        form.Width = CInt(Key.GetValue("Width", form.Width))
        form.Left = CInt(Key.GetValue("Left", form.Left))
        form.Top = CInt(Key.GetValue("Top", form.Top))
    End Sub
End Class
