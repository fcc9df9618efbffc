Option Strict Off
Option Explicit On
Partial Class frm印刷確認
#Region "Windows フォーム デザイナで生成されたコード "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub
    'フォームが Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtファイル名 As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn文書詳細 As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnスキップ As System.Windows.Forms.Button
    Friend WithEvents btn印刷中止 As System.Windows.Forms.Button
    Friend WithEvents chk次の文書から確認しない As System.Windows.Forms.CheckBox
    Friend WithEvents lst印刷対象 As System.Windows.Forms.ListBox
    Friend WithEvents rdo選択区分_リスト As System.Windows.Forms.RadioButton
    Friend WithEvents rdo選択区分_ページ As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cbo終了ページ As System.Windows.Forms.ComboBox
    Friend WithEvents cbo開始ページ As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rdoページ指定 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo全て As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rdoアクティブシート As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt印刷部数 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chk次の文書に引き継ぐ As System.Windows.Forms.CheckBox
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm印刷確認))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rdo選択区分_リスト = New System.Windows.Forms.RadioButton
        Me.rdo選択区分_ページ = New System.Windows.Forms.RadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.rdoアクティブシート = New System.Windows.Forms.RadioButton
        Me.cbo終了ページ = New System.Windows.Forms.ComboBox
        Me.cbo開始ページ = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.rdoページ指定 = New System.Windows.Forms.RadioButton
        Me.rdo全て = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.lst印刷対象 = New System.Windows.Forms.ListBox
        Me.txtファイル名 = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btn文書詳細 = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnスキップ = New System.Windows.Forms.Button
        Me.btn印刷中止 = New System.Windows.Forms.Button
        Me.chk次の文書から確認しない = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt印刷部数 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chk次の文書に引き継ぐ = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdo選択区分_リスト)
        Me.GroupBox1.Controls.Add(Me.rdo選択区分_ページ)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.lst印刷対象)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(472, 248)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "印刷範囲"
        '
        'rdo選択区分_リスト
        '
        Me.rdo選択区分_リスト.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo選択区分_リスト.Location = New System.Drawing.Point(16, 120)
        Me.rdo選択区分_リスト.Name = "rdo選択区分_リスト"
        Me.rdo選択区分_リスト.Size = New System.Drawing.Size(120, 16)
        Me.rdo選択区分_リスト.TabIndex = 2
        Me.rdo選択区分_リスト.Text = "印刷シート指定"
        '
        'rdo選択区分_ページ
        '
        Me.rdo選択区分_ページ.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo選択区分_ページ.Location = New System.Drawing.Point(12, 20)
        Me.rdo選択区分_ページ.Name = "rdo選択区分_ページ"
        Me.rdo選択区分_ページ.Size = New System.Drawing.Size(112, 16)
        Me.rdo選択区分_ページ.TabIndex = 0
        Me.rdo選択区分_ページ.Text = "印刷ページ指定"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.chk次の文書に引き継ぐ)
        Me.Panel2.Controls.Add(Me.rdoアクティブシート)
        Me.Panel2.Controls.Add(Me.cbo終了ページ)
        Me.Panel2.Controls.Add(Me.cbo開始ページ)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.rdoページ指定)
        Me.Panel2.Controls.Add(Me.rdo全て)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(24, 36)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(436, 76)
        Me.Panel2.TabIndex = 1
        '
        'rdoアクティブシート
        '
        Me.rdoアクティブシート.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoアクティブシート.Location = New System.Drawing.Point(4, 44)
        Me.rdoアクティブシート.Name = "rdoアクティブシート"
        Me.rdoアクティブシート.Size = New System.Drawing.Size(144, 16)
        Me.rdoアクティブシート.TabIndex = 4
        Me.rdoアクティブシート.Text = "アクティブシートのみ"
        '
        'cbo終了ページ
        '
        Me.cbo終了ページ.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cbo終了ページ.ItemHeight = 12
        Me.cbo終了ページ.Location = New System.Drawing.Point(222, 20)
        Me.cbo終了ページ.Name = "cbo終了ページ"
        Me.cbo終了ページ.Size = New System.Drawing.Size(56, 20)
        Me.cbo終了ページ.TabIndex = 3
        '
        'cbo開始ページ
        '
        Me.cbo開始ページ.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cbo開始ページ.ItemHeight = 12
        Me.cbo開始ページ.Location = New System.Drawing.Point(122, 20)
        Me.cbo開始ページ.Name = "cbo開始ページ"
        Me.cbo開始ページ.Size = New System.Drawing.Size(56, 20)
        Me.cbo開始ページ.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(186, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 16)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "終了"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdoページ指定
        '
        Me.rdoページ指定.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoページ指定.Location = New System.Drawing.Point(4, 24)
        Me.rdoページ指定.Name = "rdoページ指定"
        Me.rdoページ指定.Size = New System.Drawing.Size(76, 16)
        Me.rdoページ指定.TabIndex = 1
        Me.rdoページ指定.Text = "ページ"
        '
        'rdo全て
        '
        Me.rdo全て.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo全て.Location = New System.Drawing.Point(4, 4)
        Me.rdo全て.Name = "rdo全て"
        Me.rdo全て.Size = New System.Drawing.Size(76, 16)
        Me.rdo全て.TabIndex = 0
        Me.rdo全て.Text = "全て"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(86, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "開始"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lst印刷対象
        '
        Me.lst印刷対象.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.lst印刷対象.ItemHeight = 12
        Me.lst印刷対象.Location = New System.Drawing.Point(24, 140)
        Me.lst印刷対象.Name = "lst印刷対象"
        Me.lst印刷対象.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lst印刷対象.Size = New System.Drawing.Size(436, 100)
        Me.lst印刷対象.TabIndex = 3
        '
        'txtファイル名
        '
        Me.txtファイル名.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtファイル名.Location = New System.Drawing.Point(4, 4)
        Me.txtファイル名.Multiline = True
        Me.txtファイル名.Name = "txtファイル名"
        Me.txtファイル名.ReadOnly = True
        Me.txtファイル名.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtファイル名.Size = New System.Drawing.Size(472, 36)
        Me.txtファイル名.TabIndex = 0
        Me.txtファイル名.Text = "txtファイル名"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btn文書詳細)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Controls.Add(Me.btnスキップ)
        Me.Panel1.Controls.Add(Me.btn印刷中止)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 332)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(482, 32)
        Me.Panel1.TabIndex = 60
        '
        'btn文書詳細
        '
        Me.btn文書詳細.Location = New System.Drawing.Point(8, 4)
        Me.btn文書詳細.Name = "btn文書詳細"
        Me.btn文書詳細.Size = New System.Drawing.Size(64, 24)
        Me.btn文書詳細.TabIndex = 3
        Me.btn文書詳細.Text = "文書詳細"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(408, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(64, 24)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'btnスキップ
        '
        Me.btnスキップ.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnスキップ.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnスキップ.Location = New System.Drawing.Point(340, 4)
        Me.btnスキップ.Name = "btnスキップ"
        Me.btnスキップ.Size = New System.Drawing.Size(64, 24)
        Me.btnスキップ.TabIndex = 1
        Me.btnスキップ.Text = "スキップ"
        '
        'btn印刷中止
        '
        Me.btn印刷中止.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn印刷中止.Location = New System.Drawing.Point(268, 4)
        Me.btn印刷中止.Name = "btn印刷中止"
        Me.btn印刷中止.Size = New System.Drawing.Size(64, 24)
        Me.btn印刷中止.TabIndex = 2
        Me.btn印刷中止.Text = "印刷中止"
        '
        'chk次の文書から確認しない
        '
        Me.chk次の文書から確認しない.Location = New System.Drawing.Point(288, 304)
        Me.chk次の文書から確認しない.Name = "chk次の文書から確認しない"
        Me.chk次の文書から確認しない.Size = New System.Drawing.Size(156, 20)
        Me.chk次の文書から確認しない.TabIndex = 2
        Me.chk次の文書から確認しない.Text = "次の文書から確認しない"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(104, 304)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(148, 20)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "部（この文書にのみ有効）"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt印刷部数
        '
        Me.txt印刷部数.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt印刷部数.Location = New System.Drawing.Point(64, 304)
        Me.txt印刷部数.MaxLength = 3
        Me.txt印刷部数.Name = "txt印刷部数"
        Me.txt印刷部数.Size = New System.Drawing.Size(34, 19)
        Me.txt印刷部数.TabIndex = 61
        Me.txt印刷部数.Text = "1"
        Me.txt印刷部数.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(12, 304)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 20)
        Me.Label4.TabIndex = 62
        Me.Label4.Text = "印刷部数"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk次の文書に引き継ぐ
        '
        Me.chk次の文書に引き継ぐ.Location = New System.Drawing.Point(289, 22)
        Me.chk次の文書に引き継ぐ.Name = "chk次の文書に引き継ぐ"
        Me.chk次の文書に引き継ぐ.Size = New System.Drawing.Size(132, 16)
        Me.chk次の文書に引き継ぐ.TabIndex = 68
        Me.chk次の文書に引き継ぐ.Text = "次の文書に引き継ぐ"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(305, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 24)
        Me.Label5.TabIndex = 69
        Me.Label5.Text = "※ページ指定可能文書のみ有効"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frm印刷確認
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(482, 364)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt印刷部数)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chk次の文書から確認しない)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtファイル名)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm印刷確認"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "印刷確認"
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
