Imports System.ComponentModel
Imports System.Reflection
Imports Microsoft.Win32

Public Class OptionsTests
    Inherits NotifierTest

    Private Options As OptionsForm = GmailNotifier.My.Forms.OptionsForm
    Private Wav As String = Path.Combine(Path.GetTempPath, "GmailNotifier.Tests.wav")

    <Fact>
    Public Sub UpdateSavesTheIntervalIndexesAndAppliesThemNowAndAtTheNextStart()
        Options.Show()
        Options.cmbBoxMinutes.SelectedIndex = 3
        Options.cmbBoxSeconds.SelectedIndex = 4
        ClosingMessageBoxes(AddressOf Options.btnUpdate.PerformClick)
        Assert.True(Options.IsDisposed)
        Assert.Equal(300000, MainApplication.ContinuousTimer.Interval)
        Assert.Equal(3000, MainApplication.breakTimer.Interval)
        MainApplication.ContinuousTimer.Interval = 100
        MainApplication.breakTimer.Interval = 100
        GmailNotifier.My.Settings.Reload()
        RunProgram(Function() True)
        Assert.Equal(300000, MainApplication.ContinuousTimer.Interval)
        Assert.Equal(3000, MainApplication.breakTimer.Interval)
        GmailNotifier.My.Forms.OptionsForm.Show()
        Assert.Equal("5", GmailNotifier.My.Forms.OptionsForm.cmbBoxMinutes.Text)
        Assert.Equal("3.0", GmailNotifier.My.Forms.OptionsForm.cmbBoxSeconds.Text)
    End Sub

    <Theory>
    <InlineData(1, 3, "HKEY_LOCAL_MACHINE")>
    <InlineData(2, 4, "HKEY_CURRENT_USER")>
    Public Sub StartupChoicesAddAndRemoveTheRunValueWhileThePlaceholderLeavesIt(ByVal Add As Integer, ByVal Remove As Integer, ByVal Hive As String)
        Dim RunValue As Func(Of Object) = Function() Registry.GetValue(Hive & "\Software\Microsoft\Windows\CurrentVersion\Run", "GmailNotifier.Net", Nothing)
        UpdateStartup(Add)
        Assert.Equal(Assembly.GetEntryAssembly.Location, RunValue())
        UpdateStartup(0)
        Assert.NotNull(RunValue())
        UpdateStartup(Remove)
        Assert.Null(RunValue())
        UpdateStartup(0)
        Assert.Null(RunValue())
    End Sub

    Private Sub UpdateStartup(ByVal Choice As Integer)
        Dim Startup As New OptionsForm
        Startup.Show()
        Startup.cmbBoxStartup.SelectedIndex = Choice
        ClosingMessageBoxes(AddressOf Startup.btnUpdate.PerformClick)
    End Sub

    <Fact>
    Public Sub SoundOptionsSwitchTheControlsAndSaveTheChosenOrDefaultSound()
        Options.Show()
        Options.chkBoxPlaySound.Checked = False
        Assert.False(GmailNotifier.My.Settings.PlaySoundWithNotifier)
        Assert.False(Options.btnBrowse.Enabled Or Options.btnPlay.Enabled Or Options.btnDefault.Enabled)
        Options.chkBoxPlaySound.Checked = True
        Assert.True(Options.btnBrowse.Enabled And Options.btnPlay.Enabled And Options.btnDefault.Enabled)
        Options.OpenSoundFileDialog.FileName = Wav
        GetType(FileDialog).GetMethod("OnFileOk", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Options.OpenSoundFileDialog, {New CancelEventArgs})
        Assert.Equal(Wav, GmailNotifier.My.Settings.SounfFilePath)
        Assert.Equal(Wav, Options.txtSoundFilename.Text)
        Options.btnDefault.PerformClick()
        Assert.Equal("Play default sound", GmailNotifier.My.Settings.SounfFilePath)
    End Sub

    <Fact>
    Public Sub PopupPlaysTheChosenWavOrTheBuiltInSoundWhenThatFails()
        Using Sound As New FileStream(Wav, FileMode.Create)
            GmailNotifier.My.Resources.notify.CopyTo(Sound)
        End Using
        GmailNotifier.My.Settings.SounfFilePath = Wav
        Using Popup As New NotificationForm
            Popup.PlayExclamation()
        End Using
        Assert.Equal(Wav, GmailNotifier.My.Settings.SounfFilePath)
        GmailNotifier.My.Settings.SounfFilePath = Wav & ".missing"
        Using Popup As New NotificationForm
            Popup.PlayExclamation()
        End Using
        Assert.Equal("Play default sound", GmailNotifier.My.Settings.SounfFilePath)
    End Sub
End Class
