Public Class LoginTests
    Inherits NotifierTest

    <Fact>
    Public Sub StartShowsTheTrayIconAndALoginWindowThatWaitsAndExitEndsIt()
        Dim LoginShown, Remembered As Boolean
        Dim Menu As String = ""
        RunProgram(Function()
                       LoginShown = GmailNotifier.My.Forms.LoginForm.Visible
                       Remembered = LoginForm.SavedCredentialsFound Or GmailNotifier.My.Forms.LoginForm.chkBoxPassword.Checked
                       Menu = String.Join(",", MainApplication.AppIcon.ContextMenu.MenuItems.Cast(Of MenuItem).Select(Function(Item) Item.Text))
                       Return MainApplication.AppIcon.Visible
                   End Function)
        Assert.True(LoginShown)
        Assert.False(Remembered)
        Assert.Equal("Options,Exit", Menu)
        Assert.False(MainApplication.AppIcon.Visible)
        Assert.Empty(Popups)
    End Sub

    <Fact>
    Public Sub SavedCredentialsStartTheNotifierAtOnce()
        Login("alice@example.com", "alice-password", True)
        Assert.True(WaitFor(Function() MainApplication.AllEmailsProcessed))
        Dispose()
        Popups.Clear()
        GmailNotifier.My.Settings.Reload()
        GmailNotifier.My.Settings("FeedUrl") = FeedUrl
        RunProgram(Function() MainApplication.AllEmailsProcessed And Popups.Count = 2)
        Assert.Equal(2, Popups.Count)
        Assert.False(GmailNotifier.My.Forms.LoginForm.Visible)
    End Sub

    <Fact>
    Public Sub LoginShowsEachUnreadMessageInAPopupAndTheCountInTheTray()
        Login("alice@example.com", "alice-password")
        Assert.True(WaitFor(Function() MainApplication.AllEmailsProcessed))
        Assert.Equal({"1 of 2|Carol Jones|Lunch on Friday?|Shall we try the new place?",
                      "2 of 2|Dan Smith|Quarterly report|The draft is attached."}, Popups)
        Assert.Contains("2 unread", MainApplication.AppIcon.Text)
        Assert.False(GmailNotifier.My.Forms.LoginForm.Visible)
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefusedAtEachOKAndTwoFailedChecksGiveUp()
        For Attempt As Integer = 1 To 3
            Login("alice@example.com", "wrong")
            Assert.Equal("Unauthenticated user!", GmailNotifier.My.Forms.LoginForm.lblError.Text)
            Assert.True(GmailNotifier.My.Forms.LoginForm.Visible)
        Next
        Login("alice@example.com", "alice-password")
        Assert.True(WaitFor(Function() MainApplication.AllEmailsProcessed And MainApplication.ContinuousTimer.Enabled))
        File.WriteAllText(Mailbox, File.ReadAllText(Mailbox).Replace("alice-password", "changed"))
        Assert.True(WaitFor(Function() MainApplication.AppIcon.Text = "Error! check username/password/internet connection."))
        Assert.False(GmailNotifier.My.Forms.LoginForm.Visible)
    End Sub

    <Fact>
    Public Sub MissingFeedSetsTheErrorText()
        GmailNotifier.My.Settings("FeedUrl") = FeedUrl.Replace("/atom", "/missing")
        Login("alice@example.com", "alice-password")
        Assert.Equal("Error connecting to server", MainApplication.AppIcon.Text)
        Assert.Empty(Popups)
    End Sub

    <Fact>
    Public Sub RememberMyPasswordKeepsTheCredentialsEncryptedUntilUnticked()
        Login("alice@example.com", "alice-password", True)
        Assert.DoesNotContain("alice", GmailNotifier.My.Settings.Username & GmailNotifier.My.Settings.Password)
        Using NextStart As New LoginForm
            NextStart.Show()
            Assert.True(LoginForm.SavedCredentialsFound)
            Assert.Equal("alice@example.com", NextStart.cmbUsername.Text)
            Assert.Equal("alice-password", NextStart.txtPassword.Text)
        End Using
        Login("alice@example.com", "alice-password", False)
        Using NextStart As New LoginForm
            NextStart.Show()
            Assert.False(LoginForm.SavedCredentialsFound)
            Assert.Equal("", NextStart.cmbUsername.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PeriodicCheckShowsOnlyMailNotShownBefore()
        Login("alice@example.com", "alice-password")
        Assert.True(WaitFor(Function() MainApplication.AllEmailsProcessed And MainApplication.ContinuousTimer.Enabled))
        File.AppendAllText(Mailbox, "mail|alice@example.com|4|Erin Lee|erin@example.com|2026-12-15T10:05:00Z|Train tickets|Booked." & vbLf)
        Assert.True(WaitFor(Function() Popups.Count = 3 And MainApplication.AllEmailsProcessed))
        Assert.Equal("1 of 1|Erin Lee|Train tickets|Booked.", Popups(2))
        Assert.False(WaitFor(Function() Popups.Count > 3 Or Not MainApplication.ContinuousTimer.Enabled, 3))
    End Sub

    <Fact>
    Public Sub ChangeLoginClosesTheNotifierAndStartsOneForTheOtherAccount()
        Login("alice@example.com", "alice-password")
        Assert.True(WaitFor(Function() Popups.Count = 1))
        GmailNotifier.My.Forms.OptionsForm.Show()
        GmailNotifier.My.Forms.OptionsForm.btnChangeLogin.PerformClick()
        Assert.True(GmailNotifier.My.Forms.LoginForm.Visible)
        Login("bob@example.com", "bob-password")
        Assert.True(WaitFor(Function() MainApplication.AllEmailsProcessed))
        Assert.Equal({"Carol Jones", "Frank Moore"}, Popups.Select(Function(Popup) Popup.Split("|"c)(1)))
        Assert.DoesNotContain("Carol Jones", Application.OpenForms.OfType(Of NotificationForm).Select(Function(Popup) Popup.lblAuthor.Text))
        Assert.Contains("1 unread", MainApplication.AppIcon.Text)
    End Sub
End Class
