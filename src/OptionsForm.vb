' Lets the user change mail-check and message-display intervals, startup registration, and
' notification sound. On load, the interval arrays are filled from comma-separated resource
' strings, the combo selections are restored from app settings, and the sound controls are synced
' from user settings. Clicking Update writes the combo indices back to app settings. It then
' applies the matching array entries to the MainApplication timers and edits the Run registry key.
' Sound choices are saved to My.Settings as soon as they change.
Imports System.ComponentModel
Imports System.Media
Public Class OptionsForm

    Private Intervals() As String
    Private ShowMessageForSeconds() As String

    Private Sub OptionsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Positions the form in the centre of the screen
        Me.Left = (Windows.Forms.SystemInformation.WorkingArea.Size.Width / 2) - (Me.Width / 2)
        Me.Top = (Windows.Forms.SystemInformation.WorkingArea.Size.Height / 2) - (Me.Height / 2)

        cmbBoxStartup.SelectedIndex = 0

        ' Each array entry lines up with a combo position, so index 2 picks the third
        ' comma-separated value.
        Intervals = My.Resources.Interval.Split(",")
        ShowMessageForSeconds = My.Resources.ShowMsgInterval.Split(",")

        ' The stored values are the combo indices written by UpdateEmailInterval, not interval
        ' lengths.
        CheckUpdateEmailInterval()

        OpenSoundFileDialog.CheckFileExists = True
        txtSoundFilename.Text = My.Settings.SounfFilePath

        ' Setting chkBoxPlaySound.Checked here can raise its CheckedChanged handler. That handler
        ' saves the same value and calls back in, but the second assignment changes nothing, so it
        ' stops there.
        SetSoundOptions()
    End Sub

    Private Sub btnChangeLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeLogin.Click
        Me.Close()
        ' The form is closed before LoginForm is shown, so only the login form stays open.
        LoginForm.Show()
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Try
            ' Intervals are saved before the registry is touched, so a registry failure still
            ' leaves the new intervals in place.
            UpdateEmailInterval()
            ' Index 0 leaves the registry unchanged. Indices 1 and 2 add a Run entry for all users
            ' or the current user, and 3 and 4 remove it.
            If cmbBoxStartup.SelectedIndex = 1 Then
                AddLocalKey("GmailNotifier.Net", System.Reflection.Assembly.GetEntryAssembly.Location)
            ElseIf cmbBoxStartup.SelectedIndex = 2 Then
                AddCurrentKey("GmailNotifier.Net", System.Reflection.Assembly.GetEntryAssembly.Location)
            ElseIf cmbBoxStartup.SelectedIndex = 3 Then
                RemoveLocalKey("GmailNotifier.Net")
            ElseIf cmbBoxStartup.SelectedIndex = 4 Then
                RemoveCurrentKey("GmailNotifier.Net")
            End If
            MessageBox.Show("Changes saved successfully!")
            Me.Close()
        Catch ex As Exception
            ' Any exception from the steps above lands here, and the form stays open.
            MessageBox.Show("Following error occurred in updating registry" + vbCr + vbCr + ex.Message + vbCr + vbCr + "please run this application as administrator" + vbCr + "or report us at admin@notifier.example")
        End Try
    End Sub

    'Checks the current value of interval before showing 
    'the email options and updates accordingly
    Private Sub CheckUpdateEmailInterval()
        cmbBoxMinutes.SelectedIndex = LoginForm.GetKeyValueFromAppSettings("CheckMailInterval")
        cmbBoxSeconds.SelectedIndex = LoginForm.GetKeyValueFromAppSettings("ShowMessageForSeconds")
    End Sub

    'Updates the values in config file when update button clicked
    Private Sub UpdateEmailInterval()
        LoginForm.SetKeyValueInAppSettings("CheckMailInterval", cmbBoxMinutes.SelectedIndex.ToString)
        ' The array entry is a string and is converted implicitly to the timer's numeric Interval.
        ' A missing or non-numeric entry throws into btnUpdate's Catch.
        MainApplication.ContinuousTimer.Interval = Intervals(cmbBoxMinutes.SelectedIndex)
        LoginForm.SetKeyValueInAppSettings("ShowMessageForSeconds", cmbBoxSeconds.SelectedIndex.ToString)
        MainApplication.breakTimer.Interval = ShowMessageForSeconds(cmbBoxSeconds.SelectedIndex)
    End Sub

    Private Sub chkBoxLogin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    'Section to modify the local/current_user registry as per the user's option
    Private Sub AddLocalKey(ByVal name As String, ByVal path As String)
        ' Values under the Run key launch the named executable at logon. Writing under
        ' LocalMachine usually needs administrator rights.
        Using regkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            regkey.SetValue(name, path)
        End Using
    End Sub

    Private Sub AddCurrentKey(ByVal name As String, ByVal path As String)
        Using regkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            regkey.SetValue(name, path)
        End Using
    End Sub

    Private Sub RemoveLocalKey(ByVal name As String)
        Using regkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            ' Passing False means no exception is raised when the value is already absent.
            regkey.DeleteValue(name, False)
        End Using
    End Sub

    Private Sub RemoveCurrentKey(ByVal name As String)
        Using regkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            regkey.DeleteValue(name, False)
        End Using
    End Sub


    Private Sub OpenSoundFileDialog_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenSoundFileDialog.FileOk
        ' CheckFileExists is set True on load, so this branch runs each time the dialog accepts a
        ' file.
        If OpenSoundFileDialog.CheckFileExists Then
            txtSoundFilename.Text = OpenSoundFileDialog.FileName
            My.Settings.SounfFilePath = OpenSoundFileDialog.FileName
            My.Settings.Save()
        End If

    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        OpenSoundFileDialog.ShowDialog()
    End Sub

    Private Sub btnPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlay.Click
        Try
            Dim sound As New System.Media.SoundPlayer
            sound.SoundLocation = My.Settings.SounfFilePath
            ' The text "Play default sound" marks the default choice, so the embedded notify
            ' resource is played instead of a file.
            If sound.SoundLocation = "Play default sound" Then sound.Stream = My.Resources.notify
            ' Load throws for a missing or unreadable file, which shows the error message instead.
            sound.Load()
            sound.Play()
        Catch ex As Exception
            MessageBox.Show("Couldn't play selected file!")
        End Try
    End Sub

    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        ' Stores the same marker text that btnPlay_Click checks for.
        My.Settings.SounfFilePath = "Play default sound"
        txtSoundFilename.Text = "Play default sound"
        My.Settings.Save()
    End Sub

    Private Sub chkBoxPlaySound_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBoxPlaySound.CheckedChanged
        If chkBoxPlaySound.Checked Then
            My.Settings.PlaySoundWithNotifier = True
            My.Settings.Save()
            SetSoundOptions()
        Else
            My.Settings.PlaySoundWithNotifier = False
            My.Settings.Save()
            SetSoundOptions()
        End If
    End Sub

    ''' <summary>
    ''' Enables the file controls only while sound playback is on. It also keeps the checkbox
    ''' matching the saved setting.
    ''' </summary>
    Protected Sub SetSoundOptions()
        If My.Settings.PlaySoundWithNotifier Then
            txtSoundFilename.Enabled = True
            btnBrowse.Enabled = True
            btnPlay.Enabled = True
            btnDefault.Enabled = True
            chkBoxPlaySound.Checked = True
        Else
            txtSoundFilename.Enabled = False
            btnBrowse.Enabled = False
            btnPlay.Enabled = False
            btnDefault.Enabled = False
            chkBoxPlaySound.Checked = False
        End If
    End Sub

End Class
