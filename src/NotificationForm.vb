''' <summary>
''' Shows a notification window that slides up from just below the bottom-right of the working area
''' while fading in, stays ten minutes, then slides back down and fades out before closing. The Load
''' handler positions the form and starts myTimer. Each tick acts on the IsLoading, IsVisible and
''' IsClosing flags, which the tick code moves through in that order. FadeIn and FadeDown move the
''' form 4 pixels and change opacity by 0.05 per tick. The shared FirstTick flag lets the first tick
''' play a sound through PlayExclamation.
''' </summary>
Public Class NotificationForm
    Inherits System.Windows.Forms.Form

    Private IsLoading As Boolean = True
    Public IsVisible As Boolean = False
    Public IsClosing As Boolean = False
    Public LoadingCompleted As Boolean = False

    Public Shared FirstTick As Boolean = False
    Private Sub NotificationForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Subtracting the form width puts it flush with the right edge, e.g. a 1920-pixel working
        ' area and a 300-pixel form give Left 1620.
        Me.Left = (System.Windows.Forms.SystemInformation.WorkingArea.Size.Width - Me.Size.Width)
        ' A Top equal to the working area height starts the form just below the visible bottom, so
        ' FadeIn can raise it.
        Me.Top = System.Windows.Forms.SystemInformation.WorkingArea.Size.Height
        Me.myTimer.Enabled = True
        Me.picAbout.Visible = False
        Me.lblAbout.Visible = False
        Me.lblAboutDeveloper.Visible = False
        FirstTick = True

    End Sub

    Private Sub ShowEmails()
        showTimer.Start()
    End Sub

    Private Sub myTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles myTimer.Tick
        If FirstTick And My.Settings.PlaySoundWithNotifier Then
            PlayExclamation()
        End If
        If IsLoading = True Then
            'For fade in
            FadeIn()
        ElseIf IsVisible = True Then
            'if form already loaded
            IsVisible = False
            ' This branch runs only after the 600000 ms (ten-minute) visible interval. The 29 ms
            ' interval then drives the close animation.
            IsClosing = True
            myTimer.Interval = 29
        ElseIf IsClosing = True Then
            'if it is for closing
            FadeDown()
        End If
    End Sub
    Private Sub FadeIn()
        ' Both opacity and position must finish. With a 1040-pixel working area and a 200-pixel
        ' form, Top must reach 844, which takes 49 steps of 4 pixels from 1040.
        If Opacity < 0.99 Or Me.Top > (System.Windows.Forms.SystemInformation.WorkingArea.Size.Height - Me.Size.Height + 4) Then
            If Opacity < 0.99 Then
                Opacity = Opacity + 0.05
                Me.Update()
            End If
            If Me.Top > (System.Windows.Forms.SystemInformation.WorkingArea.Size.Height - Me.Size.Height + 4) Then
                Me.Top = Me.Top - 4
                Me.TopMost = False          'it is necessary so window moves over all others... it seams like a bug...
                Me.Refresh()
                Me.TopMost = False
            End If
        Else
            'when it is fully visible
            IsLoading = False
            IsVisible = True
            myTimer.Interval = 600000
            Me.TopMost = True
            LoadingCompleted = True

        End If
    End Sub
    Private Sub FadeDown()
        If Opacity > 0.01 Or Me.Top < System.Windows.Forms.SystemInformation.WorkingArea.Size.Height Then
            'minimizing picture
            Opacity = Opacity - 0.05
            Me.Update()
            If Me.Top < System.Windows.Forms.SystemInformation.WorkingArea.Size.Height Then
                Me.Top = Me.Top + 4
                Me.TopMost = False          'it is necessary so window moves over all others... it seams like a bug...
                Me.Refresh()
                Me.TopMost = False
            End If
        Else
            Me.Close()

        End If
    End Sub

    Public Sub PlayExclamation()
        Try
            Dim Player As New System.Media.SoundPlayer
            ' A missing or unreadable file makes Load throw, and the Catch then plays the embedded
            ' sound instead.
            Player.SoundLocation = My.Settings.SounfFilePath
            Player.Load()
            Player.Play()
            FirstTick = False

        Catch ex As Exception
            Dim Player2 As New System.Media.SoundPlayer(My.Resources.notify)
            Player2.Play()
            FirstTick = False
            ' The path that failed is replaced with this text and saved to the user settings.
            My.Settings.SounfFilePath = "Play default sound"
            My.Settings.Save()
        End Try
    End Sub

    ''' <summary>
    ''' These mouse handlers are wired to the form but empty, so hovering changes nothing.
    ''' </summary>
    Private Sub NotificationMouseEnter(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
            Handles MyBase.MouseEnter

    End Sub

    Private Sub NotificationMouseLeave(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) _
                                        Handles MyBase.MouseLeave

    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
   
    Private Sub showTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showTimer.Tick

    End Sub

    Private Sub myTimer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles myTimer2.Tick

    End Sub

    Private Sub picAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picAbout.Click

    End Sub


    
End Class
