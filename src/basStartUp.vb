' Entry point of a batch document printer. Main lets only one instance run, records version data,
' scans the uninstall registry, detects helper applications and parses the command line.
' Print-file or print-list arguments send control to s_コマンド印刷, which expands folders recursively,
' filters each file through f_PrintCheck, applies the license limit and hands the list to
' clsPrintCtl for printing; any other case opens the frmDocPrint window. The module fields are
' shared state read elsewhere, such as the page range, chosen printer, cancel flag, log path and
' cached PDF handler. A printer argument switches the system default printer for the run and
' switches it back afterwards.
Option Explicit On
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Text

Module basStartUp

    ''' <summary>
    ''' Win32 imports used only by WakeupWindow to bring an already running instance to the front.
    ''' </summary>
    Private Declare Function SetForegroundWindow Lib "user32.dll" (ByVal hWnd As IntPtr) As Boolean
    Private Declare Function ShowWindowAsync Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As Boolean
    Private Declare Function IsIconic Lib "user32.dll" (ByVal hWnd As IntPtr) As Boolean
    ''' <summary>
    ''' nCmdShow value for ShowWindowAsync that restores a minimized window to its normal size.
    ''' </summary>
    Private Const SW_RESTORE As Integer = 9

    Friend Const C_AppTitle As String = "AllPrint for .NET ･･･ 文書連続印刷ツール"

    ''' <summary>開始ページINT</summary>
    Friend pint開始ページ As Integer

    ''' <summary>終了ページINT</summary>
    Friend pint終了ページ As Integer

    ''' <summary>INIファイルパス</summary>
    Friend gstrIniFileName As String = ""

    ''' <summary>ログ出力ファイルパス</summary>
    Friend gsLogFile As String = ""

    ''' <summary>文書一覧用フラグ</summary>
    Friend gbDocListOpen As Boolean = False

    ''' <summary>
    ''' Filled in Main from clsPrintCtl.f_GetExistApp before any printing begins.
    ''' </summary>
    Friend ghtAppExist As New Hashtable

    ''' <summary>
    ''' License object consulted by gf_chkLicense once the file count reaches C_LISTMAX.
    ''' </summary>
    Friend gobjLic As New clsLicense

    ''' <summary>最大印刷件数</summary>
    Private Const C_LISTMAX As Integer = 10

    ''' <summary>ソフト名</summary>
    Friend pstrAppFileName As String
    ''' <summary>バージョン</summary>
    Friend pstrAppVer As String
    ''' <summary>verボタンタイトル</summary>
    Friend pstrAppTitle As String
    ''' <summary>verボタン著作名</summary>
    Friend pstrAppCopyright As String

    ''' <summary>
    ''' Parsed command line; setCommandLine must run before any of its IsParm or up properties are
    ''' read.
    ''' </summary>
    Friend pobjCmd As New clsCommandLine
    ''' <summary>
    ''' Receives the printer name in Main, either the explicit printer argument or the current
    ''' default printer.
    ''' </summary>
    Friend pobjPrinterInfo As New clsPrinterInfo

    ''' <summary>前回指定したプリンタ名</summary>
    Friend pstrOpenPrinter As String

    Friend gbPDFPrintAction As Boolean = False
    ''' <summary>
    ''' Cache filled by f_PrintCheck on the first PDF found; an empty value means the handler has
    ''' not been looked up yet, and giPDF_AppVer then holds that handler's major file version as
    ''' text.
    ''' </summary>
    Friend gstrPDF_AppName As String = ""
    Friend giPDF_AppVer As String = ""

    ''' <summary>
    ''' Set only when the command line carries a page range, so pint開始ページ and pint終了ページ apply to
    ''' every document in the run.
    ''' </summary>
    Friend pb次の文書に印刷ページを引き継ぐ As Boolean = False

    ''' <summary>操作部画面</summary>
    Friend pobjPrintForm As frmPrint
    ''' <summary>キャンセルフラグ</summary>
    Friend gbCancelFlg As Boolean

    ''' <summary>
    ''' True when Main finds an uninstall registry entry with one of two compatibility-pack display
    ''' names.
    ''' </summary>
    Friend gbOfficeFlg As Boolean = False

    ''' <summary>
    ''' Looks for another process with the same process name whose main module path matches this
    ''' one, ignoring case, so an unrelated program sharing the name is not taken as a prior
    ''' instance; returns Nothing when there is none.
    ''' </summary>
    Private Function GetPreviousProcess() As Process
        Dim myProcess As Process = Process.GetCurrentProcess
        Dim ps As Process() = Process.GetProcessesByName(myProcess.ProcessName)
        For Each p As Process In ps
            If p.Id <> myProcess.Id AndAlso
               String.Compare(p.MainModule.FileName, myProcess.MainModule.FileName, True) = 0 Then
                Return p
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Restores the window first if it is minimized, then brings it to the foreground.
    ''' </summary>
    Private Sub WakeupWindow(ByVal hWnd As IntPtr)
        If IsIconic(hWnd) Then ShowWindowAsync(hWnd, SW_RESTORE)
        SetForegroundWindow(hWnd)
    End Sub

    ''' <summary>
    ''' Depth-first walk: adds the folder's own matching files, then recurses into each subfolder,
    ''' appending to the one list passed ByRef, so a folder's files come before those of its
    ''' subfolders.
    ''' </summary>
    Private Sub GetAllFiles(folder As String, searchPattern As String, ByRef files As ArrayList)
        Dim files1() As String = System.IO.Directory.GetFiles(folder, searchPattern)
        files.AddRange(files1)

        Dim folders() As String = System.IO.Directory.GetDirectories(folder)
        For Each folder1 As String In folders
            GetAllFiles(folder1, searchPattern, files)
        Next
    End Sub

    ''' <summary>
    ''' Exact, case-sensitive match against the installed printer names; with no match it shows an
    ''' error naming the printer and returns False.
    ''' </summary>
    Private Function CheckPrinter(ByVal printer_name As String) As Boolean
        For Each prnname As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            If printer_name = prnname Then
                Return True
            End If
        Next
        Call clsLib.ErrMsg("選択しているプリンタがありません。" & vbCrLf & printer_name)
        Return False
    End Function
    ''' <summary>
    ''' Mainプロシージャ処理（コマンド印刷）
    ''' </summary>
    ''' <param name="CmdArgs"></param>
    ''' <remarks></remarks>
    Sub main(ByVal CmdArgs() As String)
        Try
            Dim objINI As New clsINI
            Dim prevProcess As Process
            Dim tmp前回プリンタ名 As String = ""

            ' A second launch only activates the first instance's window and exits without
            ' handling its own arguments.
            prevProcess = GetPreviousProcess()
            If prevProcess IsNot Nothing Then
                WakeupWindow(prevProcess.MainWindowHandle)
                Return
            End If


            Dim enNow As Date = Now
            Dim asm As System.Reflection.Assembly = _
                System.Reflection.Assembly.GetExecutingAssembly()
            'バージョン情報
            Dim FI As FileVersionInfo
            FI = System.Diagnostics.FileVersionInfo.GetVersionInfo(asm.Location)
            pstrAppTitle = C_AppTitle
            pstrAppFileName = FI.FileName
            pstrAppVer = FI.FileVersion
            pstrAppCopyright = "Copyrightc 2003-2012 calrono"

            Dim Key, SubKey, SubKeyName, KeyName, DispName As String
            Dim Reg, RegSub As RegistryKey

            ' Walks each uninstall subkey under the local machine hive and reads its DisplayName;
            ' the inner Exit For leaves the value loop, and the check after RegSub.Close leaves
            ' the subkey loop, so the search stops at the first match.
            Key = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall"
            Reg = Registry.LocalMachine.OpenSubKey(Key, False)
            For Each SubKey In Reg.GetSubKeyNames
                SubKeyName = SubKey
                RegSub = Registry.LocalMachine.OpenSubKey(Key & "\" & SubKeyName, False)
                For Each KeyName In RegSub.GetValueNames
                    If KeyName = "DisplayName" Then
                        DispName = RegSub.GetValue(KeyName)
                        If DispName = "Compatibility Pack for the 2007 Office system" _
                        Or DispName = "2007 Office system 互換機能パック" Then
                            '　下記のデフォルトインストールパスでOK
                            gbOfficeFlg = True
                            Exit For
                        End If
                    End If
                Next
                RegSub.Close()
                If gbOfficeFlg = True Then
                    Exit For
                End If
            Next
            Reg.Close()


            ''２．アプリケーションの検出
            ghtAppExist = clsPrintCtl.f_GetExistApp()

            gbCancelFlg = False

            ''３．コマーンドラインチェック
            pobjCmd.setCommandLine(CmdArgs)

            ' The INI override is applied before objINI.Log and objINI.全体 are read below, so those
            ' settings come from the file given on the command line.
            If pobjCmd.IsParmPageIniFile Then
                objINI.upINIFileName = pobjCmd.upIniFile
            End If
            ' Log path: the command-line value wins; otherwise the log file name from the INI is
            ' used.
            If pobjCmd.IsParmPageLogFile Then
                gsLogFile = pobjCmd.upLogFile
            Else
                gsLogFile = objINI.Log.upファイル名
            End If

            gbDocListOpen = False ''文書一覧用フラグ

            Dim buffer As StringBuilder

            ' An open-list argument only sets gbDocListOpen and falls through to the main form;
            ' print-file or print-list arguments print directly and return without showing it.
            If pobjCmd.IsParm Then
                If pobjCmd.IsParmOpenList Then
                    gbDocListOpen = True
                ElseIf pobjCmd.IsParmPrintFile Or pobjCmd.IsParmPrintList Then
                    buffer = New StringBuilder
                    buffer.Append("[コマンドパラメータ]")
                    ' Writes all raw arguments to the log on one line, each preceded by a space.
                    For Each dat As String In CmdArgs
                        buffer.Append(" " & dat)
                    Next
                    Call clsLib.logWrite(buffer.ToString, clsLib.E_LOGLEVEL.Info)

                    ' Asks for confirmation only when the INI value is YES in any letter case;
                    ' Cancel ends the program before any printer is changed.
                    If objINI.全体.up一括印刷時の確認メッセージ.ToUpper = "YES" Then
                        If clsLib.MsgOkCancel("印刷を行いますか？", MsgBoxStyle.OkCancel + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, Nothing) = MsgBoxResult.Cancel Then
                            Return
                        End If
                    End If

                    Dim objdoc As New System.Drawing.Printing.PrintDocument
                    ' Records the current default first so it can be restored after printing; the
                    ' argument printer becomes the default only if it is installed, but
                    ' pobjPrinterInfo takes the argument name either way.
                    If pobjCmd.IsParmPrinter Then
                        tmp前回プリンタ名 = objdoc.PrinterSettings.PrinterName

                        If tmp前回プリンタ名 <> pobjCmd.upPrinter Then
                            If CheckPrinter(pobjCmd.upPrinter) Then
                                Call clsLib.SetDefPrint(pobjCmd.upPrinter)
                            End If
                        End If
                        pobjPrinterInfo.upPrinterName = pobjCmd.upPrinter
                    Else
                        pobjPrinterInfo.upPrinterName = objdoc.PrinterSettings.PrinterName
                    End If

                    ' Copies the command-line page range into the shared fields and sets the
                    ' carry-over flag so the range covers every document.
                    If pobjCmd.IsParmPage Then
                        pb次の文書に印刷ページを引き継ぐ = True
                        pint開始ページ = pobjCmd.upPageStart
                        pint終了ページ = pobjCmd.upPageEnd
                    End If
                    Call s_コマンド印刷()


                    ' Puts the recorded default printer back if it differs from the printer name
                    ' now reported.
                    If pobjCmd.IsParmPrinter Then
                        If tmp前回プリンタ名 <> objdoc.PrinterSettings.PrinterName Then
                            Call clsLib.SetDefPrint(tmp前回プリンタ名)
                        End If
                    End If
                    Return
                End If
                ' With neither print argument, a printer argument is kept in pstrOpenPrinter for
                ' the main form instead of changing the default.
                If pobjCmd.IsParmPrinter Then
                    pstrOpenPrinter = pobjCmd.upPrinter
                End If
            End If

            ' Application.Run blocks until the document form closes, which ends Main.
            Dim mdispFrm As New frmDocPrint
            Application.Run(mdispFrm)

        Catch ex As Exception
            Call clsLib.ErrMsg(conProcName:="main()",
                               ex:=ex)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the list of printable files from the command line, then checks the license, runs
    ''' clsPrintCtl.AppPrevExec and prints the list with f_ListPrint. A progress form shows each
    ''' path as it is examined. gbCancelFlg is reset here and polled between files, so setting it
    ''' stops the scan and the files collected so far still go on to printing.
    ''' </summary>
    Private Sub s_コマンド印刷()
        Dim objPrtCtl As New clsPrintCtl
        Dim ctrlLoc As New Point
        Dim alFiles As New ArrayList
        Dim objIni As New clsINI

        Try
            gbCancelFlg = False
            pobjPrintForm = New frmPrint
            With pobjPrintForm
                .Text = "文書情報読み込み中....  "
                .StartPosition = FormStartPosition.CenterScreen
                .ShowInTaskbar = True
                .lblファイル名.Text = Nothing
                .lbl印刷中.Text = "下記のファイルを読み込み中..."
                .btnキャンセル.Text = "キャンセル"
                .lblファイル名.Text = "準備中..."
                .lbl件数.Text = ""
                .Show()
            End With

            ' Each argument may be a folder, expanded recursively, or a single file; paths that
            ' are neither are logged as skipped.
            If pobjCmd.IsParmPrintFile Then
                Try
                    For Each dat As String In pobjCmd.upFile
                        If Directory.Exists(dat) Then
                            Dim f_array As New ArrayList ' 全ファイルリスト用配列
                            GetAllFiles(dat, "*.*", f_array)
                            Dim fileArray() As String
                            ' For an empty folder this is ReDim(-1), a zero-length array, so the
                            ' loop below does nothing.
                            ReDim fileArray(f_array.Count - 1)
                            Array.Copy(f_array.ToArray, fileArray, f_array.Count)

                            For Each fn As String In fileArray
                                pobjPrintForm.lblファイル名.Text = fn
                                pobjPrintForm.Refresh()
                                If f_PrintCheck(fn) Then
                                    alFiles.Add(fn)
                                End If
                                ' This Exit For leaves only the folder's file loop; the check
                                ' after the If block leaves the argument loop as well.
                                If gbCancelFlg Then
                                    Exit For
                                End If
                            Next
                        ElseIf File.Exists(dat) Then
                            pobjPrintForm.lblファイル名.Text = dat
                            pobjPrintForm.Refresh()
                            If f_PrintCheck(dat) Then
                                alFiles.Add(dat)
                            End If
                        Else
                            If objIni.全体.up印刷不可メッセージ警告出力.ToUpper <> "WARNING" Then
                                clsLib.logWrite("印刷SKIP：" & dat, clsLib.E_LOGLEVEL.Warning)
                            End If
                        End If
                        If gbCancelFlg Then
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                    clsLib.ErrMsg("s_コマンド印刷() ", ex)
                Finally
                    ' Closing the form here and clearing the reference keeps the outer Finally
                    ' from closing it a second time.
                    pobjPrintForm.umEnd()
                    pobjPrintForm = Nothing
                End Try

            ElseIf pobjCmd.IsParmPrintList Then
                Try
                    Dim flName As String
                    ' Only the first list file given is read.
                    flName = pobjCmd.upPrintList(0)

                    Dim files As New ArrayList
                    Dim rfn As String
                    clsLib.logWrite("文書リストから印刷：" & flName, clsLib.E_LOGLEVEL.Info)
                    ' The list is read as Shift_JIS text, and each line passes through
                    ' clsLib.changeFileName before it is tested.
                    Dim sr As New StreamReader(flName, Encoding.GetEncoding("Shift_JIS"))
                    While sr.Peek() > -1
                        rfn = clsLib.changeFileName(sr.ReadLine())
                        ' Lines of one character or less and lines starting with an apostrophe,
                        ' treated as comment lines, are skipped.
                        If rfn.Length > 1 AndAlso _
                        Not rfn.Substring(0, 1).Equals("'") AndAlso _
                        rfn.Length > 0 Then
                            files.Add(rfn)
                        End If

                    End While
                    sr.Close()
                    ' Same folder, file and skip handling as the print-file branch, applied to
                    ' each path taken from the list.
                    For Each dat As String In files
                        If Directory.Exists(dat) Then
                            Dim f_array As New ArrayList ' 全ファイルリスト用配列
                            GetAllFiles(dat, "*.*", f_array)
                            Dim fileArray() As String
                            ReDim fileArray(f_array.Count - 1)
                            Array.Copy(f_array.ToArray, fileArray, f_array.Count)

                            For Each fn As String In fileArray
                                pobjPrintForm.lblファイル名.Text = fn
                                pobjPrintForm.Refresh()
                                If f_PrintCheck(fn) Then
                                    alFiles.Add(fn)
                                End If
                                If gbCancelFlg Then
                                    Exit For
                                End If
                            Next
                        ElseIf File.Exists(dat) Then
                            pobjPrintForm.lblファイル名.Text = dat
                            pobjPrintForm.Refresh()
                            If f_PrintCheck(dat) Then
                                alFiles.Add(dat)
                            End If
                        Else
                            If objIni.全体.up印刷不可メッセージ警告出力.ToUpper <> "WARNING" Then
                                clsLib.logWrite("印刷SKIP：" & dat, clsLib.E_LOGLEVEL.Warning)
                            End If
                        End If
                        If gbCancelFlg Then
                            Exit For
                        End If
                    Next

                Catch ex As Exception
                    clsLib.ErrMsg("s_コマンド印刷() ", ex)
                Finally
                    pobjPrintForm.umEnd()
                    pobjPrintForm = Nothing
                End Try

            End If


            ' The argument is the count minus one, so 10 files give 9 and skip the key check,
            ' while 11 files give 10 and trigger it.
            gf_chkLicense(alFiles.Count - 1)

            ' AppPrevExec receives the full list before f_ListPrint runs.
            objPrtCtl.AppPrevExec(alFiles)

            objPrtCtl.f_ListPrint(alFiles, 1)
        Catch ex As Exception
            clsLib.ErrMsg(conProcName:="s_コマンド印刷()",
                           ex:=ex)
        Finally
            objPrtCtl = Nothing
            ' Still set only if neither collection branch ran, so the form is closed here instead.
            If pobjPrintForm IsNot Nothing Then
                pobjPrintForm.umEnd()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns True below C_LISTMAX; at or above it, returns True only when gobjLic.checkKey
    ''' succeeds, otherwise it shows a warning and returns False.
    ''' </summary>
    Friend Function gf_chkLicense(piCount As Integer) As Boolean
        If piCount >= C_LISTMAX Then
            If Not gobjLic.checkKey Then
                clsLib.Warning("ファイルを" & C_LISTMAX & "以上処理するにはライセンスを購入する必要があります。", _
                               myStyle:=MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, _
                               ThisFrm:=Nothing)
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>印刷可能ファイル列挙用</summary>
    ''' <param name="pstrFileName"></param>
    ''' <returns>印刷可能：TRUE</returns>
    ''' <remarks></remarks>
    Private Function f_PrintCheck(ByVal pstrFileName As String) As Boolean
        Dim objIni As New clsINI
        Dim pstrExt As String
        ' GetExtension keeps the dot, and upper-casing makes the cases below case-insensitive:
        ' "report.Docx" gives ".DOCX".
        pstrExt = Path.GetExtension(pstrFileName).ToUpper

        ' Every file must first pass the INI extension filter; a file that fails it falls to the
        ' skip log at the end.
        If clsPrintCtl.f_chkExtFilter(pstrExt, objIni.全体.up拡張子フィルタ) Then
            Select Case pstrExt
                ' These Office-type extensions are accepted by extension alone, with no check of
                ' the file association.
                Case ".XLS", ".XLSX", ".XLSM", ".DOC", ".DOCX", ".DOCM" _
                    , ".VSD", ".PPT", ".PPTX", ".PPTM"
                    'OfficeApp関連はOK
                    Return True
                Case ".PDF"
                    'PDFはAcrobat or Reader関連はOK
                    If gstrPDF_AppName = "" Then
                        ' A 260-character buffer, the Windows MAX_PATH length, receives the path;
                        ' only the text before the first null character is kept.
                        Dim pstrExeName As String = Space(260)
                        Dim lngResult As Integer
                        'ShellExecuteとともに呼び出すことのできる実行ファイルの名前を検索
                        lngResult = clsPrintCtl.FindExecutable(pstrFileName, Nothing, pstrExeName)
                        pstrExeName = Left$(pstrExeName, InStr(pstrExeName, vbNullChar) - 1)
                        If lngResult >= 32 Then
                            gstrPDF_AppName = pstrExeName
                            Dim FI As FileVersionInfo
                            FI = System.Diagnostics.FileVersionInfo.GetVersionInfo(gstrPDF_AppName)
                            giPDF_AppVer = FI.FileMajorPart
                            Return True
                        End If
                    Else
                        Return True
                    End If
                Case Else
                    'OSの印刷関連機能チェック
                    'PrintToやPrint等のメソッドがあればＯＫ
                    Dim PrintStart As New Process
                    Dim pstrPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                    PrintStart.StartInfo.FileName = pstrFileName
                    ' Verbs lists the shell verbs registered for the file's type; a print or
                    ' printto verb in any case counts as printable, and a file with neither is
                    ' skipped.
                    For Each verb As String In PrintStart.StartInfo.Verbs
                        If verb.ToUpper = "PRINT" Or
                           verb.ToUpper = "PRINTTO" Then
                            '前提　の拡張子は印刷可能
                            Return True
                        End If
                    Next
            End Select
        End If
        ' The skip is written to the log unless the INI warning setting equals WARNING in any
        ' letter case.
        If objIni.全体.up印刷不可メッセージ警告出力.ToUpper <> "WARNING" Then
            clsLib.logWrite("印刷SKIP：" & pstrFileName, clsLib.E_LOGLEVEL.Warning)
        End If
        Return False
    End Function

End Module
