''' <summary>The settings window, shortcuts, the log, help, version and splash windows.</summary>
Public Class SettingsTests

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own folder and a freshly
    ''' reset INI.
    ''' </summary>
    Private ReadOnly m_dir As String = NewFolder()
    Private ReadOnly m_ini As String = Reset()

    ''' <summary>Opens a window of the program's own, as its menu does, and lets act use it.</summary>
    Private Sub Use(Of T As {Form, New})(ByVal act As Action(Of T))
        ' Show runs the form's Load, which fills the controls before act reads them. Using
        ' disposes the window even when an assertion in act throws.
        Using frm As New T
            frm.Show()
            act(frm)
        End Using
    End Sub

    <Fact>
    Public Sub Settings_ShowsEverySettingAndSaveWritesEachChange()
        ' gsLogFile is given the same path as the INI ファイル名, so both log-name boxes can be checked
        ' against it.
        gsLogFile = Path.Combine(m_dir, "old.log")
        WriteSJIS(m_ini, "[全体]", "スプラッシュフォーム起動=NONE", "文書リスト保持=SAVE", "印刷不可メッセージ警告出力=WARNING",
                  "同一ファイルのリスト登録=YES", "部数印刷=DOC", "一括印刷時の確認メッセージ=YES", "文書毎の確認ダイアログ表示=NO",
                  "拡張子フィルタ=DOC", "[EXCEL]", "印刷シート=ACTIVESHEET", "[AcrobatReader]", "印刷後待ち時間=7",
                  "[OTHER]", "印刷後待ち時間=3", "印刷後待ちAPP=TXT", "[OTHER_SETTING]", "次の文書印刷までの待ち時間=50",
                  "[LOG]", "ファイル名=" & gsLogFile, "出力有無_印刷ログ=YES", "出力有無_エラーログ=NO")
        Dim strNewLog As String = Path.Combine(m_dir, "new.log")
        Use(Of frm環境設定)(
            Sub(frm)
                ' Some boxes invert their key: スプラッシュフォーム起動=NONE shows checked, as do 文書リスト保持=SAVE
                ' and 印刷不可メッセージ警告出力=WARNING. 部数印刷=DOC selects the per-document radio.
                Assert.Equal({True, True, True, True, True, True, False}, {frm.chkAll_スプラッシュフォーム.Checked, frm.chkAll_文書リスト保持.Checked,
                             frm.chkAll_印刷不可文書の警告.Checked, frm.chkAll_同一ファイル登録.Checked, frm.rdoAll_繰り返し_文書.Checked,
                             frm.chkAll_一括印刷時のメッセージ.Checked, frm.chkAll文書毎の確認ダイアログ表示.Checked})
                Assert.True(frm.rdoOffice_Excel_印刷範囲_Active.Checked)
                ' The log-file box shows the INI value upper-cased, while the current-log box
                ' shows gsLogFile exactly as set.
                Assert.Equal({"DOC", "7", "TXT", "3", "50", gsLogFile.ToUpper, gsLogFile},
                             {frm.txt拡張子フィルタ.Text, frm.txtReader_WaitTime.Text, frm.txtOther_WaitExt.Text, frm.txtOther_WaitTime.Text,
                              frm.txt次の文書印刷までの待ち時間.Text, frm.txtLog_LogFile.Text, frm.txtLog_現在のログファイル名.Text})
                Assert.Equal({True, False}, {frm.chkLog_PrintLog.Checked, frm.chkLog_ErrorLog.Checked})

                ' Every check box is flipped, so each one's save branch runs. The expected values
                ' below are therefore the opposites: NONE becomes OPEN, SAVE becomes NONE, WARNING
                ' becomes NONE, and YES and NO swap.
                For Each box As CheckBox In {frm.chkAll_スプラッシュフォーム, frm.chkAll_文書リスト保持, frm.chkAll_印刷不可文書の警告, frm.chkAll_同一ファイル登録,
                                             frm.chkAll_一括印刷時のメッセージ, frm.chkAll文書毎の確認ダイアログ表示, frm.chkLog_PrintLog, frm.chkLog_ErrorLog}
                    box.Checked = Not box.Checked
                Next
                frm.rdoAll_繰り返し_印刷単位.Checked = True
                frm.rdoOffice_Excel_印刷範囲_All.Checked = True
                frm.txt拡張子フィルタ.Text = "pdf"
                frm.txtReader_WaitTime.Text = "8"
                frm.txtOther_WaitExt.Text = "htm"
                frm.txtOther_WaitTime.Text = "4"
                frm.txt次の文書印刷までの待ち時間.Text = "60"
                ' The box is multiline: a line break left after the name is not part of it.
                frm.txtLog_LogFile.Text = strNewLog & vbCrLf
                ' Saving marks the window modified, and the caller can read that from IsModified.
                frm.btn設定保存.PerformClick()
                Assert.True(frm.IsModified)
            End Sub)
        Dim objIni As New clsINI
        ' The per-unit radio saves 部数印刷 as ALL, text boxes are stored upper-cased, and the log
        ' name is stored without the trailing line break.
        Assert.Equal({"OPEN", "NONE", "NONE", "NO", "ALL", "NO", "YES", "PDF", "ALL", "8", "4", "HTM", "60", strNewLog.ToUpper, "NO", "YES"},
                     {objIni.全体.upスプラッシュフォーム起動, objIni.全体.up文書リスト保持, objIni.全体.up印刷不可メッセージ警告出力,
                      objIni.全体.up同一ファイルのリスト登録, objIni.全体.up部数印刷, objIni.全体.up一括印刷時の確認メッセージ,
                      objIni.全体.up文書毎の確認ダイアログ表示, objIni.全体.up拡張子フィルタ, objIni.EXCEL.up印刷シート,
                      objIni.AcrobatReader.up印刷後待ち時間, objIni.Other.up印刷後待ち時間, objIni.Other.up印刷後待ちAPP,
                      objIni.OTHER_SETTING.up次の文書印刷までの待ち時間, objIni.Log.upファイル名, objIni.Log.up出力有無_印刷ログ,
                      objIni.Log.up出力有無_エラーログ})
        ' Saving also points gsLogFile at the new name, upper-cased, so later log writes go to the
        ' new file.
        Assert.Equal(strNewLog.ToUpper, gsLogFile)
    End Sub

    <Fact>
    Public Sub Settings_CloseWithoutSavingWritesNothing()
        ' The edited text is dropped on close: the file reads the same, and IsModified stays
        ' False.
        WriteSJIS(m_ini, "[全体]", "拡張子フィルタ=doc")
        Dim strBefore As String = ReadSJIS(m_ini)
        Use(Of frm環境設定)(Sub(frm)
                                frm.txt拡張子フィルタ.Text = "pdf"
                                frm.btn閉じる.PerformClick()
                                Assert.False(frm.IsModified)
                            End Sub)
        Assert.Equal(strBefore, ReadSJIS(m_ini))
    End Sub

    <Fact>
    Public Sub Settings_SavedThatForbidsDuplicatesRemovesTheLaterCopies()
        ' Duplicates are allowed at start, so all four arguments A, B, A, A enter the list.
        WriteSJIS(m_ini, "[全体]", "同一ファイルのリスト登録=YES")
        Dim strA As String = Win(Doc(m_dir, "a.doc"))
        Dim strB As String = Win(Doc(m_dir, "b.doc"))
        RunMain({strA, strB, strA, strA},
                Sub(frm)
                    ' The dialog opened by the menu click is handed to this lambda. Saving with
                    ' duplicates forbidden prunes the list in place, keeping each file's first
                    ' occurrence in its original order.
                    Answering({Sub(dlg)
                                   CType(dlg, frm環境設定).chkAll_同一ファイル登録.Checked = False
                                   CType(dlg, frm環境設定).btn設定保存.PerformClick()
                               End Sub}, AddressOf frm.mnu環境設定.PerformClick)
                    Assert.Equal({strA, strB}, frm.lstFile.Items.Cast(Of String))
                End Sub)
    End Sub

    <Fact>
    Public Sub Shortcuts_AreMadeOnceAndDeleted()
        ' Shortcuts must point at the assembly that holds basStartUp.
        Dim strExe As String = GetType(basStartUp).Assembly.Location
        Dim strDesktop As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        ' Mono has no SendTo folder: its path is empty, so those shortcuts go to the root.
        Dim strSendTo As String = Path.GetPathRoot(strDesktop)
        ' The 印刷用 shortcuts carry /p as their argument, and the others carry none.
        Dim made() As String = {Path.Combine(strDesktop, "AllPrint(印刷用).lnk"), Path.Combine(strDesktop, "AllPrint.lnk"),
                                Path.Combine(strSendTo, "AllPrint(印刷用).lnk"), Path.Combine(strSendTo, "AllPrint.lnk")}
        ' Shortcuts left from an earlier run are removed first; otherwise the "already made"
        ' message would appear on the first click.
        For Each strFile As String In made
            File.Delete(strFile)
        Next
        Use(Of frm環境設定)(
            Sub(frm)
                Dim makers() As Button = {frm.btnショートカット_デスクトップ_印刷用_作成, frm.btnショートカット_デスクトップ_開く用_作成,
                                          frm.btnショートカット_送る_印刷用_作成, frm.btnショートカット_送る_開く用_作成}
                For Each btn As Button In makers
                    btn.PerformClick()
                Next
                ' The shortcut file is read as plain text with TargetPath and Arguments lines.
                Assert.Equal("TargetPath=" & strExe & vbLf & "Arguments=/p" & vbLf, File.ReadAllText(made(0)))
                Assert.Equal("TargetPath=" & strExe & vbLf & "Arguments=" & vbLf, File.ReadAllText(made(3)))
                ' A second click on an existing shortcut overwrites nothing: it shows a single OK
                ' message asking for deletion first.
                Dim shown As List(Of String) = Answering({Click("OK")}, AddressOf makers(1).PerformClick)
                Assert.Equal({"ショートカットが作成済みです。" & vbCrLf & "削除してからもう一度実施して下さい。"}, shown)
                ' Not the SendTo print shortcut's delete: its path gets a second \, which on Mono's empty
                ' SendTo path makes a UNC path that Mono refuses.
                For Each btn As Button In {frm.btnショートカット_デスクトップ_印刷用_削除, frm.btnショートカット_デスクトップ_開く用_削除,
                                           frm.btnショートカット_送る_開く用_削除}
                    btn.PerformClick()
                Next
            End Sub)
        ' Only the SendTo print shortcut survives the deletes, so it is removed by hand.
        Assert.Equal({made(2)}, made.Where(AddressOf File.Exists))
        File.Delete(made(2))
    End Sub

    ''' <summary>Clicks a button of the settings window through its handler (the log buttons sit on a tab not shown).</summary>
    Private Sub Press(ByVal frm As frm環境設定, ByVal btn As Button)
        ' One handler serves several buttons, and the button passed as sender is what picks the
        ' action.
        CallPrivate(frm, "EV_Button_Click", btn, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub Log_ShownDeletedAndDefaultName()
        gsLogFile = Path.Combine(m_dir, "print.log")
        Use(Of frm環境設定)(
            Sub(frm)
                ' Viewing a log that does not exist only shows a message. Once the file exists,
                ' the same button opens it in notepad.
                Assert.Equal({"【" & gsLogFile & "】は作成されていません。"}, Answering({Click("OK")}, Sub() Press(frm, frm.btnLog_ログ参照)))
                File.WriteAllText(gsLogFile, "log")
                Assert.Contains("notepad: " & gsLogFile, NativeOutput(Sub() Press(frm, frm.btnLog_ログ参照)))
                ' Deletion asks Yes/No first, then confirms with an OK message.
                Dim shown As List(Of String) = Answering({Click("Yes"), Click("OK")}, Sub() Press(frm, frm.btnLog_ログ削除))
                Assert.Equal({"【" & gsLogFile & "】を削除しますか？", "削除しました。"}, shown)
                Assert.False(File.Exists(gsLogFile))
                ' The default log name is the assembly's path plus ".log".
                Press(frm, frm.btn初期値を設定)
                Assert.Equal(GetType(basStartUp).Assembly.Location & ".log", frm.txtLog_LogFile.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Help_AndVersionWindows()
        ' ghtAppExist is filled first because the version window builds its installed-application
        ' rows from it.
        ghtAppExist = clsPrintCtl.f_GetExistApp()
        Use(Of frmコマンドライン)(Sub(frm) Assert.Contains("メッセージ出力OFF　　　 ：/NoMsg", frm.txt説明.Text))
        Use(Of frmVersionInfo)(
            Sub(frm)
                Dim rows = frm.lvインストールAP.Items.Cast(Of ListViewItem).Select(Function(r) r.SubItems(1).Text)
                Assert.Equal({"インストール済み", "インストール済み", "インストール済み", "インストール済み", "インストール済み"}, rows.Take(5))
                Assert.StartsWith("本ソフトはシェアウェアです。", frm.txtシェアウェアコメント.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Splash_ShowsAtStartAndFades()
        ' With OPEN the splash window appears at start. DoEvents keeps messages flowing so its
        ' fade can run until it disposes itself, and the 10-second deadline stops a stuck fade
        ' from hanging the test.
        WriteSJIS(m_ini, "[全体]", "スプラッシュフォーム起動=OPEN")
        RunMain({}, Sub(frm)
                        Dim splash As Form = Application.OpenForms.OfType(Of frmスプラッシュフォーム).Single
                        Dim deadline As Date = Now.AddSeconds(10)
                        Do While Not splash.IsDisposed AndAlso Now < deadline
                            Application.DoEvents()
                        Loop
                        Assert.True(splash.IsDisposed)
                    End Sub)
    End Sub

End Class
