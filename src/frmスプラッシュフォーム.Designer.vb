Partial Public Class frmスプラッシュフォーム
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblVersionInfo As System.Windows.Forms.Label
    Friend WithEvents lblCopyrightc As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Private WithEvents tim表示時間 As System.Windows.Forms.Timer

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更することができます。
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblVersionInfo = New System.Windows.Forms.Label
        Me.lblCopyrightc = New System.Windows.Forms.Label
        Me.tim表示時間 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(24, 72)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(504, 92)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "タイトル"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVersionInfo
        '
        Me.lblVersionInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVersionInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblVersionInfo.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblVersionInfo.Location = New System.Drawing.Point(20, 248)
        Me.lblVersionInfo.Name = "lblVersionInfo"
        Me.lblVersionInfo.Size = New System.Drawing.Size(504, 44)
        Me.lblVersionInfo.TabIndex = 1
        Me.lblVersionInfo.Text = "versionInfo"
        '
        'lblCopyrightc
        '
        Me.lblCopyrightc.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCopyrightc.BackColor = System.Drawing.Color.Transparent
        Me.lblCopyrightc.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCopyrightc.Location = New System.Drawing.Point(20, 320)
        Me.lblCopyrightc.Name = "lblCopyrightc"
        Me.lblCopyrightc.Size = New System.Drawing.Size(504, 20)
        Me.lblCopyrightc.TabIndex = 2
        Me.lblCopyrightc.Text = "Copyrightc"
        Me.lblCopyrightc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tim表示時間
        '
        Me.tim表示時間.Interval = 2000
        '
        'frmスプラッシュフォーム
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(544, 344)
        Me.Controls.Add(Me.lblCopyrightc)
        Me.Controls.Add(Me.lblVersionInfo)
        Me.Controls.Add(Me.lblTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmスプラッシュフォーム"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmスプラッシュフォーム"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
