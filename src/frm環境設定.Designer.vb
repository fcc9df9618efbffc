Partial Class frm環境設定
    Inherits System.Windows.Forms.Form

    ' フォームがクローズされると Dispose() が呼び出される


    '***************************************************************************
    '機能      : アンマネージ リソースを解放します。
    '返り値    : 無し
    '引数      : disposing ---> マネージ / アンマネージが解放される場合は true にします。
    '           ： ファイナライザーから呼び出される場合 ---> false にします。
    '参照：いじらないで下さい！
    '***************************************************************************
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    '必Windows フォーム デザイナで使用されます。
    Private components As System.ComponentModel.IContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn設定保存 As System.Windows.Forms.Button
    Friend WithEvents btn閉じる As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents tab環境設定 As System.Windows.Forms.TabControl
    Friend WithEvents tabp全体 As System.Windows.Forms.TabPage
    Friend WithEvents tabpOffice As System.Windows.Forms.TabPage
    Friend WithEvents tabpPDF As System.Windows.Forms.TabPage
    Friend WithEvents chkAll_文書リスト保持 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAll_スプラッシュフォーム As System.Windows.Forms.CheckBox
    Friend WithEvents chkAll_印刷不可文書の警告 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAll_同一ファイル登録 As System.Windows.Forms.CheckBox
    Friend WithEvents rdoAll_繰り返し_印刷単位 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAll_繰り返し_文書 As System.Windows.Forms.RadioButton
    Friend WithEvents tabOFFICE As System.Windows.Forms.TabControl
    Friend WithEvents tabpOFFCE_EXCEL As System.Windows.Forms.TabPage
    Friend WithEvents tabpOFFCE_WORD As System.Windows.Forms.TabPage
    Friend WithEvents tabpOFFCE_PowerPoint As System.Windows.Forms.TabPage
    Friend WithEvents tabpOFFCE_VISIO As System.Windows.Forms.TabPage
    Friend WithEvents rdoOffice_Excel_印刷範囲_Active As System.Windows.Forms.RadioButton
    Friend WithEvents rdoOffice_Excel_印刷範囲_All As System.Windows.Forms.RadioButton
    Friend WithEvents tabAcrobat As System.Windows.Forms.TabControl
    Friend WithEvents tabpPDF_Acrobat As System.Windows.Forms.TabPage
    Friend WithEvents tabpPDF_Reader As System.Windows.Forms.TabPage
    Friend WithEvents txtOther_WaitExt As System.Windows.Forms.TextBox
    Friend WithEvents txtOther_WaitTime As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents btnショートカット_デスクトップ_印刷用_削除 As System.Windows.Forms.Button
    Friend WithEvents btnショートカット_デスクトップ_印刷用_作成 As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents btnショートカット_デスクトップ_開く用_削除 As System.Windows.Forms.Button
    Friend WithEvents btnショートカット_デスクトップ_開く用_作成 As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents btnショートカット_送る_開く用_削除 As System.Windows.Forms.Button
    Friend WithEvents btnショートカット_送る_開く用_作成 As System.Windows.Forms.Button
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents btnショートカット_送る_印刷用_削除 As System.Windows.Forms.Button
    Friend WithEvents btnショートカット_送る_印刷用_作成 As System.Windows.Forms.Button
    Friend WithEvents txtReader_WaitTime As System.Windows.Forms.TextBox
    Friend WithEvents chkAll_一括印刷時のメッセージ As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblPDFコメント As System.Windows.Forms.Label
    Friend WithEvents lblOtherComment As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkAll文書毎の確認ダイアログ表示 As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt拡張子フィルタ As System.Windows.Forms.TextBox
    Friend WithEvents tabpログ As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents btnLog_ログ参照 As System.Windows.Forms.Button
    Friend WithEvents btnLog_ログ削除 As System.Windows.Forms.Button
    Friend WithEvents chkLog_PrintLog As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtLog_LogFile As System.Windows.Forms.TextBox
    Friend WithEvents chkLog_ErrorLog As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtLog_現在のログファイル名 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents dlgFileOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents btn初期値を設定 As System.Windows.Forms.Button
    Friend WithEvents tabp関連付け文書 As System.Windows.Forms.TabPage
    Friend WithEvents tabpその他 As System.Windows.Forms.TabPage
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txt次の文書印刷までの待ち時間 As System.Windows.Forms.TextBox
    'メモ: 以下のプロシージャは、Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないで下さい。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm環境設定))
        Me.tab環境設定 = New System.Windows.Forms.TabControl()
        Me.tabp全体 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.btnショートカット_送る_開く用_削除 = New System.Windows.Forms.Button()
        Me.btnショートカット_送る_開く用_作成 = New System.Windows.Forms.Button()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.btnショートカット_送る_印刷用_削除 = New System.Windows.Forms.Button()
        Me.btnショートカット_送る_印刷用_作成 = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.btnショートカット_デスクトップ_開く用_削除 = New System.Windows.Forms.Button()
        Me.btnショートカット_デスクトップ_開く用_作成 = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.btnショートカット_デスクトップ_印刷用_削除 = New System.Windows.Forms.Button()
        Me.btnショートカット_デスクトップ_印刷用_作成 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.chkAll文書毎の確認ダイアログ表示 = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.rdoAll_繰り返し_印刷単位 = New System.Windows.Forms.RadioButton()
        Me.rdoAll_繰り返し_文書 = New System.Windows.Forms.RadioButton()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt拡張子フィルタ = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkAll_印刷不可文書の警告 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkAll_同一ファイル登録 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkAll_一括印刷時のメッセージ = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkAll_文書リスト保持 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkAll_スプラッシュフォーム = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tabpPDF = New System.Windows.Forms.TabPage()
        Me.tabAcrobat = New System.Windows.Forms.TabControl()
        Me.tabpPDF_Acrobat = New System.Windows.Forms.TabPage()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tabpPDF_Reader = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblPDFコメント = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtReader_WaitTime = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tabpOffice = New System.Windows.Forms.TabPage()
        Me.tabOFFICE = New System.Windows.Forms.TabControl()
        Me.tabpOFFCE_EXCEL = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.rdoOffice_Excel_印刷範囲_Active = New System.Windows.Forms.RadioButton()
        Me.rdoOffice_Excel_印刷範囲_All = New System.Windows.Forms.RadioButton()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tabpOFFCE_WORD = New System.Windows.Forms.TabPage()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.tabpOFFCE_PowerPoint = New System.Windows.Forms.TabPage()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.tabpOFFCE_VISIO = New System.Windows.Forms.TabPage()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.tabp関連付け文書 = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.lblOtherComment = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtOther_WaitExt = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtOther_WaitTime = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tabpログ = New System.Windows.Forms.TabPage()
        Me.txtLog_現在のログファイル名 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.btnLog_ログ参照 = New System.Windows.Forms.Button()
        Me.btnLog_ログ削除 = New System.Windows.Forms.Button()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.chkLog_ErrorLog = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkLog_PrintLog = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.btn初期値を設定 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtLog_LogFile = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn設定保存 = New System.Windows.Forms.Button()
        Me.btn閉じる = New System.Windows.Forms.Button()
        Me.dlgFileOpen = New System.Windows.Forms.OpenFileDialog()
        Me.tabpその他 = New System.Windows.Forms.TabPage()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txt次の文書印刷までの待ち時間 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.tab環境設定.SuspendLayout()
        Me.tabp全体.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tabpPDF.SuspendLayout()
        Me.tabAcrobat.SuspendLayout()
        Me.tabpPDF_Acrobat.SuspendLayout()
        Me.tabpPDF_Reader.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tabpOffice.SuspendLayout()
        Me.tabOFFICE.SuspendLayout()
        Me.tabpOFFCE_EXCEL.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.tabpOFFCE_WORD.SuspendLayout()
        Me.tabpOFFCE_PowerPoint.SuspendLayout()
        Me.tabpOFFCE_VISIO.SuspendLayout()
        Me.tabp関連付け文書.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.tabpログ.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tabpその他.SuspendLayout()
        Me.SuspendLayout()
        '
        'tab環境設定
        '
        Me.tab環境設定.Controls.Add(Me.tabp全体)
        Me.tab環境設定.Controls.Add(Me.tabpPDF)
        Me.tab環境設定.Controls.Add(Me.tabpOffice)
        Me.tab環境設定.Controls.Add(Me.tabp関連付け文書)
        Me.tab環境設定.Controls.Add(Me.tabpログ)
        Me.tab環境設定.Controls.Add(Me.tabpその他)
        Me.tab環境設定.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab環境設定.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tab環境設定.Location = New System.Drawing.Point(0, 0)
        Me.tab環境設定.Name = "tab環境設定"
        Me.tab環境設定.SelectedIndex = 0
        Me.tab環境設定.Size = New System.Drawing.Size(562, 431)
        Me.tab環境設定.TabIndex = 0
        '
        'tabp全体
        '
        Me.tabp全体.BackColor = System.Drawing.SystemColors.Control
        Me.tabp全体.Controls.Add(Me.GroupBox4)
        Me.tabp全体.Controls.Add(Me.GroupBox5)
        Me.tabp全体.Controls.Add(Me.GroupBox2)
        Me.tabp全体.Controls.Add(Me.GroupBox1)
        Me.tabp全体.Location = New System.Drawing.Point(4, 22)
        Me.tabp全体.Name = "tabp全体"
        Me.tabp全体.Size = New System.Drawing.Size(554, 405)
        Me.tabp全体.TabIndex = 0
        Me.tabp全体.Text = "全体"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox9)
        Me.GroupBox4.Controls.Add(Me.GroupBox10)
        Me.GroupBox4.Controls.Add(Me.GroupBox8)
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(8, 284)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(540, 84)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "ショートカットの作成"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.btnショートカット_送る_開く用_削除)
        Me.GroupBox9.Controls.Add(Me.btnショートカット_送る_開く用_作成)
        Me.GroupBox9.Location = New System.Drawing.Point(404, 20)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(124, 52)
        Me.GroupBox9.TabIndex = 3
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "送る（開く用）"
        '
        'btnショートカット_送る_開く用_削除
        '
        Me.btnショートカット_送る_開く用_削除.Location = New System.Drawing.Point(64, 20)
        Me.btnショートカット_送る_開く用_削除.Name = "btnショートカット_送る_開く用_削除"
        Me.btnショートカット_送る_開く用_削除.Size = New System.Drawing.Size(48, 24)
        Me.btnショートカット_送る_開く用_削除.TabIndex = 1
        Me.btnショートカット_送る_開く用_削除.Text = "削除"
        '
        'btnショートカット_送る_開く用_作成
        '
        Me.btnショートカット_送る_開く用_作成.Location = New System.Drawing.Point(12, 20)
        Me.btnショートカット_送る_開く用_作成.Name = "btnショートカット_送る_開く用_作成"
        Me.btnショートカット_送る_開く用_作成.Size = New System.Drawing.Size(48, 24)
        Me.btnショートカット_送る_開く用_作成.TabIndex = 0
        Me.btnショートカット_送る_開く用_作成.Text = "作成"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.btnショートカット_送る_印刷用_削除)
        Me.GroupBox10.Controls.Add(Me.btnショートカット_送る_印刷用_作成)
        Me.GroupBox10.Location = New System.Drawing.Point(276, 20)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(124, 52)
        Me.GroupBox10.TabIndex = 2
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "送る（印刷用）"
        '
        'btnショートカット_送る_印刷用_削除
        '
        Me.btnショートカット_送る_印刷用_削除.Location = New System.Drawing.Point(64, 20)
        Me.btnショートカット_送る_印刷用_削除.Name = "btnショートカット_送る_印刷用_削除"
        Me.btnショートカット_送る_印刷用_削除.Size = New System.Drawing.Size(48, 24)
        Me.btnショートカット_送る_印刷用_削除.TabIndex = 1
        Me.btnショートカット_送る_印刷用_削除.Text = "削除"
        '
        'btnショートカット_送る_印刷用_作成
        '
        Me.btnショートカット_送る_印刷用_作成.Location = New System.Drawing.Point(12, 20)
        Me.btnショートカット_送る_印刷用_作成.Name = "btnショートカット_送る_印刷用_作成"
        Me.btnショートカット_送る_印刷用_作成.Size = New System.Drawing.Size(48, 24)
        Me.btnショートカット_送る_印刷用_作成.TabIndex = 0
        Me.btnショートカット_送る_印刷用_作成.Text = "作成"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.btnショートカット_デスクトップ_開く用_削除)
        Me.GroupBox8.Controls.Add(Me.btnショートカット_デスクトップ_開く用_作成)
        Me.GroupBox8.Location = New System.Drawing.Point(140, 20)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(124, 52)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "デスクトップ（開く用）"
        '
        'btnショートカット_デスクトップ_開く用_削除
        '
        Me.btnショートカット_デスクトップ_開く用_削除.Location = New System.Drawing.Point(64, 20)
        Me.btnショートカット_デスクトップ_開く用_削除.Name = "btnショートカット_デスクトップ_開く用_削除"
        Me.btnショートカット_デスクトップ_開く用_削除.Size = New System.Drawing.Size(48, 24)
        Me.btnショートカット_デスクトップ_開く用_削除.TabIndex = 1
        Me.btnショートカット_デスクトップ_開く用_削除.Text = "削除"
        '
        'btnショートカット_デスクトップ_開く用_作成
        '
        Me.btnショートカット_デスクトップ_開く用_作成.Location = New System.Drawing.Point(12, 20)
        Me.btnショートカット_デスクトップ_開く用_作成.Name = "btnショートカット_デスクトップ_開く用_作成"
        Me.btnショートカット_デスクトップ_開く用_作成.Size = New System.Drawing.Size(48, 24)
        Me.btnショートカット_デスクトップ_開く用_作成.TabIndex = 0
        Me.btnショートカット_デスクトップ_開く用_作成.Text = "作成"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.btnショートカット_デスクトップ_印刷用_削除)
        Me.GroupBox6.Controls.Add(Me.btnショートカット_デスクトップ_印刷用_作成)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 20)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(124, 52)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "デスクトップ（印刷用）"
        '
        'btnショートカット_デスクトップ_印刷用_削除
        '
        Me.btnショートカット_デスクトップ_印刷用_削除.Location = New System.Drawing.Point(64, 20)
        Me.btnショートカット_デスクトップ_印刷用_削除.Name = "btnショートカット_デスクトップ_印刷用_削除"
        Me.btnショートカット_デスクトップ_印刷用_削除.Size = New System.Drawing.Size(48, 24)
        Me.btnショートカット_デスクトップ_印刷用_削除.TabIndex = 1
        Me.btnショートカット_デスクトップ_印刷用_削除.Text = "削除"
        '
        'btnショートカット_デスクトップ_印刷用_作成
        '
        Me.btnショートカット_デスクトップ_印刷用_作成.Location = New System.Drawing.Point(12, 20)
        Me.btnショートカット_デスクトップ_印刷用_作成.Name = "btnショートカット_デスクトップ_印刷用_作成"
        Me.btnショートカット_デスクトップ_印刷用_作成.Size = New System.Drawing.Size(48, 24)
        Me.btnショートカット_デスクトップ_印刷用_作成.TabIndex = 0
        Me.btnショートカット_デスクトップ_印刷用_作成.Text = "作成"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkAll文書毎の確認ダイアログ表示)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.rdoAll_繰り返し_印刷単位)
        Me.GroupBox5.Controls.Add(Me.rdoAll_繰り返し_文書)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(8, 204)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(540, 72)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "印刷オプション"
        '
        'chkAll文書毎の確認ダイアログ表示
        '
        Me.chkAll文書毎の確認ダイアログ表示.AccessibleDescription = ""
        Me.chkAll文書毎の確認ダイアログ表示.Checked = True
        Me.chkAll文書毎の確認ダイアログ表示.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAll文書毎の確認ダイアログ表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkAll文書毎の確認ダイアログ表示.Location = New System.Drawing.Point(184, 40)
        Me.chkAll文書毎の確認ダイアログ表示.Name = "chkAll文書毎の確認ダイアログ表示"
        Me.chkAll文書毎の確認ダイアログ表示.Size = New System.Drawing.Size(152, 16)
        Me.chkAll文書毎の確認ダイアログ表示.TabIndex = 2
        Me.chkAll文書毎の確認ダイアログ表示.Text = "表示する"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(4, 40)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(168, 16)
        Me.Label11.TabIndex = 43
        Me.Label11.Text = "文書毎の確認ダイアログ表示"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdoAll_繰り返し_印刷単位
        '
        Me.rdoAll_繰り返し_印刷単位.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoAll_繰り返し_印刷単位.Location = New System.Drawing.Point(332, 20)
        Me.rdoAll_繰り返し_印刷単位.Name = "rdoAll_繰り返し_印刷単位"
        Me.rdoAll_繰り返し_印刷単位.Size = New System.Drawing.Size(164, 16)
        Me.rdoAll_繰り返し_印刷単位.TabIndex = 1
        Me.rdoAll_繰り返し_印刷単位.Text = "印刷単位で部数分繰り返し"
        '
        'rdoAll_繰り返し_文書
        '
        Me.rdoAll_繰り返し_文書.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoAll_繰り返し_文書.Location = New System.Drawing.Point(184, 20)
        Me.rdoAll_繰り返し_文書.Name = "rdoAll_繰り返し_文書"
        Me.rdoAll_繰り返し_文書.Size = New System.Drawing.Size(144, 16)
        Me.rdoAll_繰り返し_文書.TabIndex = 0
        Me.rdoAll_繰り返し_文書.Text = "文書単位で部数分印刷"
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.Location = New System.Drawing.Point(4, 20)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(172, 16)
        Me.Label30.TabIndex = 42
        Me.Label30.Text = "複数部数印刷の繰り返し"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txt拡張子フィルタ)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.chkAll_印刷不可文書の警告)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.chkAll_同一ファイル登録)
        Me.GroupBox2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 100)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(540, 96)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "文書登録時の扱い"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(184, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(344, 16)
        Me.Label6.TabIndex = 65
        Me.Label6.Text = "※ここで指定した拡張子のみ印刷対象とする。（doc,xls・・・）"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt拡張子フィルタ
        '
        Me.txt拡張子フィルタ.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt拡張子フィルタ.Location = New System.Drawing.Point(184, 56)
        Me.txt拡張子フィルタ.MaxLength = 255
        Me.txt拡張子フィルタ.Name = "txt拡張子フィルタ"
        Me.txt拡張子フィルタ.Size = New System.Drawing.Size(348, 19)
        Me.txt拡張子フィルタ.TabIndex = 64
        Me.txt拡張子フィルタ.Text = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 16)
        Me.Label2.TabIndex = 63
        Me.Label2.Text = "拡張子フィルタ"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkAll_印刷不可文書の警告
        '
        Me.chkAll_印刷不可文書の警告.AccessibleDescription = ""
        Me.chkAll_印刷不可文書の警告.Checked = True
        Me.chkAll_印刷不可文書の警告.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAll_印刷不可文書の警告.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkAll_印刷不可文書の警告.Location = New System.Drawing.Point(184, 20)
        Me.chkAll_印刷不可文書の警告.Name = "chkAll_印刷不可文書の警告"
        Me.chkAll_印刷不可文書の警告.Size = New System.Drawing.Size(152, 16)
        Me.chkAll_印刷不可文書の警告.TabIndex = 0
        Me.chkAll_印刷不可文書の警告.Text = "警告メッセージを出力する"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 16)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "印刷不可文書の扱い"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(16, 40)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(164, 16)
        Me.Label14.TabIndex = 62
        Me.Label14.Text = "同一文書をリストに登録"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkAll_同一ファイル登録
        '
        Me.chkAll_同一ファイル登録.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkAll_同一ファイル登録.Location = New System.Drawing.Point(184, 40)
        Me.chkAll_同一ファイル登録.Name = "chkAll_同一ファイル登録"
        Me.chkAll_同一ファイル登録.Size = New System.Drawing.Size(68, 16)
        Me.chkAll_同一ファイル登録.TabIndex = 1
        Me.chkAll_同一ファイル登録.Text = "登録する"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkAll_一括印刷時のメッセージ)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.chkAll_文書リスト保持)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.chkAll_スプラッシュフォーム)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(540, 84)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "起動・終了時の設定"
        '
        'chkAll_一括印刷時のメッセージ
        '
        Me.chkAll_一括印刷時のメッセージ.AccessibleDescription = ""
        Me.chkAll_一括印刷時のメッセージ.Checked = True
        Me.chkAll_一括印刷時のメッセージ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAll_一括印刷時のメッセージ.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkAll_一括印刷時のメッセージ.Location = New System.Drawing.Point(184, 57)
        Me.chkAll_一括印刷時のメッセージ.Name = "chkAll_一括印刷時のメッセージ"
        Me.chkAll_一括印刷時のメッセージ.Size = New System.Drawing.Size(184, 16)
        Me.chkAll_一括印刷時のメッセージ.TabIndex = 2
        Me.chkAll_一括印刷時のメッセージ.Text = "確認メッセージを表示する"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 16)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "一括印刷時のメッセージ"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkAll_文書リスト保持
        '
        Me.chkAll_文書リスト保持.AccessibleDescription = ""
        Me.chkAll_文書リスト保持.Checked = True
        Me.chkAll_文書リスト保持.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAll_文書リスト保持.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkAll_文書リスト保持.Location = New System.Drawing.Point(184, 37)
        Me.chkAll_文書リスト保持.Name = "chkAll_文書リスト保持"
        Me.chkAll_文書リスト保持.Size = New System.Drawing.Size(180, 16)
        Me.chkAll_文書リスト保持.TabIndex = 1
        Me.chkAll_文書リスト保持.Text = "終了時状態を保持"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 16)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "文書リストの保持"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkAll_スプラッシュフォーム
        '
        Me.chkAll_スプラッシュフォーム.AccessibleDescription = ""
        Me.chkAll_スプラッシュフォーム.Checked = True
        Me.chkAll_スプラッシュフォーム.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAll_スプラッシュフォーム.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkAll_スプラッシュフォーム.Location = New System.Drawing.Point(184, 20)
        Me.chkAll_スプラッシュフォーム.Name = "chkAll_スプラッシュフォーム"
        Me.chkAll_スプラッシュフォーム.Size = New System.Drawing.Size(168, 16)
        Me.chkAll_スプラッシュフォーム.TabIndex = 0
        Me.chkAll_スプラッシュフォーム.Text = "起動しない"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(160, 16)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "スプラッシュフォーム"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabpPDF
        '
        Me.tabpPDF.Controls.Add(Me.tabAcrobat)
        Me.tabpPDF.Location = New System.Drawing.Point(4, 22)
        Me.tabpPDF.Name = "tabpPDF"
        Me.tabpPDF.Size = New System.Drawing.Size(554, 405)
        Me.tabpPDF.TabIndex = 2
        Me.tabpPDF.Text = "PDF"
        '
        'tabAcrobat
        '
        Me.tabAcrobat.Controls.Add(Me.tabpPDF_Acrobat)
        Me.tabAcrobat.Controls.Add(Me.tabpPDF_Reader)
        Me.tabAcrobat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabAcrobat.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tabAcrobat.Location = New System.Drawing.Point(0, 0)
        Me.tabAcrobat.Name = "tabAcrobat"
        Me.tabAcrobat.SelectedIndex = 0
        Me.tabAcrobat.Size = New System.Drawing.Size(554, 405)
        Me.tabAcrobat.TabIndex = 4
        '
        'tabpPDF_Acrobat
        '
        Me.tabpPDF_Acrobat.BackColor = System.Drawing.SystemColors.Control
        Me.tabpPDF_Acrobat.Controls.Add(Me.Label21)
        Me.tabpPDF_Acrobat.Location = New System.Drawing.Point(4, 21)
        Me.tabpPDF_Acrobat.Name = "tabpPDF_Acrobat"
        Me.tabpPDF_Acrobat.Size = New System.Drawing.Size(546, 380)
        Me.tabpPDF_Acrobat.TabIndex = 0
        Me.tabpPDF_Acrobat.Text = "Acrobat利用時"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(12, 12)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(460, 32)
        Me.Label21.TabIndex = 55
        Me.Label21.Text = "同期印刷を行いますのでOffice文書と同じように印刷順が保障されます。"
        '
        'tabpPDF_Reader
        '
        Me.tabpPDF_Reader.BackColor = System.Drawing.SystemColors.Control
        Me.tabpPDF_Reader.Controls.Add(Me.GroupBox3)
        Me.tabpPDF_Reader.Location = New System.Drawing.Point(4, 21)
        Me.tabpPDF_Reader.Name = "tabpPDF_Reader"
        Me.tabpPDF_Reader.Size = New System.Drawing.Size(546, 380)
        Me.tabpPDF_Reader.TabIndex = 1
        Me.tabpPDF_Reader.Text = "AcrobatReader利用時"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.lblPDFコメント)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.txtReader_WaitTime)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(536, 340)
        Me.GroupBox3.TabIndex = 66
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "印刷Wait設定"
        '
        'lblPDFコメント
        '
        Me.lblPDFコメント.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblPDFコメント.ForeColor = System.Drawing.Color.Red
        Me.lblPDFコメント.Location = New System.Drawing.Point(8, 46)
        Me.lblPDFコメント.Name = "lblPDFコメント"
        Me.lblPDFコメント.Size = New System.Drawing.Size(516, 58)
        Me.lblPDFコメント.TabIndex = 57
        Me.lblPDFコメント.Text = "※AcrobatReaderはバックグランド印刷を行う為、順番に印刷されないことがあります。そのような場合は、待ち時間を設定して下さい。システムでは固定で２秒の待ち時間を設定し" & _
            "てありますので「２秒＋設定秒数」の待ち時間が設定されます。"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(216, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(16, 20)
        Me.Label12.TabIndex = 56
        Me.Label12.Text = "秒"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReader_WaitTime
        '
        Me.txtReader_WaitTime.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtReader_WaitTime.Location = New System.Drawing.Point(188, 20)
        Me.txtReader_WaitTime.MaxLength = 3
        Me.txtReader_WaitTime.Name = "txtReader_WaitTime"
        Me.txtReader_WaitTime.Size = New System.Drawing.Size(28, 19)
        Me.txtReader_WaitTime.TabIndex = 53
        Me.txtReader_WaitTime.Text = "2"
        Me.txtReader_WaitTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(156, 20)
        Me.Label24.TabIndex = 54
        Me.Label24.Text = "印刷後の待ち時間"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabpOffice
        '
        Me.tabpOffice.Controls.Add(Me.tabOFFICE)
        Me.tabpOffice.Location = New System.Drawing.Point(4, 22)
        Me.tabpOffice.Name = "tabpOffice"
        Me.tabpOffice.Size = New System.Drawing.Size(554, 405)
        Me.tabpOffice.TabIndex = 1
        Me.tabpOffice.Text = "MS-OFFICE"
        '
        'tabOFFICE
        '
        Me.tabOFFICE.Controls.Add(Me.tabpOFFCE_EXCEL)
        Me.tabOFFICE.Controls.Add(Me.tabpOFFCE_WORD)
        Me.tabOFFICE.Controls.Add(Me.tabpOFFCE_PowerPoint)
        Me.tabOFFICE.Controls.Add(Me.tabpOFFCE_VISIO)
        Me.tabOFFICE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabOFFICE.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tabOFFICE.Location = New System.Drawing.Point(0, 0)
        Me.tabOFFICE.Name = "tabOFFICE"
        Me.tabOFFICE.SelectedIndex = 0
        Me.tabOFFICE.Size = New System.Drawing.Size(554, 405)
        Me.tabOFFICE.TabIndex = 6
        '
        'tabpOFFCE_EXCEL
        '
        Me.tabpOFFCE_EXCEL.BackColor = System.Drawing.SystemColors.Control
        Me.tabpOFFCE_EXCEL.Controls.Add(Me.Panel4)
        Me.tabpOFFCE_EXCEL.Controls.Add(Me.Label22)
        Me.tabpOFFCE_EXCEL.Controls.Add(Me.Label8)
        Me.tabpOFFCE_EXCEL.Controls.Add(Me.Label23)
        Me.tabpOFFCE_EXCEL.Location = New System.Drawing.Point(4, 21)
        Me.tabpOFFCE_EXCEL.Name = "tabpOFFCE_EXCEL"
        Me.tabpOFFCE_EXCEL.Size = New System.Drawing.Size(546, 380)
        Me.tabpOFFCE_EXCEL.TabIndex = 1
        Me.tabpOFFCE_EXCEL.Text = "EXCEL文書"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.rdoOffice_Excel_印刷範囲_Active)
        Me.Panel4.Controls.Add(Me.rdoOffice_Excel_印刷範囲_All)
        Me.Panel4.Location = New System.Drawing.Point(192, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(248, 32)
        Me.Panel4.TabIndex = 54
        '
        'rdoOffice_Excel_印刷範囲_Active
        '
        Me.rdoOffice_Excel_印刷範囲_Active.Location = New System.Drawing.Point(80, 4)
        Me.rdoOffice_Excel_印刷範囲_Active.Name = "rdoOffice_Excel_印刷範囲_Active"
        Me.rdoOffice_Excel_印刷範囲_Active.Size = New System.Drawing.Size(116, 20)
        Me.rdoOffice_Excel_印刷範囲_Active.TabIndex = 1
        Me.rdoOffice_Excel_印刷範囲_Active.Text = "アクティブシートのみ"
        '
        'rdoOffice_Excel_印刷範囲_All
        '
        Me.rdoOffice_Excel_印刷範囲_All.Location = New System.Drawing.Point(4, 4)
        Me.rdoOffice_Excel_印刷範囲_All.Name = "rdoOffice_Excel_印刷範囲_All"
        Me.rdoOffice_Excel_印刷範囲_All.Size = New System.Drawing.Size(64, 20)
        Me.rdoOffice_Excel_印刷範囲_All.TabIndex = 0
        Me.rdoOffice_Excel_印刷範囲_All.Text = "全シート"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(12, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(176, 20)
        Me.Label22.TabIndex = 53
        Me.Label22.Text = "EXCELシートの印刷範囲"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(176, 20)
        Me.Label8.TabIndex = 53
        Me.Label8.Text = "非表示シートの扱い"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(196, 44)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(176, 20)
        Me.Label23.TabIndex = 53
        Me.Label23.Text = "印刷対象外です"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabpOFFCE_WORD
        '
        Me.tabpOFFCE_WORD.BackColor = System.Drawing.SystemColors.Control
        Me.tabpOFFCE_WORD.Controls.Add(Me.Label25)
        Me.tabpOFFCE_WORD.Location = New System.Drawing.Point(4, 21)
        Me.tabpOFFCE_WORD.Name = "tabpOFFCE_WORD"
        Me.tabpOFFCE_WORD.Size = New System.Drawing.Size(546, 380)
        Me.tabpOFFCE_WORD.TabIndex = 2
        Me.tabpOFFCE_WORD.Text = "WORD文書"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(12, 12)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(176, 20)
        Me.Label25.TabIndex = 54
        Me.Label25.Text = "現在個別設定はありません。"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabpOFFCE_PowerPoint
        '
        Me.tabpOFFCE_PowerPoint.BackColor = System.Drawing.SystemColors.Control
        Me.tabpOFFCE_PowerPoint.Controls.Add(Me.Label26)
        Me.tabpOFFCE_PowerPoint.Location = New System.Drawing.Point(4, 21)
        Me.tabpOFFCE_PowerPoint.Name = "tabpOFFCE_PowerPoint"
        Me.tabpOFFCE_PowerPoint.Size = New System.Drawing.Size(546, 380)
        Me.tabpOFFCE_PowerPoint.TabIndex = 3
        Me.tabpOFFCE_PowerPoint.Text = "PowerPoint文書"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(12, 12)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(176, 20)
        Me.Label26.TabIndex = 55
        Me.Label26.Text = "現在個別設定はありません。"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabpOFFCE_VISIO
        '
        Me.tabpOFFCE_VISIO.BackColor = System.Drawing.SystemColors.Control
        Me.tabpOFFCE_VISIO.Controls.Add(Me.Label27)
        Me.tabpOFFCE_VISIO.Location = New System.Drawing.Point(4, 21)
        Me.tabpOFFCE_VISIO.Name = "tabpOFFCE_VISIO"
        Me.tabpOFFCE_VISIO.Size = New System.Drawing.Size(546, 380)
        Me.tabpOFFCE_VISIO.TabIndex = 4
        Me.tabpOFFCE_VISIO.Text = "VISIO文書"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(12, 12)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(176, 20)
        Me.Label27.TabIndex = 55
        Me.Label27.Text = "現在個別設定はありません。"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabp関連付け文書
        '
        Me.tabp関連付け文書.BackColor = System.Drawing.SystemColors.Control
        Me.tabp関連付け文書.Controls.Add(Me.GroupBox7)
        Me.tabp関連付け文書.Controls.Add(Me.Label13)
        Me.tabp関連付け文書.Location = New System.Drawing.Point(4, 22)
        Me.tabp関連付け文書.Name = "tabp関連付け文書"
        Me.tabp関連付け文書.Size = New System.Drawing.Size(554, 405)
        Me.tabp関連付け文書.TabIndex = 3
        Me.tabp関連付け文書.Text = "その他関連付けられた文書"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.lblOtherComment)
        Me.GroupBox7.Controls.Add(Me.Label16)
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Controls.Add(Me.txtOther_WaitExt)
        Me.GroupBox7.Controls.Add(Me.Label18)
        Me.GroupBox7.Controls.Add(Me.Label19)
        Me.GroupBox7.Controls.Add(Me.txtOther_WaitTime)
        Me.GroupBox7.Controls.Add(Me.Label20)
        Me.GroupBox7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(536, 352)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "印刷Wait設定"
        '
        'lblOtherComment
        '
        Me.lblOtherComment.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblOtherComment.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblOtherComment.ForeColor = System.Drawing.Color.Red
        Me.lblOtherComment.Location = New System.Drawing.Point(4, 88)
        Me.lblOtherComment.Name = "lblOtherComment"
        Me.lblOtherComment.Size = New System.Drawing.Size(528, 108)
        Me.lblOtherComment.TabIndex = 62
        Me.lblOtherComment.Text = "※バックグランド意印刷を行うファイルの場合、順番に印刷できないことがあります。そのような場合は、待ち時間を設定して下さい。但し、HTML文書は設定をしなくとも、2秒待つよう" & _
            "に設定してあります。"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 40)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(176, 20)
        Me.Label16.TabIndex = 60
        Me.Label16.Text = "※Office文書には適用されません"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(188, 40)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(336, 20)
        Me.Label17.TabIndex = 59
        Me.Label17.Text = "例    txt;pdf;htm"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOther_WaitExt
        '
        Me.txtOther_WaitExt.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtOther_WaitExt.Location = New System.Drawing.Point(188, 16)
        Me.txtOther_WaitExt.MaxLength = 255
        Me.txtOther_WaitExt.Name = "txtOther_WaitExt"
        Me.txtOther_WaitExt.Size = New System.Drawing.Size(336, 19)
        Me.txtOther_WaitExt.TabIndex = 0
        Me.txtOther_WaitExt.Text = ""
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(176, 20)
        Me.Label18.TabIndex = 57
        Me.Label18.Text = "印刷後待つファイルの種類"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(216, 64)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(16, 20)
        Me.Label19.TabIndex = 56
        Me.Label19.Text = "秒"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOther_WaitTime
        '
        Me.txtOther_WaitTime.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtOther_WaitTime.Location = New System.Drawing.Point(188, 64)
        Me.txtOther_WaitTime.MaxLength = 3
        Me.txtOther_WaitTime.Name = "txtOther_WaitTime"
        Me.txtOther_WaitTime.Size = New System.Drawing.Size(28, 19)
        Me.txtOther_WaitTime.TabIndex = 1
        Me.txtOther_WaitTime.Text = "2"
        Me.txtOther_WaitTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 64)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(156, 20)
        Me.Label20.TabIndex = 54
        Me.Label20.Text = "印刷後の待ち時間"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(8, 90)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(344, 40)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "※バックグランド印刷の場合、順番に印刷できないことがあります。そのような場合は、「AllPrint DocManager」の使用を勧めます。"
        '
        'tabpログ
        '
        Me.tabpログ.Controls.Add(Me.txtLog_現在のログファイル名)
        Me.tabpログ.Controls.Add(Me.Label15)
        Me.tabpログ.Controls.Add(Me.GroupBox12)
        Me.tabpログ.Controls.Add(Me.GroupBox11)
        Me.tabpログ.Location = New System.Drawing.Point(4, 22)
        Me.tabpログ.Name = "tabpログ"
        Me.tabpログ.Size = New System.Drawing.Size(554, 405)
        Me.tabpログ.TabIndex = 4
        Me.tabpログ.Text = "ログ設定"
        '
        'txtLog_現在のログファイル名
        '
        Me.txtLog_現在のログファイル名.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.txtLog_現在のログファイル名.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtLog_現在のログファイル名.Location = New System.Drawing.Point(80, 16)
        Me.txtLog_現在のログファイル名.MaxLength = 255
        Me.txtLog_現在のログファイル名.Multiline = True
        Me.txtLog_現在のログファイル名.Name = "txtLog_現在のログファイル名"
        Me.txtLog_現在のログファイル名.ReadOnly = True
        Me.txtLog_現在のログファイル名.Size = New System.Drawing.Size(456, 56)
        Me.txtLog_現在のログファイル名.TabIndex = 0
        Me.txtLog_現在のログファイル名.Text = "AllPrint.exe.log"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(16, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 16)
        Me.Label15.TabIndex = 42
        Me.Label15.Text = "現在のログ"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.btnLog_ログ参照)
        Me.GroupBox12.Controls.Add(Me.btnLog_ログ削除)
        Me.GroupBox12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox12.Location = New System.Drawing.Point(8, 296)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(540, 64)
        Me.GroupBox12.TabIndex = 2
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "ログファイルメンテナンス"
        '
        'btnLog_ログ参照
        '
        Me.btnLog_ログ参照.Location = New System.Drawing.Point(24, 24)
        Me.btnLog_ログ参照.Name = "btnLog_ログ参照"
        Me.btnLog_ログ参照.Size = New System.Drawing.Size(224, 24)
        Me.btnLog_ログ参照.TabIndex = 0
        Me.btnLog_ログ参照.Text = "ログファイル参照"
        '
        'btnLog_ログ削除
        '
        Me.btnLog_ログ削除.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLog_ログ削除.Location = New System.Drawing.Point(272, 24)
        Me.btnLog_ログ削除.Name = "btnLog_ログ削除"
        Me.btnLog_ログ削除.Size = New System.Drawing.Size(232, 24)
        Me.btnLog_ログ削除.TabIndex = 1
        Me.btnLog_ログ削除.Text = "ログファイル削除"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.GroupBox13)
        Me.GroupBox11.Controls.Add(Me.GroupBox14)
        Me.GroupBox11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(8, 80)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(540, 208)
        Me.GroupBox11.TabIndex = 1
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "ログ出力設定"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.chkLog_ErrorLog)
        Me.GroupBox13.Controls.Add(Me.Label10)
        Me.GroupBox13.Controls.Add(Me.chkLog_PrintLog)
        Me.GroupBox13.Controls.Add(Me.Label9)
        Me.GroupBox13.Location = New System.Drawing.Point(8, 24)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(520, 80)
        Me.GroupBox13.TabIndex = 0
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "出力するログの設定"
        '
        'chkLog_ErrorLog
        '
        Me.chkLog_ErrorLog.AccessibleDescription = ""
        Me.chkLog_ErrorLog.Checked = True
        Me.chkLog_ErrorLog.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLog_ErrorLog.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkLog_ErrorLog.Location = New System.Drawing.Point(120, 48)
        Me.chkLog_ErrorLog.Name = "chkLog_ErrorLog"
        Me.chkLog_ErrorLog.Size = New System.Drawing.Size(104, 16)
        Me.chkLog_ErrorLog.TabIndex = 1
        Me.chkLog_ErrorLog.Text = "出力する"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(112, 16)
        Me.Label10.TabIndex = 43
        Me.Label10.Text = "エラーメッセージ"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkLog_PrintLog
        '
        Me.chkLog_PrintLog.AccessibleDescription = ""
        Me.chkLog_PrintLog.Checked = True
        Me.chkLog_PrintLog.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLog_PrintLog.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkLog_PrintLog.Location = New System.Drawing.Point(120, 24)
        Me.chkLog_PrintLog.Name = "chkLog_PrintLog"
        Me.chkLog_PrintLog.Size = New System.Drawing.Size(104, 16)
        Me.chkLog_PrintLog.TabIndex = 0
        Me.chkLog_PrintLog.Text = "出力する"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 16)
        Me.Label9.TabIndex = 41
        Me.Label9.Text = "文書の印刷ログ"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.btn初期値を設定)
        Me.GroupBox14.Controls.Add(Me.Label7)
        Me.GroupBox14.Controls.Add(Me.txtLog_LogFile)
        Me.GroupBox14.Location = New System.Drawing.Point(8, 112)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(520, 88)
        Me.GroupBox14.TabIndex = 1
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "ログ出力ファイル"
        '
        'btn初期値を設定
        '
        Me.btn初期値を設定.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn初期値を設定.Location = New System.Drawing.Point(424, 24)
        Me.btn初期値を設定.Name = "btn初期値を設定"
        Me.btn初期値を設定.Size = New System.Drawing.Size(88, 20)
        Me.btn初期値を設定.TabIndex = 42
        Me.btn初期値を設定.Text = "初期値を設定"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(240, 16)
        Me.Label7.TabIndex = 41
        Me.Label7.Text = "ログファイル名　※フルパスで指定して下さい。"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLog_LogFile
        '
        Me.txtLog_LogFile.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtLog_LogFile.Location = New System.Drawing.Point(16, 44)
        Me.txtLog_LogFile.MaxLength = 255
        Me.txtLog_LogFile.Multiline = True
        Me.txtLog_LogFile.Name = "txtLog_LogFile"
        Me.txtLog_LogFile.Size = New System.Drawing.Size(496, 36)
        Me.txtLog_LogFile.TabIndex = 0
        Me.txtLog_LogFile.Text = "AllPrint.exe.log"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btn設定保存)
        Me.Panel1.Controls.Add(Me.btn閉じる)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 391)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(562, 40)
        Me.Panel1.TabIndex = 7
        '
        'btn設定保存
        '
        Me.btn設定保存.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn設定保存.Image = CType(resources.GetObject("btn設定保存.Image"), System.Drawing.Image)
        Me.btn設定保存.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn設定保存.Location = New System.Drawing.Point(366, 6)
        Me.btn設定保存.Name = "btn設定保存"
        Me.btn設定保存.Size = New System.Drawing.Size(88, 28)
        Me.btn設定保存.TabIndex = 0
        Me.btn設定保存.Text = "設定保存"
        Me.btn設定保存.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn閉じる
        '
        Me.btn閉じる.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn閉じる.Image = CType(resources.GetObject("btn閉じる.Image"), System.Drawing.Image)
        Me.btn閉じる.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn閉じる.Location = New System.Drawing.Point(462, 6)
        Me.btn閉じる.Name = "btn閉じる"
        Me.btn閉じる.Size = New System.Drawing.Size(88, 28)
        Me.btn閉じる.TabIndex = 1
        Me.btn閉じる.Text = "閉じる"
        Me.btn閉じる.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabpその他
        '
        Me.tabpその他.Controls.Add(Me.Label31)
        Me.tabpその他.Controls.Add(Me.Label28)
        Me.tabpその他.Controls.Add(Me.txt次の文書印刷までの待ち時間)
        Me.tabpその他.Controls.Add(Me.Label29)
        Me.tabpその他.Location = New System.Drawing.Point(4, 22)
        Me.tabpその他.Name = "tabpその他"
        Me.tabpその他.Size = New System.Drawing.Size(554, 405)
        Me.tabpその他.TabIndex = 5
        Me.tabpその他.Text = "その他"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(240, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(24, 20)
        Me.Label28.TabIndex = 59
        Me.Label28.Text = "ms"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt次の文書印刷までの待ち時間
        '
        Me.txt次の文書印刷までの待ち時間.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt次の文書印刷までの待ち時間.Location = New System.Drawing.Point(192, 16)
        Me.txt次の文書印刷までの待ち時間.MaxLength = 4
        Me.txt次の文書印刷までの待ち時間.Name = "txt次の文書印刷までの待ち時間"
        Me.txt次の文書印刷までの待ち時間.Size = New System.Drawing.Size(48, 20)
        Me.txt次の文書印刷までの待ち時間.TabIndex = 57
        Me.txt次の文書印刷までの待ち時間.Text = "100"
        Me.txt次の文書印刷までの待ち時間.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(16, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(168, 20)
        Me.Label29.TabIndex = 58
        Me.Label29.Text = "次の文書印刷までの待ち時間"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label31.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Red
        Me.Label31.Location = New System.Drawing.Point(19, 40)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(405, 40)
        Me.Label31.TabIndex = 60
        Me.Label31.Text = "印刷サイズの小さい文書を印刷すると印刷順が入れ替わることがあります。そのような場合、待ち時間を増やして下さい。"
        '
        'frm環境設定
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(562, 431)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tab環境設定)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm環境設定"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "環境設定"
        Me.tab環境設定.ResumeLayout(False)
        Me.tabp全体.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.tabpPDF.ResumeLayout(False)
        Me.tabAcrobat.ResumeLayout(False)
        Me.tabpPDF_Acrobat.ResumeLayout(False)
        Me.tabpPDF_Reader.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.tabpOffice.ResumeLayout(False)
        Me.tabOFFICE.ResumeLayout(False)
        Me.tabpOFFCE_EXCEL.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.tabpOFFCE_WORD.ResumeLayout(False)
        Me.tabpOFFCE_PowerPoint.ResumeLayout(False)
        Me.tabpOFFCE_VISIO.ResumeLayout(False)
        Me.tabp関連付け文書.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.tabpログ.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.tabpその他.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
