<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.webLogin = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'webLogin
        '
        Me.webLogin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.webLogin.Location = New System.Drawing.Point(0, 0)
        Me.webLogin.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webLogin.Name = "webLogin"
        Me.webLogin.Size = New System.Drawing.Size(832, 669)
        Me.webLogin.TabIndex = 0
        '
        'frmLogin
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(832, 669)
        Me.Controls.Add(Me.webLogin)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.Text = "YouTubeログイン"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents webLogin As System.Windows.Forms.WebBrowser
End Class
