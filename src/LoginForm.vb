Imports GmailReaderClassLibrary
Imports System.Windows.Forms.SystemInformation
Imports System.Threading

''' <summary>
''' Collects a mail account's username and password, optionally remembers them in application
''' settings, and starts the mail notifier held in MainApplication's shared members. On load the
''' form centers itself and fills its fields from stored settings. OK copies the fields into shared
''' state, stops any running notifier timers and calls StartNotifier. Stored values are encrypted
''' with EncryptionManager, using a password, salt and key that are themselves kept in settings, and
''' the literal "test" marks a value as unset. StartNotifier connects and lists mail, then starts
''' breakTimer and startContinuousTimer; that timer's tick hands over to
''' MainApplication.ContinuousTimer once all emails are processed.
''' </summary>
Public Class LoginForm
    Dim CloseDownNotifierThread As Thread
    ''' <summary>
    ''' Counts StartNotifier attempts. It is reset to 0 after a success and before a fresh start, so
    ''' a third call without a reset shows the error icon instead of connecting.
    ''' </summary>
    Shared TotalTries As Integer = 0
    Public Shared SavedCredentialsFound As Boolean = False
    Dim passwordManager As New RandomPassword
    Dim encManager As New EncryptionManager
    Public Shared Username As String = ""
    Public Shared Password As String = ""
    Private Shared RememberMe As Boolean = False
    Private Sub LoginForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centers the form in the screen's working area; for example, a working width of 1280 and
        ' a form width of 300 give Left = 640 - 150 = 490.
        Me.Left = (WorkingArea.Size.Width / 2) - (Me.Width / 2)
        Me.Top = (WorkingArea.Size.Height / 2) - (Me.Height / 2)
        SavedCredentialsFound = CheckSavedUserCredentials()
    End Sub
    ''' <summary>
    ''' Picks one of five stored values and decrypts it with the stored encryption password, salt
    ''' and key.
    ''' </summary>
    Public Function GetKeyValueFromUserSettings(ByVal Key As String) As String
        Dim KeyValue As String = ""
        If Key = "Username" Then
            KeyValue = My.Settings.Username
        ElseIf Key = "Password" Then
            KeyValue = My.Settings.Password
        ElseIf Key = "EncPassword" Then
            KeyValue = My.Settings.EncPassword
        ElseIf Key = "EncSalt" Then
            KeyValue = My.Settings.EncSalt
        ElseIf Key = "EncKey" Then
            KeyValue = My.Settings.EncKey
        End If
        ' A value equal to "test" is returned as it stands without decryption. A "test" written
        ' through SetKeyValueInUserSettings is stored encrypted, so it is decrypted here and still
        ' comes back as "test".
        If KeyValue <> "test" Then
            Return EncryptionManager.Decrypt(KeyValue, My.Settings.EncPassword, My.Settings.EncSalt, "MD5", 2, My.Settings.EncKey, 256)
        Else
            Return "test"
        End If
    End Function
    Public Sub SetKeyValueInUserSettings(ByVal Key As String, ByVal KeyValue As String)
        ' On the first write the encryption password, salt and key still hold "test", so they are
        ' generated here. The Save at the end of this method persists them together with the
        ' value, so later Decrypt calls use the same material.
        If My.Settings.EncPassword = "test" Then
            SetEncryptionAppSettings()
        End If
        Dim EncKeyValue As String = EncryptionManager.Encrypt(KeyValue, My.Settings.EncPassword, My.Settings.EncSalt, "MD5", 2, My.Settings.EncKey, 256)
        If Key = "Username" Then
            My.Settings.Username = EncKeyValue
        ElseIf Key = "Password" Then
            My.Settings.Password = EncKeyValue
        ElseIf Key = "EncPassword" Then
            My.Settings.EncPassword = EncKeyValue
        ElseIf Key = "EncSalt" Then
            My.Settings.EncSalt = EncKeyValue
        ElseIf Key = "EncKey" Then
            My.Settings.EncKey = EncKeyValue
        End If
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Returns the setting as a String. Any key other than the two listed reaches End Function
    ''' without a Return and yields Nothing.
    ''' </summary>
    Public Function GetKeyValueFromAppSettings(ByVal Key As String) As String
        If Key = "CheckMailInterval" Then
            Return My.Settings.CheckMailInterval
        ElseIf Key = "ShowMessageForSeconds" Then
            Return My.Settings.ShowMessageForSeconds
        End If
    End Function
    Public Sub SetKeyValueInAppSettings(ByVal Key As String, ByVal KeyValue As String)
        If Key = "CheckMailInterval" Then
            My.Settings.CheckMailInterval = KeyValue
        ElseIf Key = "ShowMessageForSeconds" Then
            My.Settings.ShowMessageForSeconds = KeyValue
        End If
        ' Settings are saved even when the key matched neither branch.
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Generates strings of 8, 11 and 16 characters. Nothing is saved here; the calling method
    ''' saves.
    ''' </summary>
    Private Sub SetEncryptionAppSettings()
        My.Settings.EncPassword = RandomPassword.Generate(8)
        My.Settings.EncSalt = RandomPassword.Generate(11)
        My.Settings.EncKey = RandomPassword.Generate(16)
    End Sub
    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Credentials count as saved only when both the username and the password differ from "test".
    ''' The shared Username and Password are overwritten in either case.
    ''' </summary>
    Private Function CheckSavedUserCredentials() As Boolean
        Username = GetKeyValueFromUserSettings("Username")
        Password = GetKeyValueFromUserSettings("Password")
        If (Username <> "test") And (Password <> "test") Then
            cmbUsername.Text = Username
            txtPassword.Text = Password
            chkBoxPassword.Checked = True
            RememberMe = True
            Return True
        Else
            chkBoxPassword.Checked = False
            RememberMe = False
            Return False
        End If
    End Function
    ''' <summary>
    ''' When Remember is off, the fields are cleared and both stored values are overwritten with
    ''' "test", so the next load treats them as absent.
    ''' </summary>
    Public Sub SaveUserCredentials()
        If RememberMe Then
            SetKeyValueInUserSettings("Username", Username)
            SetKeyValueInUserSettings("Password", Password)
        Else
            cmbUsername.Text = ""
            txtPassword.Text = ""
            SetKeyValueInUserSettings("Username", "test")
            SetKeyValueInUserSettings("Password", "test")
        End If
    End Sub
    ''' <summary>
    ''' Stops all three timers before a new login, so no tick from the previous session runs with
    ''' the new credentials. It also resets the retry count and clears the old email list.
    ''' </summary>
    Private Sub CloseDownCurrentNotifier()
        MainApplication.breakTimer.Enabled = False
        startContinuousTimer.Enabled = False
        MainApplication.ContinuousTimer.Enabled = False
        TotalTries = 0
        MainApplication.ClearOldEmailList()
    End Sub
    Private Sub SetUserCredentials()
        Username = cmbUsername.Text
        Password = txtPassword.Text
        If chkBoxPassword.Checked Then
            RememberMe = True
        Else
            RememberMe = False
        End If
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' The form is hidden first. If a notifier is already running, it is torn down, and a
            ' new one starts only when CreateNewNotifier returns True.
            Me.Hide()
            SetUserCredentials()
            If MainApplication.breakTimer.Enabled Or MainApplication.ContinuousTimer.Enabled Then
                CloseDownCurrentNotifier()
                If MainApplication.CreateNewNotifier() Then
                    StartNotifier()
                End If
            Else
                TotalTries = 0
                StartNotifier()
            End If
        Catch ex As Exception
            ' Moves the label up 8 pixels each time this path runs, to make room for the longer
            ' message.
            lblError.Location = New Point(lblError.Location.X, lblError.Location.Y - 8)
            lblError.Text = "Error in application, please contact helpdesk@alertdesk.example"
            ClearCredentials()
            MessageBox.Show(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub
    Private Sub ClearCredentials()
        cmbUsername.Select()
        cmbUsername.Text = ""
        txtPassword.Text = ""
    End Sub
    ''' <summary>
    ''' Credentials and counters are pushed to MainApplication before ConnectToServer. The
    ''' credentials are saved only after connecting and showing mail succeed, so a failed login is
    ''' never remembered.
    ''' </summary>
    Public Sub StartNotifier()
        Try
            If TotalTries < 2 Then
                TotalTries += 1
                lblError.Text = ""
                MainApplication.Username = Username
                MainApplication.Password = Password
                MainApplication.AllEmailsProcessed = False
                MainApplication.EmailsProcessedCount = 0
                MainApplication.NotifierShown = False
                MainApplication.ConnectToServer()
                MainApplication.SetOldEmailList()
                MainApplication.ShowEmailsInNotifier()
                SaveUserCredentials()
                MainApplication.breakTimer.Start()
                startContinuousTimer.Start()
                TotalTries = 0
            Else
                Me.Hide()
                MainApplication.MailIcon = My.Resources.EmailError
                MainApplication.AppIcon.Icon = MainApplication.MailIcon
                MainApplication.AppIcon.Text = "Error! check username/password/internet connection."
            End If
        Catch ex As Exception
            Me.Show()
            ' The error is classified by searching the exception message for the text 401 or 404.
            ' In every case the form is shown again and the fields are cleared, so the user can
            ' retry.
            If ex.Message.IndexOf("401") <> -1 Then
                lblError.Text = "Unauthenticated user!"
            ElseIf ex.Message.IndexOf("404") <> -1 Then
                MainApplication.AppIcon.Icon = My.Resources.EmailError
                MainApplication.AppIcon.Text = "Error connecting to server"
            Else
                lblError.Location = New Point(lblError.Location.X, lblError.Location.Y - 8)
                lblError.Text = "Error in application, please contact helpdesk@alertdesk-net.example"
                MessageBox.Show(ex.Message & vbCrLf & ex.StackTrace)
            End If
            ClearCredentials()
        End Try
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Polls until MainApplication reports that all emails are processed, then starts the
    ''' continuous timer and stops itself. This keeps continuous checking from starting in the
    ''' middle of the first batch.
    ''' </summary>
    Private Sub startContinuousTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles startContinuousTimer.Tick
        If MainApplication.AllEmailsProcessed Then
            MainApplication.ContinuousTimer.Enabled = True
            MainApplication.ContinuousTimer.Start()
            startContinuousTimer.Stop()
        End If
    End Sub
End Class
