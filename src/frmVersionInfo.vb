''' <summary>
''' About dialog that, on load, fills its labels from the shared pstrApp values and lists whether
''' five applications appear in ghtAppExist. It adds two rows the user must check by hand. It then
''' shows either the license comment or a shareware notice, depending on gobjLic.checkKey. Two link
''' labels open their own text as a web address or as a mail recipient.
''' </summary>
Public Class frmVersionInfo

    Public Sub New()
        MyBase.New()

        '  この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Sub frmVersionInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' One two-element buffer (0 is the product name, 1 its status) is reused for every row;
        ' each ListViewItem is built from its contents at creation.
        Dim pstrItem(1) As String

        'アプリケーション名称、ファイル名、コピーライト取得
        lblApName.Text = pstrAppTitle
        lblVersion.Text = "Version " & pstrAppVer
        lblFileName.Text = pstrAppFileName
        lblCopyRight.Text = pstrAppCopyright

        pstrItem(0) = "Microsoft Word"
        ' ContainsValue searches the table's values, not its keys, so an application counts as
        ' installed if any entry maps to its C_APP code.
        If ghtAppExist.ContainsValue(clsPrintCtl.C_APP_WORD) Then
            pstrItem(1) = "インストール済み"
        Else
            pstrItem(1) = "未"
        End If
        lvインストールAP.Items.Add(New ListViewItem(pstrItem))

        pstrItem(0) = "Microsoft Excel"
        If ghtAppExist.ContainsValue(clsPrintCtl.C_APP_EXCEL) Then
            pstrItem(1) = "インストール済み"
        Else
            pstrItem(1) = "未"
        End If
        lvインストールAP.Items.Add(New ListViewItem(pstrItem))

        pstrItem(0) = "Microsoft PowerPoint"
        If ghtAppExist.ContainsValue(clsPrintCtl.C_APP_POWERPOINT) Then
            pstrItem(1) = "インストール済み"
        Else
            pstrItem(1) = "未"
        End If
        lvインストールAP.Items.Add(New ListViewItem(pstrItem))

        pstrItem(0) = "Microsoft Visio"
        If ghtAppExist.ContainsValue(clsPrintCtl.C_APP_VISIO) Then
            pstrItem(1) = "インストール済み"
        Else
            pstrItem(1) = "未"
        End If
        lvインストールAP.Items.Add(New ListViewItem(pstrItem))

        pstrItem(0) = "Adobe Acrobat"
        If ghtAppExist.ContainsValue(clsPrintCtl.C_APP_ACROBAT) Then
            pstrItem(1) = "インストール済み"
        Else
            pstrItem(1) = "未"
        End If
        lvインストールAP.Items.Add(New ListViewItem(pstrItem))
        ' No lookup here; both remaining rows always show a fixed note asking the user to check
        ' themselves.
        pstrItem(0) = "Adobe Acrobat Reader"
        pstrItem(1) = "個別に確認して下さい。"
        lvインストールAP.Items.Add(New ListViewItem(pstrItem))
        pstrItem(0) = "その他"
        pstrItem(1) = "個別に確認して下さい。"
        lvインストールAP.Items.Add(New ListViewItem(pstrItem))

        'ライセンスキーチェック
        If gobjLic.checkKey Then
            txtシェアウェアコメント.Text = gobjLic.LicenseComment
        Else
            txtシェアウェアコメント.Text = "本ソフトはシェアウェアです。気に入ったら送金して下さい。" & vbCrLf
            txtシェアウェアコメント.Text = txtシェアウェアコメント.Text & "ライセンスファイルを送りますのでアプリケーションと同じフォルダにコピーして下さい。" & vbCrLf
            txtシェアウェアコメント.Text = txtシェアウェアコメント.Text & "送金方法は弊社HPを参照下さい。"
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The label's visible text goes to Process.Start unchanged, so the shell opens it with its
        ' registered handler.
        System.Diagnostics.Process.Start(Me.LinkLabel1.Text)
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' The mailto: prefix makes the shell open the default mail client addressed to the label
        ' text.
        System.Diagnostics.Process.Start("mailto:" & Me.LinkLabel2.Text)
    End Sub
End Class
