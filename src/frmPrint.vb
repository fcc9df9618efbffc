''' <summary>
''' Progress dialog whose cancel button sets the shared gbCancelFlg flag and shows a waiting
''' message; umEnd closes it.
''' </summary>
Public Class frmPrint

    Public Sub New()
        MyBase.New()

        '  この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '  InitializeComponent() 呼び出しの後で初期化を追加します。
        lblComment.Text = ""

    End Sub

    Private Sub btnキャンセル_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnキャンセル.Click
        gbCancelFlg = True
        lblComment.Text = "キャンセル受付ました。しばらくお待ち下さい。。。。"
    End Sub

    Private Sub frmPrint_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Any height the user drags to is replaced, so only the width can really change.
        Me.Height = btnキャンセル.Top + btnキャンセル.Height + 35
    End Sub

    Private Sub frmPrint_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.Refresh()
    End Sub
    Public Sub umEnd()
        Me.Close()
    End Sub

End Class
