Imports System.Reflection

''' <summary>
''' Runs each test from a first run's settings against the feed server stand-in, with a mailbox of
''' its own, and closes what the test left open.
''' </summary>
Public MustInherit Class NotifierTest
    Implements IDisposable

    Protected Shared ReadOnly Mailbox As String = Path.GetTempFileName()
    Protected Shared FeedUrl As String
    Private Shared Server As Net.HttpListener
    ' One line a popup seen: count|author|subject|summary.
    Protected Popups As New List(Of String)
    Private SeenPopups As New HashSet(Of Form)

    Public Sub New()
        If Server Is Nothing Then
            Dim Port As Integer = New Random().Next(20000, 40000)
            Server = Global.FeedServer.FeedServer.Start(Port, Mailbox)
            FeedUrl = "http://127.0.0.1:" & Port & "/mail/feed/atom"
        End If
        File.WriteAllLines(Mailbox, {
            "account|alice@example.com|alice-password",
            "account|bob@example.com|bob-password",
            "mail|alice@example.com|1|Carol Jones|carol@example.com|2026-12-15T08:12:00Z|Lunch on Friday?|Shall we try the new place?",
            "mail|alice@example.com|2|Dan Smith|dan@example.com|2026-12-15T09:30:00Z|Quarterly report|The draft is attached.",
            "mail|bob@example.com|3|Frank Moore|frank@example.com|2026-12-15T07:45:00Z|Build is green again|The nightly build passed."})
        ' A first run: no user settings file (Mono keeps it in a folder named after the running program).
        For Each Company As String In Directory.GetDirectories(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData))
            For Each Folder As String In Directory.GetDirectories(Company, Path.GetFileName(Assembly.GetEntryAssembly.Location) & "_*")
                Directory.Delete(Folder, True)
            Next
        Next
        GmailNotifier.My.Settings.Reload()
        GmailNotifier.My.Settings("FeedUrl") = FeedUrl
        GetType(LoginForm).GetField("TotalTries", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, 0)
        MainApplication.breakTimer.Interval = 100
        MainApplication.ContinuousTimer.Interval = 300
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        MainApplication.breakTimer.Stop()
        MainApplication.ContinuousTimer.Stop()
        For Each OpenForm As Form In Application.OpenForms.Cast(Of Form).ToList
            OpenForm.Dispose()
        Next
        MainApplication.ClearOldEmailList()
    End Sub

    ' Types into the login window and clicks OK, as a user does.
    Protected Sub Login(ByVal Username As String, ByVal Password As String, Optional ByVal Remember As Boolean = False)
        GmailNotifier.My.Forms.LoginForm.Show()
        GmailNotifier.My.Forms.LoginForm.cmbUsername.Text = Username
        GmailNotifier.My.Forms.LoginForm.txtPassword.Text = Password
        GmailNotifier.My.Forms.LoginForm.chkBoxPassword.Checked = Remember
        GmailNotifier.My.Forms.LoginForm.btnOK.PerformClick()
    End Sub

    ' Lets the program's timers run, noting each popup, until Condition holds (False after Seconds).
    Protected Function WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 30) As Boolean
        Dim Deadline As DateTime = DateTime.Now.AddSeconds(Seconds)
        Do
            Application.DoEvents()
            NotePopups()
            If Condition() Then Return True
            Threading.Thread.Sleep(10)
        Loop While DateTime.Now < Deadline
        Return False
    End Function

    Private Sub NotePopups()
        For Each Popup As NotificationForm In Application.OpenForms.OfType(Of NotificationForm).ToList
            If SeenPopups.Add(Popup) Then
                Popups.Add(Popup.lblcountMail.Text & "|" & Popup.lblAuthor.Text & "|" & Popup.lblSubject.Text & "|" & Popup.lblSummary.Text)
            End If
        Next
    End Sub

    ' Runs Sub Main until Done holds, then ends it with the tray menu's Exit.
    Protected Sub RunProgram(ByVal Done As Func(Of Boolean))
        Dim Deadline As DateTime = DateTime.Now.AddSeconds(30)
        Using Watcher As New Timer With {.Interval = 50}
            AddHandler Watcher.Tick, Sub()
                                         NotePopups()
                                         If Done() OrElse DateTime.Now > Deadline Then
                                             Watcher.Stop()
                                             MainApplication.AppIcon.ContextMenu.MenuItems(1).PerformClick()
                                         End If
                                     End Sub
            Watcher.Start()
            MainApplication.Main()
        End Using
    End Sub

    ' Clicks OK on each message box that Action shows.
    Protected Sub ClosingMessageBoxes(ByVal Action As Action)
        Using Closer As New Timer With {.Interval = 100}
            AddHandler Closer.Tick, Sub()
                                        For Each Box As Form In Application.OpenForms.Cast(Of Form).Where(Function(OpenForm) OpenForm.Modal).ToList
                                            Box.Close()
                                        Next
                                    End Sub
            Closer.Start()
            Action()
        End Using
    End Sub
End Class
