' Runs during installation through the installer framework: Install first calls the base
' installer, then encrypts the appSettings section of this assembly's own config file, then adds
' the assembly path under the machine-wide Run key so Windows launches it at each user logon. Both
' steps use the executing assembly's location.
Imports System.ComponentModel
Imports System.Configuration
Imports System.Configuration.Install
Imports System.Reflection
Imports Microsoft.Win32

<RunInstaller(True)> Public Class GmailNotifierInstaller
    Inherits System.Configuration.Install.Installer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

    Public Overloads Overrides Sub Install(ByVal stateSaver As IDictionary)
        MyBase.Install(stateSaver)

        ' DataProtectionConfigurationProvider uses Windows DPAPI, so the encrypted section is tied
        ' to this machine.
        ProtectSection("appSettings", "DataProtectionConfigurationProvider")

        AddLocalKey("GmailNotifier.Net", Assembly.GetExecutingAssembly.Location)
    End Sub

    Private Sub ProtectSection(ByVal sectionName As String, ByVal provider As String)
        Dim settings As Configuration
        Dim section As ConfigurationSection

        settings = ConfigurationManager.OpenExeConfiguration(Assembly.GetExecutingAssembly.Location)
        section = settings.GetSection(sectionName)

        ' Skips a missing section or one already protected, so running Install again neither
        ' re-encrypts nor rewrites the file.
        If Not (section Is Nothing OrElse section.SectionInformation.IsProtected) Then
            section.SectionInformation.ProtectSection(provider)
            settings.Save()
        End If
    End Sub

    Private Sub AddLocalKey(ByVal name As String, ByVal path As String)
        ' Writing under HKLM needs administrator rights; an existing value with the same name is
        ' overwritten.
        Using key As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            key.SetValue(name, path)
        End Using
    End Sub
End Class
