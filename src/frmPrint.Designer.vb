Partial Class frmPrint
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナーで生成されたコード "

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

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Friend WithEvents btnキャンセル As System.Windows.Forms.Button
    Friend WithEvents lbl印刷中 As System.Windows.Forms.Label
    Friend WithEvents lblファイル名 As System.Windows.Forms.Label
    Friend WithEvents lbl件数 As System.Windows.Forms.Label
    Friend WithEvents lblComment As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnキャンセル = New System.Windows.Forms.Button
        Me.lbl印刷中 = New System.Windows.Forms.Label
        Me.lblファイル名 = New System.Windows.Forms.Label
        Me.lbl件数 = New System.Windows.Forms.Label
        Me.lblComment = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnキャンセル
        '
        Me.btnキャンセル.Location = New System.Drawing.Point(364, 72)
        Me.btnキャンセル.Name = "btnキャンセル"
        Me.btnキャンセル.Size = New System.Drawing.Size(88, 24)
        Me.btnキャンセル.TabIndex = 1
        Me.btnキャンセル.Text = "印刷中止"
        '
        'lbl印刷中
        '
        Me.lbl印刷中.Location = New System.Drawing.Point(4, 4)
        Me.lbl印刷中.Name = "lbl印刷中"
        Me.lbl印刷中.Size = New System.Drawing.Size(208, 16)
        Me.lbl印刷中.TabIndex = 1
        Me.lbl印刷中.Text = "下記のファイルを印刷中です。"
        '
        'lblファイル名
        '
        Me.lblファイル名.BackColor = System.Drawing.Color.White
        Me.lblファイル名.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblファイル名.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblファイル名.Location = New System.Drawing.Point(4, 20)
        Me.lblファイル名.Name = "lblファイル名"
        Me.lblファイル名.Size = New System.Drawing.Size(448, 48)
        Me.lblファイル名.TabIndex = 0
        Me.lblファイル名.Text = "ファイル名"
        '
        'lbl件数
        '
        Me.lbl件数.Location = New System.Drawing.Point(224, 4)
        Me.lbl件数.Name = "lbl件数"
        Me.lbl件数.Size = New System.Drawing.Size(228, 16)
        Me.lbl件数.TabIndex = 3
        Me.lbl件数.Text = "1/10"
        Me.lbl件数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblComment
        '
        Me.lblComment.ForeColor = System.Drawing.Color.Red
        Me.lblComment.Location = New System.Drawing.Point(8, 76)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(336, 20)
        Me.lblComment.TabIndex = 4
        Me.lblComment.Text = "キャンセル受付ました。"
        '
        'frmPrint
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(458, 99)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.lbl件数)
        Me.Controls.Add(Me.lblファイル名)
        Me.Controls.Add(Me.lbl印刷中)
        Me.Controls.Add(Me.btnキャンセル)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrint"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "印刷中....."
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
