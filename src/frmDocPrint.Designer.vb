Partial Class frmDocPrint
    Inherits System.Windows.Forms.Form

    'Form は、コンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ : 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Friend WithEvents dlgFileOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btn全選択 As System.Windows.Forms.Button
    Friend WithEvents btn下へ As System.Windows.Forms.Button
    Friend WithEvents btn上へ As System.Windows.Forms.Button
    Friend WithEvents btn一括印刷 As System.Windows.Forms.Button
    Friend WithEvents btn閉じる As System.Windows.Forms.Button
    Friend WithEvents cboPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents btn文書を開く As System.Windows.Forms.Button
    Friend WithEvents btnソート As System.Windows.Forms.Button
    Friend WithEvents pgbBar As System.Windows.Forms.ProgressBar
    Friend WithEvents pnlStatus As System.Windows.Forms.Panel
    Friend WithEvents pnlボタン As System.Windows.Forms.Panel
    Friend WithEvents ttipツールチップ As System.Windows.Forms.ToolTip
    Friend WithEvents pnl文書リスト As System.Windows.Forms.Panel
    Friend WithEvents lbl印刷先プリンタ As System.Windows.Forms.Label
    Friend WithEvents mnuメイン As System.Windows.Forms.MainMenu
    Friend WithEvents btn文書追加 As System.Windows.Forms.Button
    Friend WithEvents mnu文書追加 As System.Windows.Forms.MenuItem
    Friend WithEvents btn全解除 As System.Windows.Forms.Button
    Friend WithEvents mnu文書を開く As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExplorer As System.Windows.Forms.MenuItem
    Friend WithEvents mnu全選択 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu全解除 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuクリア As System.Windows.Forms.MenuItem
    Friend WithEvents mnu一括印刷 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuﾌｧｲﾙ As System.Windows.Forms.MenuItem
    Friend WithEvents mnuその他 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu環境設定 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuﾊﾞｰｼﾞｮﾝ情報 As System.Windows.Forms.MenuItem
    Friend WithEvents btn選択文書削除 As System.Windows.Forms.Button
    Friend WithEvents btnクリア As System.Windows.Forms.Button
    Friend WithEvents btnExplorer As System.Windows.Forms.Button
    Friend WithEvents cmnuList As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuF_Line1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuF_Line2 As System.Windows.Forms.MenuItem
    Friend WithEvents smnu一括印刷 As System.Windows.Forms.MenuItem
    Friend WithEvents smnuクリア As System.Windows.Forms.MenuItem
    Friend WithEvents smnu全選択 As System.Windows.Forms.MenuItem
    Friend WithEvents smnu印刷 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents smnu全解除 As System.Windows.Forms.MenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents smnuExplorer As System.Windows.Forms.MenuItem
    Friend WithEvents smnu追加 As System.Windows.Forms.MenuItem
    Friend WithEvents smnu削除 As System.Windows.Forms.MenuItem
    Friend WithEvents smnu開く As System.Windows.Forms.MenuItem
    Friend WithEvents mnu選択文書削除 As System.Windows.Forms.MenuItem
    Friend WithEvents smnu１つ削除 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu印刷 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu閉じる As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents btn文書リストを開く As System.Windows.Forms.Button
    Friend WithEvents btn文書リストを保存 As System.Windows.Forms.Button
    Friend WithEvents dlgPrinter As System.Windows.Forms.PrintDialog
    Friend WithEvents lstFile As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt印刷部数 As System.Windows.Forms.TextBox
    Friend WithEvents smnu選択開く As System.Windows.Forms.MenuItem
    Friend WithEvents dlgFileSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ttipList As System.Windows.Forms.ToolTip
    Friend WithEvents mnuコマンドライン As System.Windows.Forms.MenuItem
    Friend WithEvents btnプリンタ設定 As System.Windows.Forms.Button
    Friend WithEvents smnuプロパティ As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents smnuExplorerByPath As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents smnuClipこのファイル As System.Windows.Forms.MenuItem
    Friend WithEvents smnuClip全てのファイル As System.Windows.Forms.MenuItem
    Friend WithEvents smnuClip選択ファイル As System.Windows.Forms.MenuItem
	'メモ : 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDocPrint))
        Me.dlgFileOpen = New System.Windows.Forms.OpenFileDialog
        Me.pnlStatus = New System.Windows.Forms.Panel
        Me.pnl文書リスト = New System.Windows.Forms.Panel
        Me.pgbBar = New System.Windows.Forms.ProgressBar
        Me.btnプリンタ設定 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.txt印刷部数 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbl印刷先プリンタ = New System.Windows.Forms.Label
        Me.cboPrinter = New System.Windows.Forms.ComboBox
        Me.pnlボタン = New System.Windows.Forms.Panel
        Me.btn閉じる = New System.Windows.Forms.Button
        Me.btn一括印刷 = New System.Windows.Forms.Button
        Me.btn文書リストを保存 = New System.Windows.Forms.Button
        Me.btnExplorer = New System.Windows.Forms.Button
        Me.btnソート = New System.Windows.Forms.Button
        Me.btn文書を開く = New System.Windows.Forms.Button
        Me.btn全解除 = New System.Windows.Forms.Button
        Me.btn全選択 = New System.Windows.Forms.Button
        Me.btn下へ = New System.Windows.Forms.Button
        Me.btn上へ = New System.Windows.Forms.Button
        Me.btn文書追加 = New System.Windows.Forms.Button
        Me.btnクリア = New System.Windows.Forms.Button
        Me.btn選択文書削除 = New System.Windows.Forms.Button
        Me.btn文書リストを開く = New System.Windows.Forms.Button
        Me.cmnuList = New System.Windows.Forms.ContextMenu
        Me.smnu開く = New System.Windows.Forms.MenuItem
        Me.smnu選択開く = New System.Windows.Forms.MenuItem
        Me.smnu追加 = New System.Windows.Forms.MenuItem
        Me.smnuExplorerByPath = New System.Windows.Forms.MenuItem
        Me.smnuExplorer = New System.Windows.Forms.MenuItem
        Me.smnuプロパティ = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.smnu全選択 = New System.Windows.Forms.MenuItem
        Me.smnu全解除 = New System.Windows.Forms.MenuItem
        Me.smnu１つ削除 = New System.Windows.Forms.MenuItem
        Me.smnu削除 = New System.Windows.Forms.MenuItem
        Me.smnuクリア = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.smnuClipこのファイル = New System.Windows.Forms.MenuItem
        Me.smnuClip選択ファイル = New System.Windows.Forms.MenuItem
        Me.smnuClip全てのファイル = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.smnu印刷 = New System.Windows.Forms.MenuItem
        Me.smnu一括印刷 = New System.Windows.Forms.MenuItem
        Me.ttipツールチップ = New System.Windows.Forms.ToolTip(Me.components)
        Me.lstFile = New System.Windows.Forms.ListBox
        Me.mnuメイン = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuﾌｧｲﾙ = New System.Windows.Forms.MenuItem
        Me.mnu文書追加 = New System.Windows.Forms.MenuItem
        Me.mnu文書を開く = New System.Windows.Forms.MenuItem
        Me.mnuExplorer = New System.Windows.Forms.MenuItem
        Me.mnuF_Line1 = New System.Windows.Forms.MenuItem
        Me.mnu全選択 = New System.Windows.Forms.MenuItem
        Me.mnu全解除 = New System.Windows.Forms.MenuItem
        Me.mnu選択文書削除 = New System.Windows.Forms.MenuItem
        Me.mnuクリア = New System.Windows.Forms.MenuItem
        Me.mnuF_Line2 = New System.Windows.Forms.MenuItem
        Me.mnu印刷 = New System.Windows.Forms.MenuItem
        Me.mnu一括印刷 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnu閉じる = New System.Windows.Forms.MenuItem
        Me.mnuその他 = New System.Windows.Forms.MenuItem
        Me.mnu環境設定 = New System.Windows.Forms.MenuItem
        Me.mnuコマンドライン = New System.Windows.Forms.MenuItem
        Me.mnuﾊﾞｰｼﾞｮﾝ情報 = New System.Windows.Forms.MenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.dlgPrinter = New System.Windows.Forms.PrintDialog
        Me.dlgFileSave = New System.Windows.Forms.SaveFileDialog
        Me.ttipList = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.pnlStatus.SuspendLayout()
        Me.pnl文書リスト.SuspendLayout()
        Me.pnlボタン.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlStatus
        '
        Me.pnlStatus.BackColor = System.Drawing.SystemColors.Control
        Me.pnlStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlStatus.Controls.Add(Me.pnl文書リスト)
        Me.pnlStatus.Controls.Add(Me.btnプリンタ設定)
        Me.pnlStatus.Controls.Add(Me.Label2)
        Me.pnlStatus.Controls.Add(Me.txt印刷部数)
        Me.pnlStatus.Controls.Add(Me.Label1)
        Me.pnlStatus.Controls.Add(Me.lbl印刷先プリンタ)
        Me.pnlStatus.Controls.Add(Me.cboPrinter)
        Me.pnlStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlStatus.Location = New System.Drawing.Point(0, 416)
        Me.pnlStatus.Name = "pnlStatus"
        Me.pnlStatus.Size = New System.Drawing.Size(812, 32)
        Me.pnlStatus.TabIndex = 18
        '
        'pnl文書リスト
        '
        Me.pnl文書リスト.Controls.Add(Me.pgbBar)
        Me.pnl文書リスト.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnl文書リスト.Location = New System.Drawing.Point(684, 0)
        Me.pnl文書リスト.Name = "pnl文書リスト"
        Me.pnl文書リスト.Size = New System.Drawing.Size(124, 28)
        Me.pnl文書リスト.TabIndex = 2
        '
        'pgbBar
        '
        Me.pgbBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pgbBar.Location = New System.Drawing.Point(0, 0)
        Me.pgbBar.Name = "pgbBar"
        Me.pgbBar.Size = New System.Drawing.Size(124, 28)
        Me.pgbBar.TabIndex = 2
        '
        'btnプリンタ設定
        '
        Me.btnプリンタ設定.Location = New System.Drawing.Point(340, 4)
        Me.btnプリンタ設定.Name = "btnプリンタ設定"
        Me.btnプリンタ設定.Size = New System.Drawing.Size(44, 20)
        Me.btnプリンタ設定.TabIndex = 1
        Me.btnプリンタ設定.Text = "設定"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(488, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 20)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "部"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt印刷部数
        '
        Me.txt印刷部数.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt印刷部数.Location = New System.Drawing.Point(448, 4)
        Me.txt印刷部数.MaxLength = 3
        Me.txt印刷部数.Name = "txt印刷部数"
        Me.txt印刷部数.Size = New System.Drawing.Size(34, 19)
        Me.txt印刷部数.TabIndex = 2
        Me.txt印刷部数.Text = "1"
        Me.txt印刷部数.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ttipツールチップ.SetToolTip(Me.txt印刷部数, "印刷部数を指定します。一括印刷時のみ有効です。繰り返し単位は環境設定画面で指定して下さい。")
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(396, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 20)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "印刷部数"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl印刷先プリンタ
        '
        Me.lbl印刷先プリンタ.BackColor = System.Drawing.Color.Transparent
        Me.lbl印刷先プリンタ.Location = New System.Drawing.Point(0, 4)
        Me.lbl印刷先プリンタ.Name = "lbl印刷先プリンタ"
        Me.lbl印刷先プリンタ.Size = New System.Drawing.Size(80, 20)
        Me.lbl印刷先プリンタ.TabIndex = 21
        Me.lbl印刷先プリンタ.Text = "印刷先プリンタ"
        Me.lbl印刷先プリンタ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPrinter
        '
        Me.cboPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrinter.DropDownWidth = 450
        Me.cboPrinter.Location = New System.Drawing.Point(80, 4)
        Me.cboPrinter.Name = "cboPrinter"
        Me.cboPrinter.Size = New System.Drawing.Size(260, 20)
        Me.cboPrinter.TabIndex = 0
        Me.ttipツールチップ.SetToolTip(Me.cboPrinter, "ここで選択したプリンタに印刷されます。")
        '
        'pnlボタン
        '
        Me.pnlボタン.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlボタン.Controls.Add(Me.btn閉じる)
        Me.pnlボタン.Controls.Add(Me.btn一括印刷)
        Me.pnlボタン.Controls.Add(Me.btn文書リストを保存)
        Me.pnlボタン.Controls.Add(Me.btnExplorer)
        Me.pnlボタン.Controls.Add(Me.btnソート)
        Me.pnlボタン.Controls.Add(Me.btn文書を開く)
        Me.pnlボタン.Controls.Add(Me.btn全解除)
        Me.pnlボタン.Controls.Add(Me.btn全選択)
        Me.pnlボタン.Controls.Add(Me.btn下へ)
        Me.pnlボタン.Controls.Add(Me.btn上へ)
        Me.pnlボタン.Controls.Add(Me.btn文書追加)
        Me.pnlボタン.Controls.Add(Me.btnクリア)
        Me.pnlボタン.Controls.Add(Me.btn選択文書削除)
        Me.pnlボタン.Controls.Add(Me.btn文書リストを開く)
        Me.pnlボタン.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlボタン.Location = New System.Drawing.Point(684, 0)
        Me.pnlボタン.Name = "pnlボタン"
        Me.pnlボタン.Size = New System.Drawing.Size(128, 416)
        Me.pnlボタン.TabIndex = 2
        '
        'btn閉じる
        '
        Me.btn閉じる.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn閉じる.Image = CType(resources.GetObject("btn閉じる.Image"), System.Drawing.Image)
        Me.btn閉じる.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn閉じる.Location = New System.Drawing.Point(4, 384)
        Me.btn閉じる.Name = "btn閉じる"
        Me.btn閉じる.Size = New System.Drawing.Size(116, 26)
        Me.btn閉じる.TabIndex = 13
        Me.btn閉じる.Text = "閉じる"
        Me.btn閉じる.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttipツールチップ.SetToolTip(Me.btn閉じる, "終了します。")
        '
        'btn一括印刷
        '
        Me.btn一括印刷.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn一括印刷.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn一括印刷.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn一括印刷.Image = CType(resources.GetObject("btn一括印刷.Image"), System.Drawing.Image)
        Me.btn一括印刷.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn一括印刷.Location = New System.Drawing.Point(4, 338)
        Me.btn一括印刷.Name = "btn一括印刷"
        Me.btn一括印刷.Size = New System.Drawing.Size(116, 40)
        Me.btn一括印刷.TabIndex = 12
        Me.btn一括印刷.Text = "一括印刷"
        Me.btn一括印刷.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttipツールチップ.SetToolTip(Me.btn一括印刷, "選択ドキュメントを指定プリンタに印刷します。")
        Me.btn一括印刷.UseVisualStyleBackColor = False
        '
        'btn文書リストを保存
        '
        Me.btn文書リストを保存.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn文書リストを保存.Image = CType(resources.GetObject("btn文書リストを保存.Image"), System.Drawing.Image)
        Me.btn文書リストを保存.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn文書リストを保存.Location = New System.Drawing.Point(4, 85)
        Me.btn文書リストを保存.Name = "btn文書リストを保存"
        Me.btn文書リストを保存.Size = New System.Drawing.Size(116, 26)
        Me.btn文書リストを保存.TabIndex = 3
        Me.btn文書リストを保存.Text = "文書ﾘｽﾄ保存"
        Me.btn文書リストを保存.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttipツールチップ.SetToolTip(Me.btn文書リストを保存, "一覧にある文書リストをファイルに保存します。")
        '
        'btnExplorer
        '
        Me.btnExplorer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExplorer.Image = CType(resources.GetObject("btnExplorer.Image"), System.Drawing.Image)
        Me.btnExplorer.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExplorer.Location = New System.Drawing.Point(4, 115)
        Me.btnExplorer.Name = "btnExplorer"
        Me.btnExplorer.Size = New System.Drawing.Size(116, 26)
        Me.btnExplorer.TabIndex = 4
        Me.btnExplorer.Text = "Explorer"
        Me.btnExplorer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttipツールチップ.SetToolTip(Me.btnExplorer, "Explorerを起動します。")
        '
        'btnソート
        '
        Me.btnソート.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnソート.Image = CType(resources.GetObject("btnソート.Image"), System.Drawing.Image)
        Me.btnソート.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnソート.Location = New System.Drawing.Point(4, 196)
        Me.btnソート.Name = "btnソート"
        Me.btnソート.Size = New System.Drawing.Size(116, 26)
        Me.btnソート.TabIndex = 7
        Me.btnソート.Text = "ソート"
        Me.btnソート.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttipツールチップ.SetToolTip(Me.btnソート, "昇順に並び替えます。")
        '
        'btn文書を開く
        '
        Me.btn文書を開く.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn文書を開く.Image = CType(resources.GetObject("btn文書を開く.Image"), System.Drawing.Image)
        Me.btn文書を開く.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn文書を開く.Location = New System.Drawing.Point(4, 29)
        Me.btn文書を開く.Name = "btn文書を開く"
        Me.btn文書を開く.Size = New System.Drawing.Size(116, 26)
        Me.btn文書を開く.TabIndex = 1
        Me.btn文書を開く.Text = "文書を開く"
        Me.btn文書を開く.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttipツールチップ.SetToolTip(Me.btn文書を開く, "選択した文書を開きます。")
        '
        'btn全解除
        '
        Me.btn全解除.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn全解除.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn全解除.Location = New System.Drawing.Point(4, 251)
        Me.btn全解除.Name = "btn全解除"
        Me.btn全解除.Size = New System.Drawing.Size(116, 26)
        Me.btn全解除.TabIndex = 9
        Me.btn全解除.Text = "全解除"
        Me.btn全解除.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttipツールチップ.SetToolTip(Me.btn全解除, "選択を全解除します。")
        '
        'btn全選択
        '
        Me.btn全選択.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn全選択.Image = CType(resources.GetObject("btn全選択.Image"), System.Drawing.Image)
        Me.btn全選択.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn全選択.Location = New System.Drawing.Point(4, 226)
        Me.btn全選択.Name = "btn全選択"
        Me.btn全選択.Size = New System.Drawing.Size(116, 26)
        Me.btn全選択.TabIndex = 8
        Me.btn全選択.Text = "全選択"
        Me.btn全選択.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttipツールチップ.SetToolTip(Me.btn全選択, "すべてを選択します。")
        '
        'btn下へ
        '
        Me.btn下へ.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn下へ.Image = CType(resources.GetObject("btn下へ.Image"), System.Drawing.Image)
        Me.btn下へ.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn下へ.Location = New System.Drawing.Point(4, 171)
        Me.btn下へ.Name = "btn下へ"
        Me.btn下へ.Size = New System.Drawing.Size(116, 26)
        Me.btn下へ.TabIndex = 6
        Me.btn下へ.Text = "下へ"
        Me.btn下へ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttipツールチップ.SetToolTip(Me.btn下へ, "選択している文書を下へ")
        '
        'btn上へ
        '
        Me.btn上へ.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn上へ.Image = CType(resources.GetObject("btn上へ.Image"), System.Drawing.Image)
        Me.btn上へ.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn上へ.Location = New System.Drawing.Point(4, 146)
        Me.btn上へ.Name = "btn上へ"
        Me.btn上へ.Size = New System.Drawing.Size(116, 26)
        Me.btn上へ.TabIndex = 5
        Me.btn上へ.Text = "上へ"
        Me.btn上へ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttipツールチップ.SetToolTip(Me.btn上へ, "選択している文書を上へ")
        '
        'btn文書追加
        '
        Me.btn文書追加.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn文書追加.Image = CType(resources.GetObject("btn文書追加.Image"), System.Drawing.Image)
        Me.btn文書追加.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn文書追加.Location = New System.Drawing.Point(4, 4)
        Me.btn文書追加.Name = "btn文書追加"
        Me.btn文書追加.Size = New System.Drawing.Size(116, 26)
        Me.btn文書追加.TabIndex = 0
        Me.btn文書追加.Text = "文書追加"
        Me.btn文書追加.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttipツールチップ.SetToolTip(Me.btn文書追加, "一覧に文書を追加します。")
        '
        'btnクリア
        '
        Me.btnクリア.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnクリア.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnクリア.Location = New System.Drawing.Point(4, 307)
        Me.btnクリア.Name = "btnクリア"
        Me.btnクリア.Size = New System.Drawing.Size(116, 26)
        Me.btnクリア.TabIndex = 11
        Me.btnクリア.Text = "一覧のクリア"
        Me.btnクリア.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttipツールチップ.SetToolTip(Me.btnクリア, "リストに表示されているドキュメントを削除します。")
        '
        'btn選択文書削除
        '
        Me.btn選択文書削除.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn選択文書削除.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn選択文書削除.Location = New System.Drawing.Point(4, 282)
        Me.btn選択文書削除.Name = "btn選択文書削除"
        Me.btn選択文書削除.Size = New System.Drawing.Size(116, 26)
        Me.btn選択文書削除.TabIndex = 10
        Me.btn選択文書削除.Text = "一覧から削除"
        Me.btn選択文書削除.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttipツールチップ.SetToolTip(Me.btn選択文書削除, "選択された文書をリストから削除します。")
        '
        'btn文書リストを開く
        '
        Me.btn文書リストを開く.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn文書リストを開く.Image = CType(resources.GetObject("btn文書リストを開く.Image"), System.Drawing.Image)
        Me.btn文書リストを開く.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn文書リストを開く.Location = New System.Drawing.Point(4, 60)
        Me.btn文書リストを開く.Name = "btn文書リストを開く"
        Me.btn文書リストを開く.Size = New System.Drawing.Size(116, 26)
        Me.btn文書リストを開く.TabIndex = 2
        Me.btn文書リストを開く.Text = "文書ﾘｽﾄ読込"
        Me.btn文書リストを開く.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttipツールチップ.SetToolTip(Me.btn文書リストを開く, "文書リストを読み込みます。")
        '
        'cmnuList
        '
        Me.cmnuList.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.smnu開く, Me.smnu選択開く, Me.smnu追加, Me.smnuExplorerByPath, Me.smnuExplorer, Me.smnuプロパティ, Me.MenuItem1, Me.smnu全選択, Me.smnu全解除, Me.smnu１つ削除, Me.smnu削除, Me.smnuクリア, Me.MenuItem6, Me.MenuItem2, Me.MenuItem3, Me.smnu印刷, Me.smnu一括印刷})
        '
        'smnu開く
        '
        Me.smnu開く.Index = 0
        Me.smnu開く.Text = "文書を開く"
        '
        'smnu選択開く
        '
        Me.smnu選択開く.Index = 1
        Me.smnu選択開く.Text = "選択している文書を開く"
        '
        'smnu追加
        '
        Me.smnu追加.Index = 2
        Me.smnu追加.Text = "文書を追加"
        '
        'smnuExplorerByPath
        '
        Me.smnuExplorerByPath.Index = 3
        Me.smnuExplorerByPath.Text = "Explorer(文書のあるフォルダ)"
        '
        'smnuExplorer
        '
        Me.smnuExplorer.Index = 4
        Me.smnuExplorer.Text = "Explorer"
        '
        'smnuプロパティ
        '
        Me.smnuプロパティ.Index = 5
        Me.smnuプロパティ.Text = "プロパティ"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 6
        Me.MenuItem1.Text = "-"
        '
        'smnu全選択
        '
        Me.smnu全選択.Index = 7
        Me.smnu全選択.Text = "全選択"
        '
        'smnu全解除
        '
        Me.smnu全解除.Index = 8
        Me.smnu全解除.Text = "全解除"
        '
        'smnu１つ削除
        '
        Me.smnu１つ削除.Index = 9
        Me.smnu１つ削除.Text = "カーソル下にある文書削除"
        '
        'smnu削除
        '
        Me.smnu削除.Index = 10
        Me.smnu削除.Text = "選択されている文書をリストから削除"
        '
        'smnuクリア
        '
        Me.smnuクリア.Index = 11
        Me.smnuクリア.Text = "一覧のクリア"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 12
        Me.MenuItem6.Text = "-"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 13
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.smnuClipこのファイル, Me.smnuClip選択ファイル, Me.smnuClip全てのファイル})
        Me.MenuItem2.Text = "クリップボード"
        '
        'smnuClipこのファイル
        '
        Me.smnuClipこのファイル.Index = 0
        Me.smnuClipこのファイル.Text = "ファイル名をコピー（このファイル））"
        '
        'smnuClip選択ファイル
        '
        Me.smnuClip選択ファイル.Index = 1
        Me.smnuClip選択ファイル.Text = "ファイル名をコピー（選択ファイル））"
        '
        'smnuClip全てのファイル
        '
        Me.smnuClip全てのファイル.Index = 2
        Me.smnuClip全てのファイル.Text = "ファイル名をコピー（全て）"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 14
        Me.MenuItem3.Text = "-"
        '
        'smnu印刷
        '
        Me.smnu印刷.Index = 15
        Me.smnu印刷.Text = "印刷"
        '
        'smnu一括印刷
        '
        Me.smnu一括印刷.Index = 16
        Me.smnu一括印刷.Text = "一括印刷"
        '
        'lstFile
        '
        Me.lstFile.AllowDrop = True
        Me.lstFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFile.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.lstFile.HorizontalScrollbar = True
        Me.lstFile.Location = New System.Drawing.Point(0, 0)
        Me.lstFile.Name = "lstFile"
        Me.lstFile.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstFile.Size = New System.Drawing.Size(680, 420)
        Me.lstFile.TabIndex = 0
        '
        'mnuメイン
        '
        Me.mnuメイン.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuﾌｧｲﾙ, Me.mnuその他})
        '
        'mnuﾌｧｲﾙ
        '
        Me.mnuﾌｧｲﾙ.Index = 0
        Me.mnuﾌｧｲﾙ.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu文書追加, Me.mnu文書を開く, Me.mnuExplorer, Me.mnuF_Line1, Me.mnu全選択, Me.mnu全解除, Me.mnu選択文書削除, Me.mnuクリア, Me.mnuF_Line2, Me.mnu印刷, Me.mnu一括印刷, Me.MenuItem4, Me.mnu閉じる})
        Me.mnuﾌｧｲﾙ.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.mnuﾌｧｲﾙ.Text = "ﾌｧｲﾙ(&F)"
        '
        'mnu文書追加
        '
        Me.mnu文書追加.Index = 0
        Me.mnu文書追加.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.mnu文書追加.Text = "文書を追加(&N)"
        '
        'mnu文書を開く
        '
        Me.mnu文書を開く.Index = 1
        Me.mnu文書を開く.Text = "文書を開く"
        '
        'mnuExplorer
        '
        Me.mnuExplorer.Index = 2
        Me.mnuExplorer.Shortcut = System.Windows.Forms.Shortcut.CtrlE
        Me.mnuExplorer.Text = "Explorer(&E)"
        '
        'mnuF_Line1
        '
        Me.mnuF_Line1.Index = 3
        Me.mnuF_Line1.Text = "-"
        '
        'mnu全選択
        '
        Me.mnu全選択.Index = 4
        Me.mnu全選択.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.mnu全選択.Text = "全選択(&A)"
        '
        'mnu全解除
        '
        Me.mnu全解除.Index = 5
        Me.mnu全解除.Text = "全解除(&R)"
        '
        'mnu選択文書削除
        '
        Me.mnu選択文書削除.Index = 6
        Me.mnu選択文書削除.Shortcut = System.Windows.Forms.Shortcut.Del
        Me.mnu選択文書削除.Text = "一覧から削除"
        '
        'mnuクリア
        '
        Me.mnuクリア.Index = 7
        Me.mnuクリア.Shortcut = System.Windows.Forms.Shortcut.CtrlDel
        Me.mnuクリア.Text = "一覧のクリア"
        '
        'mnuF_Line2
        '
        Me.mnuF_Line2.Index = 8
        Me.mnuF_Line2.Text = "-"
        '
        'mnu印刷
        '
        Me.mnu印刷.Index = 9
        Me.mnu印刷.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftP
        Me.mnu印刷.Text = "印刷"
        '
        'mnu一括印刷
        '
        Me.mnu一括印刷.Index = 10
        Me.mnu一括印刷.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.mnu一括印刷.Text = "一括印刷(&P)"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 11
        Me.MenuItem4.Text = "-"
        '
        'mnu閉じる
        '
        Me.mnu閉じる.Index = 12
        Me.mnu閉じる.Text = "閉じる(&X)"
        '
        'mnuその他
        '
        Me.mnuその他.Index = 1
        Me.mnuその他.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu環境設定, Me.mnuコマンドライン, Me.mnuﾊﾞｰｼﾞｮﾝ情報})
        Me.mnuその他.Text = "その他(&O)"
        '
        'mnu環境設定
        '
        Me.mnu環境設定.Index = 0
        Me.mnu環境設定.Text = "環境設定(&S)"
        '
        'mnuコマンドライン
        '
        Me.mnuコマンドライン.Index = 1
        Me.mnuコマンドライン.Text = "コマンドライン一覧(&C)"
        '
        'mnuﾊﾞｰｼﾞｮﾝ情報
        '
        Me.mnuﾊﾞｰｼﾞｮﾝ情報.Index = 2
        Me.mnuﾊﾞｰｼﾞｮﾝ情報.Text = "ﾊﾞｰｼﾞｮﾝ情報(&V)"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lstFile)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(684, 424)
        Me.Panel1.TabIndex = 0
        '
        'frmDocPrint
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(812, 448)
        Me.Controls.Add(Me.pnlボタン)
        Me.Controls.Add(Me.pnlStatus)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Menu = Me.mnuメイン
        Me.Name = "frmDocPrint"
        Me.Text = "AllPrint ・・・ ドキュメント連続印刷ツール"
        Me.pnlStatus.ResumeLayout(False)
        Me.pnlStatus.PerformLayout()
        Me.pnl文書リスト.ResumeLayout(False)
        Me.pnlボタン.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
