<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lsbxChannels = New System.Windows.Forms.ListBox()
        Me.picbIcon = New System.Windows.Forms.PictureBox()
        Me.lablChannel = New System.Windows.Forms.Label()
        Me.lablTitle = New System.Windows.Forms.Label()
        Me.webPlayer = New System.Windows.Forms.WebBrowser()
        Me.chkbPower = New System.Windows.Forms.CheckBox()
        Me.butnConfig = New System.Windows.Forms.Button()
        Me.butnLogin = New System.Windows.Forms.Button()
        Me.tmrPlay = New System.Windows.Forms.Timer(Me.components)
        CType(Me.picbIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lsbxChannels
        '
        Me.lsbxChannels.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lsbxChannels.FormattingEnabled = True
        Me.lsbxChannels.ItemHeight = 12
        Me.lsbxChannels.Location = New System.Drawing.Point(8, 8)
        Me.lsbxChannels.Name = "lsbxChannels"
        Me.lsbxChannels.Size = New System.Drawing.Size(200, 460)
        Me.lsbxChannels.TabIndex = 0
        '
        'picbIcon
        '
        Me.picbIcon.Location = New System.Drawing.Point(216, 8)
        Me.picbIcon.Name = "picbIcon"
        Me.picbIcon.Size = New System.Drawing.Size(32, 32)
        Me.picbIcon.TabIndex = 1
        Me.picbIcon.TabStop = False
        '
        'lablChannel
        '
        Me.lablChannel.Location = New System.Drawing.Point(256, 8)
        Me.lablChannel.Name = "lablChannel"
        Me.lablChannel.Size = New System.Drawing.Size(536, 32)
        Me.lablChannel.TabIndex = 2
        Me.lablChannel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lablTitle
        '
        Me.lablTitle.Location = New System.Drawing.Point(216, 44)
        Me.lablTitle.Name = "lablTitle"
        Me.lablTitle.Size = New System.Drawing.Size(576, 20)
        Me.lablTitle.TabIndex = 3
        '
        'webPlayer
        '
        Me.webPlayer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.webPlayer.Location = New System.Drawing.Point(216, 68)
        Me.webPlayer.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webPlayer.Name = "webPlayer"
        Me.webPlayer.ScriptErrorsSuppressed = True
        Me.webPlayer.Size = New System.Drawing.Size(576, 400)
        Me.webPlayer.TabIndex = 4
        '
        'chkbPower
        '
        Me.chkbPower.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkbPower.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkbPower.Location = New System.Drawing.Point(8, 478)
        Me.chkbPower.Name = "chkbPower"
        Me.chkbPower.Size = New System.Drawing.Size(92, 31)
        Me.chkbPower.TabIndex = 5
        Me.chkbPower.Text = "電源"
        Me.chkbPower.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkbPower.UseVisualStyleBackColor = True
        '
        'butnConfig
        '
        Me.butnConfig.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butnConfig.Location = New System.Drawing.Point(602, 478)
        Me.butnConfig.Name = "butnConfig"
        Me.butnConfig.Size = New System.Drawing.Size(92, 31)
        Me.butnConfig.TabIndex = 6
        Me.butnConfig.Text = "設定"
        Me.butnConfig.UseVisualStyleBackColor = True
        '
        'butnLogin
        '
        Me.butnLogin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butnLogin.Location = New System.Drawing.Point(700, 478)
        Me.butnLogin.Name = "butnLogin"
        Me.butnLogin.Size = New System.Drawing.Size(92, 31)
        Me.butnLogin.TabIndex = 7
        Me.butnLogin.Text = "ログイン"
        Me.butnLogin.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 517)
        Me.Controls.Add(Me.butnLogin)
        Me.Controls.Add(Me.butnConfig)
        Me.Controls.Add(Me.chkbPower)
        Me.Controls.Add(Me.webPlayer)
        Me.Controls.Add(Me.lablTitle)
        Me.Controls.Add(Me.lablChannel)
        Me.Controls.Add(Me.picbIcon)
        Me.Controls.Add(Me.lsbxChannels)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "YouTV"
        CType(Me.picbIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lsbxChannels As System.Windows.Forms.ListBox
    Friend WithEvents picbIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lablChannel As System.Windows.Forms.Label
    Friend WithEvents lablTitle As System.Windows.Forms.Label
    Friend WithEvents webPlayer As System.Windows.Forms.WebBrowser
    Friend WithEvents chkbPower As System.Windows.Forms.CheckBox
    Friend WithEvents butnConfig As System.Windows.Forms.Button
    Friend WithEvents butnLogin As System.Windows.Forms.Button
    Friend WithEvents tmrPlay As System.Windows.Forms.Timer
End Class
