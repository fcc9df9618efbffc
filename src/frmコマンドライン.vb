''' <summary>
''' Dialog that explains the program's command-line switches: on load it fills a text box with a
''' fixed help text covering the switch list and numbered usage examples, and the OK button closes
''' it with an OK result. The form has no other state; the help text is built in a single pass
''' through the load handler.
''' </summary>
Public Class frmコマンドライン

#Region " イベントプロシージャ "
    Private Sub EV_Form_Load( _
                            ByVal sender As System.Object, _
                            ByVal e As System.EventArgs _
                            ) Handles MyBase.Load

        ' Clearing first means the help text replaces whatever the designer set instead of adding
        ' to it.
        txt説明.Text = ""
        ' Each later line starts with vbCrLf rather than ending with one, so a bare vbCrLf append
        ' makes a blank separator line and the finished text has no trailing break.
        txt説明.Text &= "======================================================"
        txt説明.Text &= vbCrLf & "AllPrint for .NET コマンドラインパラメータの説明"
        txt説明.Text &= vbCrLf & "======================================================"
        txt説明.Text &= vbCrLf
        ' The summary lists the switches, and the examples below show how they combine and the
        ' rules each one follows.
        txt説明.Text &= vbCrLf & "● コマンドパラメータ一覧"
        txt説明.Text &= vbCrLf & "　 印刷（ファイル指定）　  ：/p 文書ファイル名・・・"
        txt説明.Text &= vbCrLf & "　 印刷（文書リスト指定）  ：/p -i 文書リストファイル名"
        txt説明.Text &= vbCrLf & "　 文書リストを指定して開く：/list 文書リストファイル名"
        txt説明.Text &= vbCrLf & "　 プリンタ指定　　　　　　：/printer プリンタ名"
        txt説明.Text &= vbCrLf & "　 印刷範囲指定　  　　　　：/page 開始ページ 終了ページ"
        txt説明.Text &= vbCrLf & "　 環境ファイル指定　　　　：/ini INIファイル名"
        txt説明.Text &= vbCrLf & "　 LOGファイル指定　　　　 ：/log LOGファイル名"
        txt説明.Text &= vbCrLf & "　 メッセージ出力OFF　　　 ：/NoMsg"
        txt説明.Text &= vbCrLf
        txt説明.Text &= vbCrLf & "例1）AllPrint for .NETを開く"
        txt説明.Text &= vbCrLf & "　 >AllPrint.exe"
        txt説明.Text &= vbCrLf
        txt説明.Text &= vbCrLf & "例2）文書を指定して開く"
        txt説明.Text &= vbCrLf & "　 >AllPrint.exe 文書ファイル名１ 文書ファイル名１・・・"
        txt説明.Text &= vbCrLf
        txt説明.Text &= vbCrLf & "例3）文書リストを指定して開く"
        txt説明.Text &= vbCrLf & "　 >AllPrint.exe /list 文書リスト名"
        txt説明.Text &= vbCrLf & "　 ※文書リスト内で、先頭に[']入れるとコメント行として扱われます。"
        txt説明.Text &= vbCrLf
        txt説明.Text &= vbCrLf & "例4）文書を印刷する"
        txt説明.Text &= vbCrLf & "　 >AllPrint.exe /p 文書ファイル名１ 文書ファイル名２ ・・・"
        txt説明.Text &= vbCrLf
        txt説明.Text &= vbCrLf & "例5）文書リストを指定して印刷する"
        txt説明.Text &= vbCrLf & "　 >AllPrint.exe /p -l 文書リストファイル名"
        txt説明.Text &= vbCrLf
        txt説明.Text &= vbCrLf & "例6）プリンタを指定して印刷する"
        txt説明.Text &= vbCrLf & "　 >AllPrint.exe /printer プリンタ名 /p 文書ファイル名１ 文書ファイル名２ ・・・"
        txt説明.Text &= vbCrLf & "　 >AllPrint.exe /printer プリンタ名 /p -l 文書リストファイル名"
        txt説明.Text &= vbCrLf
        ' The page-range notes cover three cases: a missing end page prints only the start page,
        ' an end page of 0 leaves the range to each printing application, and documents that take
        ' no range ignore the setting.
        txt説明.Text &= vbCrLf & "例7）印刷範囲を指定して印刷する"
        txt説明.Text &= vbCrLf & "　 >AllPrint.exe /p 文書ファイル名１ 文書ファイル名２ /page 1 1"
        txt説明.Text &= vbCrLf & "　 >AllPrint.exe /p -l 文書リスト名 /page 1 2"
        txt説明.Text &= vbCrLf & "　 ※指定ページが存在しない場合、印刷されません。"
        txt説明.Text &= vbCrLf & "　 ※ページ範囲を指定できない文書の場合、設定は無視されます。"
        txt説明.Text &= vbCrLf & "　 　・WORD,EXCEL,PDF(Acrobat利用時)：指定可"
        txt説明.Text &= vbCrLf & "　 　・VISIO：指定不可"
        txt説明.Text &= vbCrLf & "　 　・PowerPoint：スライドページ＝ページとして処理"
        txt説明.Text &= vbCrLf & "　 ※終了ページが指定されていない場合、開始ページのみ印刷します。"
        txt説明.Text &= vbCrLf & "　 ※終了ページに0を指定した場合、各アプリケーションの動作に従います。"
        txt説明.Text &= vbCrLf

        txt説明.Text &= vbCrLf & "例8）INIファイル指定"
        txt説明.Text &= vbCrLf & "　 >AllPrint.exe /ini iniファイル名"
        txt説明.Text &= vbCrLf

        txt説明.Text &= vbCrLf & "例9）LOGファイル指定"
        txt説明.Text &= vbCrLf & "　 >AllPrint.exe /log logファイル名"
        txt説明.Text &= vbCrLf

        ' /NoMsg is described as working only together with /p, so this text says it has no effect
        ' when the program opens documents instead of printing them.
        txt説明.Text &= vbCrLf & "例10）コマンド印刷でメッセージ出力を行わない"
        txt説明.Text &= vbCrLf & "　 >AllPrint.exe /p 文書ファイル名 /NoMsg"
        txt説明.Text &= vbCrLf & "　 ※/pオプションが指定されていない場合、このオプションは無視されます。"
        txt説明.Text &= vbCrLf & "　 ※WORD,EXCEL等の印刷アプリケーションで出力されるメッセージは出力されます。"
        txt説明.Text &= vbCrLf & "　   印刷確認ダイアログも表示されません。"
        txt説明.Text &= vbCrLf & "　 ※「環境設定」でログ出力をONにすると印刷結果をチェックできます。"
        txt説明.Text &= vbCrLf

        ' Running these one after another relies on the Windows start /wait command, not on
        ' anything in this program.
        txt説明.Text &= vbCrLf & "例11）コマンドの終了を待つ　Windowsのコマンドの機能です"
        txt説明.Text &= vbCrLf & "　 >start /wait AllPrint.exe /printer プリンタ名１ /p 文書ファイル名１"
        txt説明.Text &= vbCrLf & "　 >start /wait AllPrint.exe /printer プリンタ名２ /p 文書ファイル名２"

    End Sub

    ''' <summary>
    ''' The Handles clause covers only btnOK, and the sender check limits the close to that button
    ''' even if more controls are added to the clause.
    ''' </summary>
    Private Sub EV_Button_Click( _
                                ByVal sender As System.Object, _
                                ByVal e As System.EventArgs _
                                ) Handles btnOK.Click

        If sender.Equals(btnOK) = True Then
            ' DialogResult is set before Close so that a caller using ShowDialog gets OK back.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

#End Region

End Class
