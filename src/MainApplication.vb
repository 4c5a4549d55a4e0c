Imports GmailReaderClassLibrary

''' <summary>
''' The start of the program: the tray icon with its menu, the login window, and the mail loop that
''' reads the unread-mail feed, shows each new message in a popup and checks again every few minutes.
''' </summary>
Module MainApplication
    Public Username As String = ""
    Public Password As String = ""
    Public AllEmailsProcessed As Boolean = False
    Public EmailsProcessedCount As Integer = 0
    Public NotifierShown As Boolean = False
    Public MailIcon As Icon
    Public AppIcon As New NotifyIcon
    Public WithEvents breakTimer As New Timer
    Public WithEvents ContinuousTimer As New Timer

    Private Reader As New GmailReader
    Private OldEmailList As New List(Of String)
    Private EmailsToShow As New List(Of GmailMessage)
    Private Notifier As NotificationForm

    <STAThread()> _
    Public Sub Main()
        Application.EnableVisualStyles()
        MailIcon = My.Resources.Mail
        AppIcon.Icon = MailIcon
        AppIcon.Text = "GmailNotifier"
        AppIcon.ContextMenu = New ContextMenu(New MenuItem() {New MenuItem("Options", AddressOf Options_Click), New MenuItem("Exit", AddressOf Exit_Click)})
        AppIcon.Visible = True
        ' The settings keep list indexes, as OptionsForm.UpdateEmailInterval saves them.
        ContinuousTimer.Interval = My.Resources.Interval.Split(",")(My.Settings.CheckMailInterval)
        breakTimer.Interval = My.Resources.ShowMsgInterval.Split(",")(My.Settings.ShowMessageForSeconds)
        LoginForm.Show()
        If LoginForm.SavedCredentialsFound Then
            LoginForm.btnOK.PerformClick()
        End If
        Application.Run()
    End Sub

    Private Sub Options_Click(ByVal sender As Object, ByVal e As EventArgs)
        OptionsForm.Show()
    End Sub

    Private Sub Exit_Click(ByVal sender As Object, ByVal e As EventArgs)
        AppIcon.Visible = False
        Application.Exit()
    End Sub

    Public Sub ConnectToServer()
        Reader.Read(My.Settings.FeedUrl, Username, Password)
    End Sub

    ' Keeps for showing the messages that were not shown before, and adds them to the old list.
    Public Sub SetOldEmailList()
        EmailsToShow.Clear()
        For Each Email As GmailMessage In Reader.Messages
            If Not OldEmailList.Contains(Email.Id) Then
                EmailsToShow.Add(Email)
                OldEmailList.Add(Email.Id)
            End If
        Next
    End Sub

    Public Sub ClearOldEmailList()
        OldEmailList.Clear()
    End Sub

    Public Sub ShowEmailsInNotifier()
        MailIcon = My.Resources.Mail
        AppIcon.Icon = MailIcon
        AppIcon.Text = "You have " & Reader.FullCount & " unread email(s)"
        If EmailsToShow.Count = 0 Then
            AllEmailsProcessed = True
        Else
            ShowNextEmail()
        End If
    End Sub

    Private Sub ShowNextEmail()
        Dim Email As GmailMessage = EmailsToShow(EmailsProcessedCount)
        EmailsProcessedCount += 1
        Notifier = New NotificationForm
        Notifier.lblcountMail.Text = EmailsProcessedCount & " of " & EmailsToShow.Count
        Notifier.lblAuthor.Text = Email.AuthorName
        Notifier.lblSubject.Text = Email.Title
        Notifier.lblSummary.Text = Email.Summary
        Notifier.Show()
        NotifierShown = True
    End Sub

    ' "Show message for": once the shown popup has faded in, its own timer's next tick, brought
    ' forward here, switches it to closing, and the next one comes.
    Private Sub breakTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles breakTimer.Tick
        If NotifierShown AndAlso Notifier.LoadingCompleted Then
            Notifier.myTimer.Interval = 29
            NotifierShown = False
            If EmailsProcessedCount < EmailsToShow.Count Then
                ShowNextEmail()
            Else
                AllEmailsProcessed = True
            End If
        End If
    End Sub

    ' "Check email every": the feed is read again as at login; only messages not shown before pop up.
    Private Sub ContinuousTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ContinuousTimer.Tick
        LoginForm.StartNotifier()
    End Sub

    ' Closes the popup that the old login left showing, so the new notifier can start.
    Public Function CreateNewNotifier() As Boolean
        If NotifierShown Then Notifier.Close()
        NotifierShown = False
        Return True
    End Function
End Module
