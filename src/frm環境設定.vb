''' <summary>
''' A settings dialog that copies the values held by one clsINI instance into check boxes, radio
''' buttons and text boxes on Load, and copies them back when the save button is clicked. Most
''' settings are stored as string tokens such as "YES"/"NO" or "SAVE"/"NONE", compared after ToUpper
''' when loading. Save then calls Write, sets the modified flag, updates the shared gsLogFile and
''' closes the form. All buttons share one click handler that picks its branch by comparing the
''' sender. That handler also creates or deletes .lnk shortcuts on the desktop and in the Send To
''' folder through the WScript.Shell COM object, and opens or deletes the current log file.
''' </summary>
Public Class frm環境設定
    '---使用クラス-----------------------------------------------------------------------------
    Private m_objIni As clsINI
    '---内部変数-------------------------------------------------------------------------------
    Private m_bIsModified As Boolean
    '--------------------------------------------------------------------------------------------------
    '--------------------------------------------------------------------------------------------------
    Public Sub New()
        ' One clsINI instance serves both directions: Load reads its sections and the save branch
        ' writes them back. The flag stays False unless the save branch runs.
        m_objIni = New clsINI
        m_bIsModified = False

        ' この呼び出しは、Windows フォーム デザイナで必要になります。
        InitializeComponent()
        AddHandler Load, AddressOf EV_Form_Load

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        AddHandler btn閉じる.Click, AddressOf EV_Button_Click
        ' Every button is routed to EV_Button_Click, which tests sender against each button in
        ' turn, so a new button needs both a handler line here and a branch there.
        AddHandler btn設定保存.Click, AddressOf EV_Button_Click
        '--ショートカット作成用ボタン押下イベント--------------------------------
        AddHandler btnショートカット_デスクトップ_印刷用_作成.Click, AddressOf EV_Button_Click
        AddHandler btnショートカット_デスクトップ_印刷用_削除.Click, AddressOf EV_Button_Click
        AddHandler btnショートカット_デスクトップ_開く用_作成.Click, AddressOf EV_Button_Click
        AddHandler btnショートカット_デスクトップ_開く用_削除.Click, AddressOf EV_Button_Click
        AddHandler btnショートカット_送る_印刷用_作成.Click, AddressOf EV_Button_Click
        AddHandler btnショートカット_送る_印刷用_削除.Click, AddressOf EV_Button_Click
        AddHandler btnショートカット_送る_開く用_作成.Click, AddressOf EV_Button_Click
        AddHandler btnショートカット_送る_開く用_削除.Click, AddressOf EV_Button_Click
        AddHandler btn初期値を設定.Click, AddressOf EV_Button_Click
        AddHandler btnLog_ログ参照.Click, AddressOf EV_Button_Click
        AddHandler btnLog_ログ削除.Click, AddressOf EV_Button_Click
        '-----------------------------------------------------------------------
        '--テキスト用キー入力イベント--------------------------------------------------------------
        AddHandler txtOther_WaitExt.KeyPress, AddressOf EV_TextBox_KeyPress
        AddHandler txtOther_WaitTime.KeyPress, AddressOf EV_TextBox_KeyPress
        AddHandler txtReader_WaitTime.KeyPress, AddressOf EV_TextBox_KeyPress
        AddHandler txt拡張子フィルタ.KeyPress, AddressOf EV_TextBox_KeyPress
        '-----------------------------------------------------------------------
        AddHandler txtOther_WaitExt.Enter, AddressOf EV_TextBox_Enter
        AddHandler txtOther_WaitTime.Enter, AddressOf EV_TextBox_Enter
        AddHandler txtReader_WaitTime.Enter, AddressOf EV_TextBox_Enter
        AddHandler txt拡張子フィルタ.Enter, AddressOf EV_TextBox_Enter
    End Sub

#Region "外部用プロパティ"
    ''' <summary>
    ''' True only after the save branch has written the settings; closing with the close button
    ''' leaves it False, so a caller can tell a save from a cancel.
    ''' </summary>
    Public ReadOnly Property IsModified() As Boolean
        Get
            Return m_bIsModified
        End Get
    End Property
#End Region

#Region "イベントハンドリング部（イベントの種類の細かい記述は、ホストシステムに依存します）"
    Private Sub EV_Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lpszComment As String

        lpszComment = ""
        ' The text tells the user that the actual wait is the fixed 2 seconds plus the configured
        ' seconds, and that print order is still not guaranteed.
        lpszComment += "※AcrobatReaderはバックグランド印刷を行う為、順番に印刷されないことがあります。" + ControlChars.CrLf
        lpszComment += "　そのような場合は、待ち時間を設定して下さい。" + ControlChars.CrLf
        lpszComment += "　システムでは２秒の待ち時間を確保しているので「２秒＋設定秒数」が待ち時間となります。" + ControlChars.CrLf
        lpszComment += "　PCのスペックや文書によっては、さらに大きな待ち時間を必要とするものがありますので印刷順を" + ControlChars.CrLf
        lpszComment += "　保障するものではありません。"
        Me.lblPDFコメント.Text = lpszComment

        lpszComment = ""
        lpszComment += "※バックグランド印刷を行うファイルの場合、順番に印刷できないことがあります。" + ControlChars.CrLf
        lpszComment += "　そのような場合は、待ち時間を設定して下さい。" + ControlChars.CrLf
        lpszComment += "　HTML文書の場合、固定で２秒の待ち時間を確保しているので「２秒＋設定秒数」が" + ControlChars.CrLf
        lpszComment += "　待ち時間となります。" + ControlChars.CrLf
        lpszComment += "　PCのスペックや文書によっては、さらに大きな待ち時間を必要とするものがありますので印刷順を" + ControlChars.CrLf
        lpszComment += "　保障するものではありません。"
        Me.lblOtherComment.Text = lpszComment

        ' This flag is inverted: the box is checked for any stored value other than "OPEN", and
        ' the save branch writes "NONE" when it is checked. For example, a stored "open" becomes
        ' "OPEN" after ToUpper, so the box is unchecked.
        If m_objIni.全体.upスプラッシュフォーム起動.ToUpper = "OPEN" Then
            Me.chkAll_スプラッシュフォーム.Checked = False
        Else
            Me.chkAll_スプラッシュフォーム.Checked = True
        End If

        ' Each of these flags checks for one exact token after ToUpper; any other stored value,
        ' including an empty one, leaves the box unchecked.
        If m_objIni.全体.up文書リスト保持.ToUpper = "SAVE" Then
            Me.chkAll_文書リスト保持.Checked = True
        Else
            Me.chkAll_文書リスト保持.Checked = False
        End If

        If m_objIni.全体.up印刷不可メッセージ警告出力.ToUpper = "WARNING" Then
            Me.chkAll_印刷不可文書の警告.Checked = True
        Else
            Me.chkAll_印刷不可文書の警告.Checked = False
        End If

        If m_objIni.全体.up同一ファイルのリスト登録.ToUpper = "YES" Then
            Me.chkAll_同一ファイル登録.Checked = True
        Else
            Me.chkAll_同一ファイル登録.Checked = False
        End If

        ' "DOC" selects repetition per document. Any other value selects the print-unit radio, and
        ' saving that radio writes "All", which reloads the same way.
        If m_objIni.全体.up部数印刷.ToUpper = "DOC" Then
            Me.rdoAll_繰り返し_文書.Checked = True
        Else
            Me.rdoAll_繰り返し_印刷単位.Checked = True
        End If

        If m_objIni.全体.up一括印刷時の確認メッセージ.ToUpper = "YES" Then
            Me.chkAll_一括印刷時のメッセージ.Checked = True
        Else
            Me.chkAll_一括印刷時のメッセージ.Checked = False
        End If

        If m_objIni.全体.up文書毎の確認ダイアログ表示.ToUpper = "YES" Then
            Me.chkAll文書毎の確認ダイアログ表示.Checked = True
        Else
            Me.chkAll文書毎の確認ダイアログ表示.Checked = False
        End If

        Me.txt拡張子フィルタ.Text = m_objIni.全体.up拡張子フィルタ

        ' The save branch writes "ActiveSheet" in mixed case, so the ToUpper comparison is what
        ' lets it match "ACTIVESHEET" here.
        If m_objIni.EXCEL.up印刷シート.ToUpper = "ACTIVESHEET" Then
            Me.rdoOffice_Excel_印刷範囲_Active.Checked = True
        Else
            Me.rdoOffice_Excel_印刷範囲_All.Checked = True
        End If

        ' Wait times and the extension list are copied as stored, with no validation; digits are
        ' enforced only by the KeyPress filter while typing.
        Me.txtReader_WaitTime.Text = m_objIni.AcrobatReader.up印刷後待ち時間
        Me.txtOther_WaitExt.Text = m_objIni.Other.up印刷後待ちAPP
        Me.txtOther_WaitTime.Text = m_objIni.Other.up印刷後待ち時間

        ' This box shows the log file name currently in use, taken from gsLogFile, while
        ' txtLog_LogFile holds the name that will be saved.
        Me.txtLog_現在のログファイル名.Text = gsLogFile
        If m_objIni.Log.up出力有無_印刷ログ.ToUpper = "YES" Then
            Me.chkLog_PrintLog.Checked = True
        Else
            Me.chkLog_PrintLog.Checked = False
        End If
        If m_objIni.Log.up出力有無_エラーログ.ToUpper = "YES" Then
            Me.chkLog_ErrorLog.Checked = True
        Else
            Me.chkLog_ErrorLog.Checked = False
        End If
        Me.txtLog_LogFile.Text = m_objIni.Log.upファイル名

        'その他のステータス設定に関するプロパティ
        Me.txt次の文書印刷までの待ち時間.Text = m_objIni.OTHER_SETTING.up次の文書印刷までの待ち時間
    End Sub

    ''' <summary>
    ''' The folder paths are looked up on every click; only the branch that matches sender does any
    ''' work.
    ''' </summary>
    Private Sub EV_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lpszShortName As String
        Dim lpszLinkFileName As String
        Dim lpszDesktop As String = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        Dim lpszSendToList As String = System.Environment.GetFolderPath(Environment.SpecialFolder.SendTo)

        ' Both names start with a backslash so they can be appended directly to the folder paths,
        ' which GetFolderPath returns without a trailing separator.
        lpszLinkFileName = "\AllPrint(印刷用).lnk"
        lpszShortName = "\AllPrint.lnk"

        If sender.Equals(Me.btn設定保存) = True Then        '設定保存===================================================================================
            '---全体設定に関するデータXMLファイルへ書き込み用-------------------------------
            If Me.chkAll_スプラッシュフォーム.Checked = True Then
                ' This is the inverse of the Load mapping: a checked box writes "NONE" and an
                ' unchecked box writes "OPEN".
                m_objIni.全体.upスプラッシュフォーム起動 = "NONE"
            Else
                m_objIni.全体.upスプラッシュフォーム起動 = "OPEN"
            End If
            If Me.chkAll_文書リスト保持.Checked = True Then
                m_objIni.全体.up文書リスト保持 = "SAVE"
            Else
                m_objIni.全体.up文書リスト保持 = "NONE"
            End If
            If Me.chkAll_印刷不可文書の警告.Checked = True Then
                m_objIni.全体.up印刷不可メッセージ警告出力 = "WARNING"
            Else
                m_objIni.全体.up印刷不可メッセージ警告出力 = "NONE"
            End If
            If Me.chkAll_同一ファイル登録.Checked = True Then
                m_objIni.全体.up同一ファイルのリスト登録 = "YES"
            Else
                m_objIni.全体.up同一ファイルのリスト登録 = "NO"
            End If

            If Me.rdoAll_繰り返し_文書.Checked = True Then
                m_objIni.全体.up部数印刷 = "DOC"
            Else
                m_objIni.全体.up部数印刷 = "All"
            End If

            If Me.chkAll_一括印刷時のメッセージ.Checked = True Then
                m_objIni.全体.up一括印刷時の確認メッセージ = "YES"
            Else
                m_objIni.全体.up一括印刷時の確認メッセージ = "NO"
            End If

            If Me.chkAll文書毎の確認ダイアログ表示.Checked = True Then
                m_objIni.全体.up文書毎の確認ダイアログ表示 = "YES"
            Else
                m_objIni.全体.up文書毎の確認ダイアログ表示 = "NO"
            End If

            ' The filter is stored exactly as typed. Unlike the log file name below, it is not
            ' trimmed.
            m_objIni.全体.up拡張子フィルタ = Me.txt拡張子フィルタ.Text

            '---EXCEL設定に関するデータXMLファイルへ書き込み用-----------------------------
            If Me.rdoOffice_Excel_印刷範囲_All.Checked = True Then
                m_objIni.EXCEL.up印刷シート = "All"
            Else
                m_objIni.EXCEL.up印刷シート = "ActiveSheet"
            End If

            '---その他の待ち時間設定に関するデータXMLファイルへ書き込み用-------------------

            m_objIni.AcrobatReader.up印刷後待ち時間 = Me.txtReader_WaitTime.Text
            m_objIni.Other.up印刷後待ち時間 = Me.txtOther_WaitTime.Text
            m_objIni.Other.up印刷後待ちAPP = Me.txtOther_WaitExt.Text

            If Me.chkLog_PrintLog.Checked = True Then
                m_objIni.Log.up出力有無_印刷ログ = "YES"
            Else
                m_objIni.Log.up出力有無_印刷ログ = "NO"
            End If

            If Me.chkLog_ErrorLog.Checked = True Then
                m_objIni.Log.up出力有無_エラーログ = "YES"
            Else
                m_objIni.Log.up出力有無_エラーログ = "NO"
            End If
            ' The trimmed name is also pushed into gsLogFile right away, so the log view and
            ' delete buttons use the new name in this session.
            m_objIni.Log.upファイル名 = Me.txtLog_LogFile.Text.Trim

            gsLogFile = m_objIni.Log.upファイル名

            'その他関連
            m_objIni.OTHER_SETTING.up次の文書印刷までの待ち時間 = Me.txt次の文書印刷までの待ち時間.Text


            ' Write runs only after every field has been assigned. The flag is set afterward, so
            ' IsModified is True only when this save path was taken.
            m_objIni.Write()

            m_bIsModified = True

            ' Exit Sub keeps the rest of the handler from running after the form is closed.
            Me.Close()
            Exit Sub
            '===============================================================================
            'ショートカット関連ボタン群==================================================================
        ElseIf sender.Equals(Me.btnショートカット_デスクトップ_印刷用_作成) = True Then
            ' Print shortcuts pass "/p" as the argument and open shortcuts pass an empty string.
            ' CreateShortcut refuses to overwrite a shortcut that already exists.
            Me.CreateShortcut(lpszDesktop + lpszLinkFileName, "/p")
        ElseIf sender.Equals(Me.btnショートカット_デスクトップ_印刷用_削除) = True Then
            ' File.Delete does not throw when the file is missing, so deleting a shortcut that was
            ' never created does nothing.
            IO.File.Delete(lpszDesktop + lpszLinkFileName)
        ElseIf sender.Equals(Me.btnショートカット_デスクトップ_開く用_作成) = True Then
            Me.CreateShortcut(lpszDesktop + lpszShortName, "")
        ElseIf sender.Equals(Me.btnショートカット_デスクトップ_開く用_削除) = True Then
            IO.File.Delete(lpszDesktop + lpszShortName)
        ElseIf sender.Equals(Me.btnショートカット_送る_印刷用_作成) = True Then
            Me.CreateShortcut(lpszSendToList + lpszLinkFileName, "/p")
        ElseIf sender.Equals(Me.btnショートカット_送る_印刷用_削除) = True Then
            IO.File.Delete(lpszSendToList + "\" + lpszLinkFileName)
        ElseIf sender.Equals(Me.btnショートカット_送る_開く用_作成) = True Then
            Me.CreateShortcut(lpszSendToList + lpszShortName, "")
        ElseIf sender.Equals(Me.btnショートカット_送る_開く用_削除) = True Then
            IO.File.Delete(lpszSendToList + lpszShortName)
            '===============================================================================
            '===============================================================================
        ElseIf sender.Equals(Me.btnLog_ログ参照) = True Then
            Try
                ' The file opens with the application associated with its type. If Process.Start
                ' throws, the inner catch falls back to clsLib.f_OpenFileByApp with "notepad". The
                ' outer catch reports any other failure.
                If IO.File.Exists(gsLogFile) = True Then
                    Try
                        'ログファイルで動連付いているアプリケーションからログを開く
                        System.Diagnostics.Process.Start(gsLogFile)
                    Catch ex As Exception
                        clsLib.f_OpenFileByApp("notepad", gsLogFile)
                    End Try
                Else
                    clsLib.Warning("【" + gsLogFile + "】は作成されていません。", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
                End If
            Catch ex As Exception
                clsLib.ErrMsg("EV_Button_Click() ", ex, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            End Try
        ElseIf sender.Equals(Me.btnLog_ログ削除) = True Then
            '削除するか質問する
            If IO.File.Exists(gsLogFile) = True Then
                ' The file is deleted only after the user answers Yes, and a failed delete is
                ' reported through ErrMsg instead of being thrown.
                If clsLib.MsgYesNo("【" + gsLogFile + "】を削除しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, Nothing) = MsgBoxResult.Yes Then
                    Try
                        IO.File.Delete(gsLogFile)
                        clsLib.Infomation("削除しました。", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
                    Catch ex As Exception
                        clsLib.ErrMsg("EV_Button_Click() ", ex, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
                    End Try
                End If
            Else
                clsLib.Warning("【" + gsLogFile + "】は作成されていません。", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            End If
        ElseIf sender.Equals(Me.btn初期値を設定) = True Then
            ' The default log path is the executable's full path with ".log" appended, for example
            ' "app.exe" becomes "app.exe.log". Only the text box changes; nothing is stored until
            ' save.
            txtLog_LogFile.Text = System.Reflection.Assembly.GetExecutingAssembly.Location + ".log"
        ElseIf sender.Equals(Me.btn閉じる) = True Then
            ' Closes without calling Write, so IsModified stays False.
            Me.Close()
            Exit Sub
            '===============================================================================
        End If
    End Sub

    Private Sub EV_TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If sender.Equals(Me.txtOther_WaitTime) = True Or sender.Equals(Me.txtReader_WaitTime) = True Then
            ' Setting Handled to True drops the keystroke. Digits and Backspace pass, so Backspace
            ' still edits the wait-time boxes.
            If Char.IsNumber(e.KeyChar) = False And e.KeyChar <> Chr(Keys.Back) Then
                e.Handled = True
            End If
        Else
            If sender.Equals(Me.txtOther_WaitExt) = True Or sender.Equals(Me.txt拡張子フィルタ) Then
                ' A space and eight characters that cannot appear in Windows file names are
                ' rejected for the extension boxes. All other keys pass.
                If e.KeyChar = " "c Or _
                   e.KeyChar = "\"c Or _
                   e.KeyChar = "/"c Or _
                   e.KeyChar = ":"c Or _
                   e.KeyChar = "?"c Or _
                   e.KeyChar = """"c Or _
                   e.KeyChar = "|"c Or _
                   e.KeyChar = "<"c Or _
                   e.KeyChar = ">"c Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub
    Private Sub EV_TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' sender is Object, so SelectAll is a late-bound call on whichever text box raised Enter.
        sender.SelectAll()
    End Sub

#End Region

#Region "内部関数"
    'Shortcutの作成を行う
    Private Sub CreateShortcut( _
        ByVal shortcut_name As String, _
        ByVal parameter As String)
        ' Late-bound Object variables are used because both objects come from the COM object
        ' created through CreateObject.
        Dim oWshShell As Object
        Dim oLink As Object                                     'ショートカット用
        Dim szAppPath As String

        '既にショートカットがあるか調べる
        If IO.File.Exists(shortcut_name) = True Then
            ' An existing shortcut is never overwritten; the user must delete it with the matching
            ' button first.
            clsLib.Warning("ショートカットが作成済みです。" + ControlChars.CrLf + "削除してからもう一度実施して下さい。", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            Exit Sub
        End If

        'AllPrint.exeのパスを取得する
        szAppPath = GetAppPath()

        ' The shortcut object returned by CreateShortcut writes nothing until Save is called, so a
        ' failure before Save leaves no file behind.
        Try
            'WshShellオブジェクトを作成する
            oWshShell = CreateObject("WScript.Shell")

            'WshShortcutオブジェクトを作成する
            oLink = oWshShell.CreateShortcut(shortcut_name)

            'リンク先を設定する
            oLink.TargetPath = System.Reflection.Assembly.GetExecutingAssembly.Location

            'パラメータ設定
            oLink.Arguments = parameter

            'ショートカットを作成する
            oLink.Save()
        Catch ex As Exception
            ' Any COM failure is shown as a message and the method returns; Finally then drops
            ' both COM references on every path.
            clsLib.ErrMsg("ショートカットの作成に失敗しました。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            Exit Sub
        Finally
            oWshShell = Nothing
            oLink = Nothing
        End Try
    End Sub

    'AllPrint.exeのファイル名を含めないパスを取得する
    Private Function GetAppPath() As String

        ' FileInfo.DirectoryName gives the folder of the running executable without the file name.
        Dim sysInfo As New System.IO.FileInfo(System.Reflection.Assembly.GetExecutingAssembly.Location)
        Return sysInfo.DirectoryName

    End Function

    'ファイル選択ダイアログ表示(設定されていればDefault以外、なければDefault)
    Private Function s_FileOpen(ByVal pstrFileName As String) As String
        ' The function returns the name it was given unless the dialog ends with OK, so Cancel
        ' leaves the caller's value unchanged.
        s_FileOpen = pstrFileName

        With Me.dlgFileOpen

            .Title = "ファイルを開く"
            .Filter = "LOGファイル (*.log)|*.log|すべてのファイル (*.*)|*.*"
            .FilterIndex = 0        '初期値を明示的に決定（1 - maxさんごう）
            .Multiselect = True
            .FileName = pstrFileName
            .AddExtension = True
            .DereferenceLinks = True
            '引数で開く対象ファイル名、対象フォルダが指定されていた場合
            .RestoreDirectory = False
            ' The application folder is used as the starting folder only when no initial directory
            ' has been set yet.
            If .InitialDirectory.ToString.Length = 0 Then
                .InitialDirectory = GetAppPath()
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                s_FileOpen = .FileName
            End If

        End With
    End Function
#End Region

End Class
