Public Class frmスプラッシュフォーム

#Region " フォームメソッド "
    Public Sub umStart()

        '表示内容の設定
        lblTitle.Text = pstrAppTitle & vbCrLf
        lblVersionInfo.Text = pstrAppFileName & vbCrLf & "Ver:" & pstrAppVer
        lblCopyrightc.Text = pstrAppCopyright

        tim表示時間.Interval = 2000
        tim表示時間.Enabled = True
        Me.Show()

    End Sub
#End Region

#Region " フォームイベント "
    Private Sub EV_Form_Load( _
                            ByVal sender As System.Object, _
                            ByVal e As System.EventArgs _
                            ) Handles MyBase.Load

    End Sub

    Private Sub EV_Timer_Tick( _
                            ByVal sender As System.Object, _
                            ByVal e As System.EventArgs _
                            ) Handles tim表示時間.Tick

        ' Ticks that arrive while the form is hidden are ignored, and the timer keeps running.
        If Me.Visible = False Then
            Exit Sub
        End If

        ' The timer is stopped before the fade so that no further tick runs while DoEvents
        ' processes messages inside the loop.
        tim表示時間.Enabled = False
        Dim i As Double = 1
        ' Opacity steps down from 1.0 by 0.02 per pass, about 51 passes, until it drops below 0.
        ' DoEvents keeps painting and mouse input handled during the fade.
        Do
            Me.Opacity = i
            Me.Refresh()
            System.Windows.Forms.Application.DoEvents()
            i = i - 0.02
        Loop Until i < 0.0

        Me.Close()

    End Sub

    Private Sub EV_MouseDown( _
                        ByVal sender As Object, _
                        ByVal e As System.Windows.Forms.MouseEventArgs _
                        ) Handles Me.MouseDown, _
                                lblTitle.MouseDown, _
                                lblVersionInfo.MouseDown, _
                                lblCopyrightc.MouseDown

        Me.Close()
    End Sub
#End Region

End Class
