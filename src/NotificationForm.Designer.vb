<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NotificationForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NotificationForm))
        Me.myTimer = New System.Windows.Forms.Timer(Me.components)
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lblcountMail = New System.Windows.Forms.Label()
        Me.lblAuthor = New System.Windows.Forms.Label()
        Me.lblSubject = New System.Windows.Forms.Label()
        Me.lblSummary = New System.Windows.Forms.Label()
        Me.showTimer = New System.Windows.Forms.Timer(Me.components)
        Me.myTimer2 = New System.Windows.Forms.Timer(Me.components)
        Me.lblAbout = New System.Windows.Forms.Label()
        Me.picAbout = New System.Windows.Forms.PictureBox()
        Me.lblAboutDeveloper = New System.Windows.Forms.Label()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAbout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'myTimer
        '
        Me.myTimer.Interval = 29
        '
        'picLogo
        '
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(10, 20)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(33, 25)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.TabIndex = 1
        Me.picLogo.TabStop = False
        '
        'lblcountMail
        '
        Me.lblcountMail.AutoSize = True
        Me.lblcountMail.Location = New System.Drawing.Point(52, 9)
        Me.lblcountMail.MinimumSize = New System.Drawing.Size(87, 0)
        Me.lblcountMail.Name = "lblcountMail"
        Me.lblcountMail.Size = New System.Drawing.Size(87, 13)
        Me.lblcountMail.TabIndex = 2
        '
        'lblAuthor
        '
        Me.lblAuthor.AutoSize = True
        Me.lblAuthor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAuthor.Location = New System.Drawing.Point(138, 9)
        Me.lblAuthor.MaximumSize = New System.Drawing.Size(242, 0)
        Me.lblAuthor.MinimumSize = New System.Drawing.Size(198, 0)
        Me.lblAuthor.Name = "lblAuthor"
        Me.lblAuthor.Size = New System.Drawing.Size(198, 13)
        Me.lblAuthor.TabIndex = 3
        '
        'lblSubject
        '
        Me.lblSubject.AutoSize = True
        Me.lblSubject.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubject.Location = New System.Drawing.Point(53, 22)
        Me.lblSubject.MaximumSize = New System.Drawing.Size(290, 0)
        Me.lblSubject.MinimumSize = New System.Drawing.Size(292, 0)
        Me.lblSubject.Name = "lblSubject"
        Me.lblSubject.Size = New System.Drawing.Size(292, 13)
        Me.lblSubject.TabIndex = 4
        '
        'lblSummary
        '
        Me.lblSummary.AutoSize = True
        Me.lblSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSummary.Location = New System.Drawing.Point(53, 35)
        Me.lblSummary.MaximumSize = New System.Drawing.Size(290, 0)
        Me.lblSummary.MinimumSize = New System.Drawing.Size(292, 0)
        Me.lblSummary.Name = "lblSummary"
        Me.lblSummary.Size = New System.Drawing.Size(292, 13)
        Me.lblSummary.TabIndex = 5
        '
        'showTimer
        '
        Me.showTimer.Interval = 1600
        '
        'myTimer2
        '
        Me.myTimer2.Interval = 25
        '
        'lblAbout
        '
        Me.lblAbout.AutoSize = True
        Me.lblAbout.Location = New System.Drawing.Point(19, 7)
        Me.lblAbout.Name = "lblAbout"
        Me.lblAbout.Size = New System.Drawing.Size(0, 13)
        Me.lblAbout.TabIndex = 6
        '
        'picAbout
        '
        Me.picAbout.BackColor = System.Drawing.Color.White
        Me.picAbout.Image = CType(resources.GetObject("picAbout.Image"), System.Drawing.Image)
        Me.picAbout.Location = New System.Drawing.Point(7, 11)
        Me.picAbout.Name = "picAbout"
        Me.picAbout.Size = New System.Drawing.Size(164, 47)
        Me.picAbout.TabIndex = 7
        Me.picAbout.TabStop = False
        '
        'lblAboutDeveloper
        '
        Me.lblAboutDeveloper.AutoSize = True
        Me.lblAboutDeveloper.Location = New System.Drawing.Point(180, 9)
        Me.lblAboutDeveloper.MaximumSize = New System.Drawing.Size(202, 0)
        Me.lblAboutDeveloper.MinimumSize = New System.Drawing.Size(170, 0)
        Me.lblAboutDeveloper.Name = "lblAboutDeveloper"
        Me.lblAboutDeveloper.Size = New System.Drawing.Size(170, 13)
        Me.lblAboutDeveloper.TabIndex = 8
        '
        'NotificationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ClientSize = New System.Drawing.Size(360, 69)
        Me.Controls.Add(Me.lblAboutDeveloper)
        Me.Controls.Add(Me.picAbout)
        Me.Controls.Add(Me.lblAbout)
        Me.Controls.Add(Me.lblSummary)
        Me.Controls.Add(Me.lblSubject)
        Me.Controls.Add(Me.lblAuthor)
        Me.Controls.Add(Me.lblcountMail)
        Me.Controls.Add(Me.picLogo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(360, 69)
        Me.Name = "NotificationForm"
        Me.Opacity = 0
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Moccasin
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAbout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents myTimer As System.Windows.Forms.Timer
    Friend WithEvents lblcountMail As System.Windows.Forms.Label
    Friend WithEvents lblAuthor As System.Windows.Forms.Label
    Friend WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents lblSummary As System.Windows.Forms.Label
    Friend WithEvents showTimer As System.Windows.Forms.Timer
    Friend WithEvents myTimer2 As System.Windows.Forms.Timer
    Friend WithEvents lblAbout As System.Windows.Forms.Label
    Friend WithEvents picAbout As System.Windows.Forms.PictureBox
    Public WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblAboutDeveloper As System.Windows.Forms.Label
End Class
