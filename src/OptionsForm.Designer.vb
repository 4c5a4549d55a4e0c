<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionsForm))
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnChangeLogin = New System.Windows.Forms.Button
        Me.cmbBoxStartup = New System.Windows.Forms.ComboBox
        Me.lblCheckEmail = New System.Windows.Forms.Label
        Me.cmbBoxMinutes = New System.Windows.Forms.ComboBox
        Me.lblMins = New System.Windows.Forms.Label
        Me.lblSecs = New System.Windows.Forms.Label
        Me.cmbBoxSeconds = New System.Windows.Forms.ComboBox
        Me.lblShowMsgFor = New System.Windows.Forms.Label
        Me.OpenSoundFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.txtSoundFilename = New System.Windows.Forms.TextBox
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkBoxPlaySound = New System.Windows.Forms.CheckBox
        Me.btnDefault = New System.Windows.Forms.Button
        Me.btnPlay = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(262, 320)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(75, 23)
        Me.btnUpdate.TabIndex = 3
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnChangeLogin
        '
        Me.btnChangeLogin.Location = New System.Drawing.Point(144, 320)
        Me.btnChangeLogin.Name = "btnChangeLogin"
        Me.btnChangeLogin.Size = New System.Drawing.Size(112, 23)
        Me.btnChangeLogin.TabIndex = 2
        Me.btnChangeLogin.Text = "Change Login"
        Me.btnChangeLogin.UseVisualStyleBackColor = True
        '
        'cmbBoxStartup
        '
        Me.cmbBoxStartup.AutoCompleteCustomSource.AddRange(New String() {"Run at startup for current user", "Run at startup for all users...", "Do not run at startup..."})
        Me.cmbBoxStartup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBoxStartup.FormattingEnabled = True
        Me.cmbBoxStartup.Items.AddRange(New Object() {"Startup options...", "Run at startup for all users...", "Run at startup for current user...", "Do not run at startup for all users...", "Do not run at startup for current user"})
        Me.cmbBoxStartup.Location = New System.Drawing.Point(43, 25)
        Me.cmbBoxStartup.Name = "cmbBoxStartup"
        Me.cmbBoxStartup.Size = New System.Drawing.Size(216, 21)
        Me.cmbBoxStartup.TabIndex = 0
        '
        'lblCheckEmail
        '
        Me.lblCheckEmail.AutoSize = True
        Me.lblCheckEmail.Location = New System.Drawing.Point(40, 66)
        Me.lblCheckEmail.Name = "lblCheckEmail"
        Me.lblCheckEmail.Size = New System.Drawing.Size(94, 13)
        Me.lblCheckEmail.TabIndex = 4
        Me.lblCheckEmail.Text = "Check email every"
        '
        'cmbBoxMinutes
        '
        Me.cmbBoxMinutes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBoxMinutes.FormattingEnabled = True
        Me.cmbBoxMinutes.Items.AddRange(New Object() {"1", "2", "3", "5", "10", "15"})
        Me.cmbBoxMinutes.Location = New System.Drawing.Point(138, 63)
        Me.cmbBoxMinutes.Name = "cmbBoxMinutes"
        Me.cmbBoxMinutes.Size = New System.Drawing.Size(60, 21)
        Me.cmbBoxMinutes.TabIndex = 1
        '
        'lblMins
        '
        Me.lblMins.AutoSize = True
        Me.lblMins.Location = New System.Drawing.Point(205, 68)
        Me.lblMins.Name = "lblMins"
        Me.lblMins.Size = New System.Drawing.Size(50, 13)
        Me.lblMins.TabIndex = 2
        Me.lblMins.Text = "Minute(s)"
        '
        'lblSecs
        '
        Me.lblSecs.AutoSize = True
        Me.lblSecs.Location = New System.Drawing.Point(205, 94)
        Me.lblSecs.Name = "lblSecs"
        Me.lblSecs.Size = New System.Drawing.Size(55, 13)
        Me.lblSecs.TabIndex = 4
        Me.lblSecs.Text = "Second(s)"
        '
        'cmbBoxSeconds
        '
        Me.cmbBoxSeconds.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBoxSeconds.FormattingEnabled = True
        Me.cmbBoxSeconds.Items.AddRange(New Object() {"1.0", "1.5", "2.0", "2.5", "3.0", "3.5", "4.0", "4.5", "5.0"})
        Me.cmbBoxSeconds.Location = New System.Drawing.Point(138, 89)
        Me.cmbBoxSeconds.Name = "cmbBoxSeconds"
        Me.cmbBoxSeconds.Size = New System.Drawing.Size(60, 21)
        Me.cmbBoxSeconds.TabIndex = 3
        '
        'lblShowMsgFor
        '
        Me.lblShowMsgFor.AutoSize = True
        Me.lblShowMsgFor.Location = New System.Drawing.Point(40, 92)
        Me.lblShowMsgFor.Name = "lblShowMsgFor"
        Me.lblShowMsgFor.Size = New System.Drawing.Size(94, 13)
        Me.lblShowMsgFor.TabIndex = 8
        Me.lblShowMsgFor.Text = "Show message for"
        '
        'OpenSoundFileDialog
        '
        Me.OpenSoundFileDialog.AddExtension = False
        Me.OpenSoundFileDialog.DefaultExt = "wav"
        Me.OpenSoundFileDialog.Filter = "Wav File*.wav|*.wav"
        '
        'txtSoundFilename
        '
        Me.txtSoundFilename.Location = New System.Drawing.Point(28, 45)
        Me.txtSoundFilename.Name = "txtSoundFilename"
        Me.txtSoundFilename.Size = New System.Drawing.Size(155, 20)
        Me.txtSoundFilename.TabIndex = 1
        Me.txtSoundFilename.Text = "Play default sound"
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(183, 44)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = "Browse..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.chkBoxPlaySound)
        Me.Panel1.Controls.Add(Me.btnDefault)
        Me.Panel1.Controls.Add(Me.btnPlay)
        Me.Panel1.Controls.Add(Me.btnBrowse)
        Me.Panel1.Controls.Add(Me.txtSoundFilename)
        Me.Panel1.Location = New System.Drawing.Point(26, 184)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(313, 118)
        Me.Panel1.TabIndex = 1
        '
        'chkBoxPlaySound
        '
        Me.chkBoxPlaySound.AutoSize = True
        Me.chkBoxPlaySound.Location = New System.Drawing.Point(31, 18)
        Me.chkBoxPlaySound.Name = "chkBoxPlaySound"
        Me.chkBoxPlaySound.Size = New System.Drawing.Size(193, 17)
        Me.chkBoxPlaySound.TabIndex = 0
        Me.chkBoxPlaySound.Text = "Play sound with notification window"
        Me.chkBoxPlaySound.UseVisualStyleBackColor = True
        '
        'btnDefault
        '
        Me.btnDefault.Location = New System.Drawing.Point(65, 76)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(112, 23)
        Me.btnDefault.TabIndex = 3
        Me.btnDefault.Text = "Set default"
        Me.btnDefault.UseVisualStyleBackColor = True
        '
        'btnPlay
        '
        Me.btnPlay.Location = New System.Drawing.Point(183, 76)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(75, 23)
        Me.btnPlay.TabIndex = 4
        Me.btnPlay.Text = "Play"
        Me.btnPlay.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cmbBoxStartup)
        Me.Panel2.Controls.Add(Me.lblCheckEmail)
        Me.Panel2.Controls.Add(Me.lblSecs)
        Me.Panel2.Controls.Add(Me.cmbBoxMinutes)
        Me.Panel2.Controls.Add(Me.cmbBoxSeconds)
        Me.Panel2.Controls.Add(Me.lblMins)
        Me.Panel2.Controls.Add(Me.lblShowMsgFor)
        Me.Panel2.Location = New System.Drawing.Point(26, 21)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(313, 139)
        Me.Panel2.TabIndex = 0
        '
        'OptionsForm
        '
        Me.AcceptButton = Me.btnUpdate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 364)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnChangeLogin)
        Me.Controls.Add(Me.btnUpdate)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OptionsForm"
        Me.Text = "Gmail Notifier Options"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnChangeLogin As System.Windows.Forms.Button
    Friend WithEvents cmbBoxStartup As System.Windows.Forms.ComboBox
    Friend WithEvents lblCheckEmail As System.Windows.Forms.Label
    Friend WithEvents cmbBoxMinutes As System.Windows.Forms.ComboBox
    Friend WithEvents lblMins As System.Windows.Forms.Label
    Friend WithEvents lblSecs As System.Windows.Forms.Label
    Friend WithEvents cmbBoxSeconds As System.Windows.Forms.ComboBox
    Friend WithEvents lblShowMsgFor As System.Windows.Forms.Label
    Friend WithEvents OpenSoundFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtSoundFilename As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnPlay As System.Windows.Forms.Button
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents chkBoxPlaySound As System.Windows.Forms.CheckBox
End Class
