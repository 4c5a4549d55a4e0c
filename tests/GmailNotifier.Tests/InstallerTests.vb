Imports Microsoft.Win32

Public Class InstallerTests

    <Fact>
    Public Sub InstallAddsTheRunValueWithGmailNotifiersOwnPath()
        Const Run As String = "HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Run"
        Registry.SetValue(Run, "GmailNotifier.Net", "")
        Using Installer As New GmailNotifierInstaller
            Installer.Install(New Hashtable)
        End Using
        Assert.Equal(GetType(GmailNotifierInstaller).Assembly.Location, Registry.GetValue(Run, "GmailNotifier.Net", Nothing))
    End Sub
End Class
