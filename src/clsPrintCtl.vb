Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Reflection

''' <summary>
''' 印刷コントロールクラス
''' </summary>
Public Class clsPrintCtl

    Private m_oOwnerForm As Form = Nothing  ' 所有者フォーム
    ''' <summary>
    ''' Settings object created per instance. The constructor reads the after-print wait list and
    ''' the confirmation switch from it, and the print routines read copy mode, wait times, sheet
    ''' scope and the extension filter from it during each call.
    ''' </summary>
    Private m_objIni As New clsINI

    Private m_strPrinterName As String      ' 印刷プリンタ名
    ''' <summary>
    ''' Upper-case extensions without the leading dot (for example TXT) whose printing is followed
    ''' by a fixed pause. The constructor fills it from the ';'-separated setting, and each entry is
    ''' compared as "." &amp; entry against the upper-cased extension, so entries written in lower
    ''' case never match.
    ''' </summary>
    Private s_ex() As String
    ''' <summary>
    ''' Win32 error code compared with Win32Exception.NativeErrorCode, so a missing file gets its
    ''' own message instead of the generic launch-failure text.
    ''' </summary>
    Private ERROR_FILE_NOT_FOUND As Integer = 2
    Private ERROR_ACCESS_DENIED As Integer = 5

    ''' <summary>
    ''' Whether each document shows the confirmation dialog. It starts from the settings file and is
    ''' rewritten by f_印刷確認 on every OK, so ticking the box that stops asking switches every later
    ''' document handled by this instance to the silent path.
    ''' </summary>
    Private m_b文書毎の確認ダイアログ表示 As Boolean

    ''' <summary>
    ''' Selects which application f_CreateApp builds and f_CloseApp shuts down. All only has a
    ''' meaning for f_CloseApp, and Other makes f_CreateApp return True without creating anything.
    ''' </summary>
    Public Enum E_APP As Integer
        Word = 1
        Excel = 2
        PowerPoint = 3
        Visio = 4
        Acrobat = 5
        IE = 6
        Other = 7
        All = 8
    End Enum

    ''' <summary>
    ''' ProgIDs handed to CreateObject and Type.GetTypeFromProgID. f_GetExistApp maps file
    ''' extensions to these strings, and AppPrevExec looks for C_APP_ACROBAT among the values of
    ''' that map.
    ''' </summary>
    Public Const C_APP_WORD As String = "Word.Application"
    Public Const C_APP_EXCEL As String = "Excel.Application"
    Public Const C_APP_POWERPOINT As String = "PowerPoint.Application"
    Public Const C_APP_VISIO As String = "Visio.InvisibleApp"
    Public Const C_APP_ACROBAT As String = "AcroExch.AVDoc"
    Public Const C_APP_IE As String = "InternetExplorer.Application"

    ''' <summary>
    ''' Cached automation objects, one per application kind, that stay Nothing until f_CreateApp
    ''' builds them. They live until f_CloseApp releases them, so consecutive documents of one type
    ''' reuse a single running instance.
    ''' </summary>
    Public m_tExistApp As T_App
    ''' <summary>
    ''' Newest process with each application's image name, taken right after creation so that
    ''' f_CloseApp can close or kill it if Quit leaves it running.
    ''' </summary>
    Public m_tAppProcess As T_AppProcess

    ''' <summary>
    ''' Original application settings saved by f_CreateApp before it overrides them and written back
    ''' by f_CloseApp. The saved version parts decide which properties are touched on that version.
    ''' </summary>
    Private m_t環境_WORD As T_環境_WORD
    Private m_t環境_EXCEL As T_環境_EXCEL
    Private m_t環境_POWERPOINT As T_環境_POWERPOINT
    Private m_t環境_VISIO As T_環境_VISIO
    Private m_t環境_ACROBAT As T_環境_ACROBAT


    Private Const wdDialogFilePrint As Integer = 88

    Private Const xlDialogPrint As Integer = 8

    ''' <summary>
    ''' Value given to PrintOptions.RangeType when PowerPoint prints only the slides that the dialog
    ''' left in the list.
    ''' </summary>
    Private Const ppPrintSlideRange As Integer = 4

    ''' <summary>
    ''' Win32 lookup of the program associated with a file. Callers pass a 260-character buffer for
    ''' lpResult and keep the text before its first null character. Where the code checks the return
    ''' value, a result of 31 or less counts as failure.
    ''' </summary>
    Public Declare Ansi Function FindExecutable Lib "shell32.dll" Alias "FindExecutableA" ( _
        ByVal lpFile As String, _
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpDirectory As String, ByVal lpResult As String) As Integer

    ''' <summary>
    ''' OLE command IDs for QueryStatusWB and ExecWB on the browser object. Only OLECMDID_PRINT is
    ''' used here.
    ''' </summary>
    Private Enum E_OLECMDID As Integer
        OLECMDID_OPEN = 1
        OLECMDID_NEW = 2
        OLECMDID_SAVE = 3
        OLECMDID_SAVEAS = 4
        OLECMDID_SAVECOPYAS = 5
        OLECMDID_PRINT = 6
        OLECMDID_PRINTPREVIEW = 7
        OLECMDID_PAGESETUP = 8
        OLECMDID_SPELL = 9
        OLECMDID_PROPERTIES = 10
        OLECMDID_CUT = 11
        OLECMDID_COPY = 12
        OLECMDID_PASTE = 13
        OLECMDID_PASTESPECIAL = 14
        OLECMDID_UNDO = 15
        OLECMDID_REDO = 16
        OLECMDID_SELECTALL = 17
        OLECMDID_CLEARSELECTION = 18
        OLECMDID_ZOOM = 19
        OLECMDID_GETZOOMRANGE = 20
        OLECMDID_UPDATECOMMANDS = 21
        OLECMDID_REFRESH = 22
        OLECMDID_STOP = 23
        OLECMDID_HIDETOOLBARS = 24
        OLECMDID_SETPROGRESSMAX = 25
        OLECMDID_SETPROGRESSPOS = 26
        OLECMDID_SETPROGRESSTEXT = 27
        OLECMDID_SETTITLE = 28
        OLECMDID_SETDOWNLOADSTATE = 29
        OLECMDID_STOPDOWNLOAD = 30
    End Enum

    ''' <summary>
    ''' How ExecWB runs a command. Printing passes OLECMDEXECOPT_DONTPROMPTUSER so that no print
    ''' dialog appears.
    ''' </summary>
    Private Enum E_OLECMDEXECOPT As Integer
        OLECMDEXECOPT_DODEFAULT = 0
        OLECMDEXECOPT_PROMPTUSER = 1
        OLECMDEXECOPT_DONTPROMPTUSER = 2
        OLECMDEXECOPT_SHOWHELP = 3
    End Enum
    ''' <summary>
    ''' Bit flags returned by QueryStatusWB. The HTML routine waits until SUPPORTED Or ENABLED, the
    ''' value 3, is reported.
    ''' </summary>
    Private Enum E_OLECMDF As Integer
        OLECMDF_SUPPORTED = &H1
        OLECMDF_ENABLED = &H2
        OLECMDF_LATCHED = &H4
        OLECMDF_NINCHED = &H8
    End Enum

    ''' <summary>プリンタ名　プロパティ(WR)</summary>
    Property upPrinterName() As String
        Get
            Return m_strPrinterName
        End Get
        Set(ByVal Value As String)
            m_strPrinterName = Value
        End Set
    End Property

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Sub New()
        ' Splits the ';'-separated after-print-wait setting into s_ex. Example with "TXT;CSV":
        ' pos1 0 finds ';' at 3 and adds "TXT". pos1 is set to 3 and the Next step moves it to 4,
        ' where no ';' remains, so "CSV" is added and the loop exits.
        Dim strArray As New ArrayList
        Dim pos1 As Integer, pos2 As Integer

        For pos1 = 0 To m_objIni.Other.up印刷後待ちAPP.Length
            pos2 = m_objIni.Other.up印刷後待ちAPP.IndexOf(";", pos1)
            ' A ';' at index 0 adds nothing and the loop simply advances, so ";TXT" yields just
            ' "TXT". Any later ';' adds the text between pos1 and that separator.
            If pos2 > 0 Then
                strArray.Add(m_objIni.Other.up印刷後待ちAPP.ToCharArray(pos1, pos2 - pos1))
                pos1 = pos2
            ElseIf pos2 < 0 Then
                strArray.Add(m_objIni.Other.up印刷後待ちAPP.ToCharArray(pos1, m_objIni.Other.up印刷後待ちAPP.Length - pos1))
                Exit For
            End If
        Next

        ' Copies the pieces, which were stored as character arrays, into s_ex as strings. The loop
        ' always ends in the remainder branch, so s_ex has at least one entry.
        ReDim s_ex(strArray.Count - 1)
        For pos1 = 0 To strArray.Count - 1
            s_ex(pos1) = CStr(strArray.Item(pos1))
        Next

        ' Only the exact upper-case text YES turns the per-document dialog on. Equals is
        ' case-sensitive, so "yes" or "Yes" leave it off.
        If m_objIni.全体.up文書毎の確認ダイアログ表示.Equals("YES") Then
            m_b文書毎の確認ダイアログ表示 = True
        Else
            m_b文書毎の確認ダイアログ表示 = False
        End If

        ' Starts with the system default printer as reported by a fresh PrintDocument.
        ' upPrinterName can replace it.
        m_strPrinterName = (New Drawing.Printing.PrintDocument).PrinterSettings.PrinterName     ' デフォルトプリンタ取得
    End Sub
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Sub New(ByVal poForm As Form)
        ' Runs the parameterless constructor first, so the settings-derived fields are filled
        ' before the owner form is kept.
        Me.New()
        m_oOwnerForm = poForm
    End Sub
    ''' <summary>
    ''' 印刷処理
    ''' </summary>
    Friend Function f_PrintOut(ByVal pstrFileName As String, ByVal piPrintCont As Integer, ByVal pbWait As Boolean) As Boolean
        ' Sends one file to the routine for its type and logs OK or NG. It returns True at once
        ' when cancel is already set, so a cancelled run never looks like a failure to the caller.
        f_PrintOut = True
        ' ｷｬﾝｾﾙONの場合
        If gbCancelFlg Then
            Exit Function
        End If

        Dim tstrExt As String

        ' The extension is upper-cased so that the Select cases and the ghtAppExist keys, which
        ' are upper case, match any file-name casing.
        tstrExt = Path.GetExtension(pstrFileName).ToUpper

        clsLib.logWrite("印刷開始：" & pstrFileName, clsLib.E_LOGLEVEL.Info)

        ' Extensions absent from ghtAppExist have no usable automation application and go straight
        ' to the shell path. This includes PDFs when the AcroExch object is not registered;
        ' f_FilePrint then handles them in its PDF branch.
        If ghtAppExist.ContainsKey(tstrExt) = False Then

            f_PrintOut = f_PrintOut_Other(pstrFileName, piPrintCont, pbWait)
            If f_PrintOut Then
                clsLib.logWrite("印刷 OK ：" & pstrFileName, clsLib.E_LOGLEVEL.Info)
            Else
                clsLib.logWrite("印刷 NG ：" & pstrFileName, clsLib.E_LOGLEVEL.Info)
            End If

            Exit Function
        End If

        ' Only extensions present in ghtAppExist reach here. .HTM, .HTML and .XML share the
        ' browser routine. An extension listed in ghtAppExist but not named in these cases falls
        ' to f_PrintOut_Other.
        Select Case tstrExt
            Case ".XLS", ".XLSX", ".XLSM", ".XLSD" : f_PrintOut = f_PrintOut_XLS(pstrFileName, piPrintCont, pbWait)
            Case ".DOC", ".DOCX", ".DOCM" : f_PrintOut = f_PrintOut_DOC(pstrFileName, piPrintCont, pbWait)
            Case ".VSD", ".VDX" : f_PrintOut = f_PrintOut_VSD(pstrFileName, piPrintCont, pbWait)
            Case ".PPT", ".PPTX", ".PPTM" : f_PrintOut = f_PrintOut_PPT(pstrFileName, piPrintCont, pbWait)
            Case ".PDF" : f_PrintOut = f_PrintOut_PDF(pstrFileName, piPrintCont, pbWait)
            Case ".HTM" : f_PrintOut = f_PrintOut_HTML(pstrFileName, piPrintCont, pbWait)
            Case ".HTML" : f_PrintOut = f_PrintOut_HTML(pstrFileName, piPrintCont, pbWait)
            Case ".XML" : f_PrintOut = f_PrintOut_HTML(pstrFileName, piPrintCont, pbWait)

            Case Else : f_PrintOut = f_PrintOut_Other(pstrFileName, piPrintCont, pbWait)
        End Select

        If f_PrintOut Then
            clsLib.logWrite("印刷 OK ：" & pstrFileName, clsLib.E_LOGLEVEL.Info)
        Else
            clsLib.logWrite("印刷 NG ：" & pstrFileName, clsLib.E_LOGLEVEL.Info)
        End If

        Exit Function
    End Function
    ''' <summary>
    ''' 印刷
    ''' </summary>
    ''' <param name="pstrFileName"></param>
    ''' <returns></returns>
    Friend Function f_ListPrint(ByVal pstrFileName As ArrayList, Optional ByVal piPrintCnt As Integer = 1) As Boolean

        ' Printing goes through this separate instance. Its cached applications and its
        ' confirmation flag therefore carry over from one document to the next within the list,
        ' but stay independent of the instance this method runs on.
        Dim obj As New clsPrintCtl
        Dim tiStCnt As Integer = 1
        Dim tiEdCnt As Integer = 1
        Dim tint現在印刷部数 As Integer
        Dim tint印刷文書件数 As Integer
        Dim tb確認ダイアログ表示 As Boolean
        Dim tb印刷結果 As Boolean
        Dim t印刷状況表示終了 As Boolean

        ' Copy order. With the ALL setting, the outer loop runs once per copy and each document
        ' prints one copy per pass, giving collated sets. Otherwise a single pass prints each
        ' document with the full count. Example for 3 copies of A and B: ALL gives A B A B A B;
        ' any other setting gives A×3 then B×3.
        If m_objIni.全体.up部数印刷.ToUpper = "ALL" Then
            tiStCnt = piPrintCnt
            tiEdCnt = 1
        Else
            tiStCnt = 1
            tiEdCnt = piPrintCnt
        End If

        'frmPrintメッセージ画面の表示
        pobjPrintForm = New frmPrint
        ' The progress form is stored in the shared pobjPrintForm, which af_DropPrint updates and
        ' f_印刷確認 refreshes, so both need it to exist.
        With pobjPrintForm
            .StartPosition = FormStartPosition.CenterScreen
            .ShowInTaskbar = True

            ' The title shows the printer from pobjPrinterInfo. That is also the printer named to
            ' the PDF reader and to printto launches in f_FilePrint.
            .Text = "文書印刷中.... [" & pobjPrinterInfo.upPrinterName & "]"

            .lblファイル名.Text = Nothing
            .lbl印刷中.Text = "下記のファイルを印刷中..."
            .lbl件数.Text = ""
            .lblファイル名.Text = "準備中..."

            .btnキャンセル.Text = "印刷中止"
            .Show()
            .Refresh()
        End With

        For tint現在印刷部数 = 1 To tiStCnt
            ' Documents print in list order within each pass.
            For tint印刷文書件数 = 0 To pstrFileName.Count - 1
                With pobjPrintForm
                    .lblファイル名.Text = CStr(pstrFileName.Item(tint印刷文書件数))
                    ' Copy numbers appear only when copies are spread over passes. Otherwise only
                    ' the document position is shown, e.g. 文書No:2/5.
                    If (m_objIni.全体.up部数印刷.ToUpper = "ALL") And (tiStCnt > 1) Then
                        .lbl件数.Text = "文書No:" & (tint印刷文書件数 + 1).ToString & _
                                    "/" & pstrFileName.Count.ToString & _
                                    " 部数：" & tint現在印刷部数.ToString & "/" & tiStCnt.ToString
                    Else
                        .lbl件数.Text = "文書No:" & (tint印刷文書件数 + 1).ToString & _
                                    "/" & pstrFileName.Count.ToString
                    End If

                    .Refresh()
                End With

                ' Lets the progress form's cancel button run, so gbCancelFlg can be set before the
                ' next file starts.
                Application.DoEvents()

                t印刷状況表示終了 = True
                tb確認ダイアログ表示 = False

                ' True only for the last document of the last pass.
                If (tint現在印刷部数 >= tiStCnt) And (tint印刷文書件数 >= pstrFileName.Count - 1) Then
                    tb確認ダイアログ表示 = True
                End If

                ' The last document gets pbWait False. Its after-print pauses in f_FilePrint and
                ' the HTML routine are skipped, and so is the pause between documents below.
                t印刷状況表示終了 = Not tb確認ダイアログ表示

                pobjPrintForm.Refresh()
                ' Each call prints tiEdCnt copies: 1 under ALL, otherwise the full requested
                ' count.
                tb印刷結果 = obj.f_PrintOut(CStr(pstrFileName.Item(tint印刷文書件数)), tiEdCnt, t印刷状況表示終了)
                ' A failure before the last document offers to stop the whole run, unless
                ' pobjCmd.IsParmNoMsg() is True. A failure on the last document is only logged by
                ' f_PrintOut.
                If tb印刷結果 = False And Not tb確認ダイアログ表示 Then
                    If pobjCmd.IsParmNoMsg() Then
                        ' 処理なし
                    Else
                        If clsLib.MsgYesNo("印刷を終了しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, Nothing) = MsgBoxResult.Yes Then
                            ' Answering Yes leaves both loops immediately.
                            Exit Function
                        End If
                    End If
                End If
                ' ｷｬﾝｾﾙONの場合
                If gbCancelFlg Then
                    ' Cancel ends the current pass. Later passes also stop at once, because
                    ' f_PrintOut checks the same flag before doing anything.
                    Exit For
                End If
                If Not tb確認ダイアログ表示 Then
                    ' Pause in milliseconds before the next document, parsed from the settings
                    ' each time. A non-numeric value throws here.
                    System.Threading.Thread.Sleep(Integer.Parse(m_objIni.OTHER_SETTING.up次の文書印刷までの待ち時間))
                End If
            Next
        Next
    End Function

    ''' <summary>
    ''' DropPrint処理
    ''' </summary>
    Friend Function af_DropPrint(ByVal pstrFileName As String) As Boolean

        ' Expands a dropped path, file or folder, into printable files and prints each one. A
        ' failing file turns the result False, but the remaining files still print. Needs
        ' pobjPrintForm to exist already, because its file label is updated for every file.
        af_DropPrint = True
        Dim tblnResult As Boolean
        Dim oCol As New VB.Collection

        Try
            ' A False from collection, caused by the license limit or by the user stopping after
            ' an error, means nothing is printed.
            If f_FileGet(pstrFileName, oCol) Then
                If oCol.Count > 0 Then       ' ﾌｧｲﾙの有無をﾁｪｯｸ
                    Dim strFile As String
                    Dim tint件数 As Integer = oCol.Count
                    Dim tiCnt As Integer = 0
                    Dim tb印刷結果 As Boolean = True

                    For Each strFile In oCol

                        pobjPrintForm.lblファイル名.Text = strFile
                        pobjPrintForm.Refresh()

                        tiCnt += 1
                        ' The last file gets pbWait False, so no after-print pause follows it.
                        If tiCnt >= tint件数 Then
                            tb印刷結果 = False
                        End If

                        ' Dropped files always print one copy each.
                        tblnResult = f_PrintOut(strFile, 1, tb印刷結果)
                        If tblnResult = False Then
                            af_DropPrint = False
                        End If

                        ' ｷｬﾝｾﾙONの場合
                        If gbCancelFlg Then
                            Exit For
                        End If
                    Next
                End If
            End If

            Exit Function

        Catch ex As Exception
            ' Unexpected errors, including a missing progress form, are shown and make the result
            ' False.
            clsLib.ErrMsg("f_DropPrint() ", ex, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            af_DropPrint = False
        Finally
            oCol = Nothing
        End Try

    End Function
    ''' <summary>
    ''' ﾌｧｲﾙの取得
    ''' </summary>
    Private Function f_FileGet(ByVal pstrFileName As String, ByVal poFileCollect As VB.Collection) As Boolean

        ' Recursive walk: subfolders first, each preceded by the license check, then the folder's
        ' own files through f_FileGet2. A path that is a file goes straight to f_FileGet2. A False
        ' from the license check, a nested call or the user's choice ends the whole collection.
        Dim attr As System.IO.FileAttributes
        Dim tFileName As String

        Try
            ' GetAttributes throws for a missing path, which lands in the Catch below and asks the
            ' user whether to continue.
            attr = System.IO.File.GetAttributes(pstrFileName)
            If (attr And IO.FileAttributes.Directory) = IO.FileAttributes.Directory Then
                For Each tFileName In System.IO.Directory.GetDirectories(pstrFileName)
                    ' gf_chkLicense receives the number of entries collected so far, before this
                    ' folder is searched. False stops the whole collection and returns False.
                    If gf_chkLicense(poFileCollect.Count) = False Then
                        Return False
                    End If
                    If f_FileGet(tFileName, poFileCollect) = False Then
                        Return False
                    End If
                Next
                For Each tFileName In System.IO.Directory.GetFiles(pstrFileName)
                    If f_FileGet2(tFileName, poFileCollect) = False Then
                        Return False
                    End If
                Next
            Else
                If f_FileGet2(pstrFileName, poFileCollect) = False Then
                    Return False
                End If
            End If
        Catch ex As Exception
            ' On an error the user decides. No returns False and ends collection. Yes returns
            ' True, skipping the rest of this folder while the caller goes on with its next entry.
            If clsLib.MsgYesNo("ファイルの追加でエラーが発生しました。継続しますか？" & vbCrLf & _
                    "Err:" & ex.Message, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, Nothing) = MsgBoxResult.No Then
                Return False
            End If
        End Try
        Return True
    End Function
    ''' <summary>
    ''' 副ﾌｧｲﾙの取得
    ''' </summary>
    Private Function f_FileGet2(ByVal pstrFileName As String, ByVal poFileCollect As VB.Collection) As Boolean
        ' Adds a single file to the collection if it passes the extension filter and can be
        ' printed; folders are handed back to f_FileGet. Returns False only when the license check
        ' refuses or the user stops after an error. Skipped files still return True.
        Dim attr As System.IO.FileAttributes
        Dim strFile As String

        Dim tstrEx As String
        Dim pblnChk As Boolean

        Try
            attr = System.IO.File.GetAttributes(pstrFileName)
            If (attr And IO.FileAttributes.Directory) = IO.FileAttributes.Directory Then
                Return f_FileGet(pstrFileName, poFileCollect)
            Else
                tstrEx = Path.GetExtension(pstrFileName).ToUpper
                ' Files outside the configured extension filter are skipped silently and do not
                ' count as errors.
                If f_chkExtFilter(tstrEx, m_objIni.全体.up拡張子フィルタ) = False Then
                    Return True
                End If

                Select Case tstrEx
                    ' These Office types are kept only when ghtAppExist has an automation
                    ' application for them. .XLSD and .VDX are not in this list and go through the
                    ' shell-verb check below.
                    Case ".XLS", ".XLSX", ".XLSM", ".DOC", ".DOCX", ".DOCM", ".VSD", ".PPT", ".PPTX", ".PPTM"

                        If ghtAppExist.ContainsKey(tstrEx) Then
                            If gf_chkLicense(poFileCollect.Count) = False Then
                                Return False
                            End If
                            ' Added without a key, so the collection keeps files in discovery
                            ' order and af_DropPrint prints them in that order.
                            poFileCollect.Add(pstrFileName)
                        End If

                    Case Else
                        ' Other types are kept only when the shell registers a print or printto
                        ' verb for them. The Process is never started; it is used only to read
                        ' StartInfo.Verbs.
                        Dim p As New System.Diagnostics.Process
                        Dim strSpecialFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                        pblnChk = False
                        p.StartInfo.FileName = pstrFileName

                        For Each strFile In p.StartInfo.Verbs
                            If UCase(strFile) = "PRINT" Or _
                                UCase(strFile) = "PRINTTO" Then
                                If gf_chkLicense(poFileCollect.Count) = False Then
                                    Return False
                                End If
                                poFileCollect.Add(pstrFileName)
                                pblnChk = True
                                Exit For
                            End If
                        Next

                        ' A PDF with a shell print verb switches f_FilePrint to the verb-based PDF
                        ' launch. This routine only ever sets the flag to True.
                        If pblnChk And tstrEx = ".PDF" Then
                            gbPDFPrintAction = True
                        End If
                        ' A PDF without a print verb is still kept when a reader path is already
                        ' recorded in gstrPDF_AppName, so that f_FilePrint can launch that reader
                        ' directly.
                        If pblnChk = False And tstrEx = ".PDF" And Not gstrPDF_AppName = "" Then
                            poFileCollect.Add(pstrFileName)
                            pblnChk = True
                        End If
                End Select

            End If
        Catch ex As Exception
            If clsLib.MsgYesNo("ファイルの追加でエラーが発生しました。継続しますか？" & vbCrLf & _
                    "Err:" & ex.Message, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, Nothing) = MsgBoxResult.No Then
                Return False
            End If
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Excel印刷処理
    ''' </summary>
    Private Function f_PrintOut_XLS(ByVal pstrFileName As String, _
                                    ByVal piPrintCont As Integer, ByVal pbWait As Boolean) As Boolean

        ' Opens the workbook read-only in the shared Excel instance and prints it. It prints
        ' either silently (copies, a carried page range, or the configured sheet scope) or after
        ' the confirmation dialog. Errors while printing set gbCancelFlg and return True, so the
        ' run stops without a failure prompt. Open failures return False.
        Dim oApp As Object
        Dim oBook As Object = Nothing
        Dim ws As Object = Nothing
        Dim oSheet As Object = Nothing

        ' Buffer length for the FindExecutable result, the usual maximum path length.
        Const wk_size As Integer = 260
        Dim pApName As String = Space(wk_size), ptstrDir As String = Space(wk_size)
        Dim retVal As Integer

        f_PrintOut_XLS = True
        ' ｷｬﾝｾﾙONの場合
        If gbCancelFlg Then
            Exit Function
        End If

        If pstrFileName Is Nothing Then
            Return False

        ElseIf Not IO.File.Exists(pstrFileName) Then
            clsLib.ErrMsg("ファイルが存在しません。" & vbCrLf & "[" & pstrFileName & "]", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            Return False

        End If

        Try
            ' 事前にレジストリ参照 (起動速度UP)
            ' ｱﾌﾟﾘｹｰｼｮﾝ実行ﾌｧｲﾙ名格納情報
            ptstrDir = pstrFileName
            ' Looks up the program associated with the file and keeps the text before the first
            ' null character, then only its file name. If the buffer holds no null character,
            ' InStr returns 0, Left receives -1 and throws, and the outer Catch reports the error.
            retVal = FindExecutable(ptstrDir, Nothing, pApName)
            ' 戻りはｱﾌﾟﾘｹｰｼｮﾝ名
            pApName = Path.GetFileName(Left(pApName, InStr(pApName, vbNullChar) - 1))
            ' An association whose file name is exactly EXCEL.exe is reported as unopenable, and
            ' the file is not printed. The comparison is case-sensitive.
            If pApName = "EXCEL.exe" Then
                clsLib.ErrMsg("ファイルを開けませんでした。" & vbCrLf & "[" & pstrFileName & "]", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
                Return False
            End If

            If f_CreateApp(E_APP.Excel) = False Then
                Return False
            End If
            ' The application stays cached after this file; only f_CloseApp ends it.
            oApp = m_tExistApp.oExcel

            Dim sl As New SortedList

            ' UpdateLinks 0 and ReadOnly keep the open from updating links or locking the file.
            oBook = oApp.Workbooks.Open(FileName:=pstrFileName, UpdateLinks:=0, ReadOnly:=True, IgnoreReadOnlyRecommended:=True)

            If oBook Is Nothing Then
                clsLib.ErrMsg("ファイルを開けませんでした。" & vbCrLf & "[" & pstrFileName & "]", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
                Return False
            End If

            ' Gives the progress form a chance to set gbCancelFlg before printing starts.
            System.Windows.Forms.Application.DoEvents()
            ' ｷｬﾝｾﾙONの場合
            If gbCancelFlg Then
                ' Cancel after opening returns True. The Finally still closes the workbook.
                Return True
            End If

            Dim i, j, n, x As Integer
            Dim sname, sfile As String
            Dim PrintDialog1 As DialogResult

            ' 確認ﾀﾞｲｱﾛｸﾞ表示あり?
            If (Not m_b文書毎の確認ダイアログ表示) Or pobjCmd.IsParmNoMsg() Then
                ' Silent path. A page range carried over from an earlier dialog is reused as
                ' From/To across the whole workbook. Otherwise the Excel setting ACTIVESHEET
                ' prints only the sheet that was active on open, and any other value prints every
                ' sheet.
                If pb次の文書に印刷ページを引き継ぐ Then

                    oBook.PrintOut(From:=pint開始ページ, _
                               To:=pint終了ページ, _
                               Copies:=piPrintCont)

                ElseIf m_objIni.EXCEL.up印刷シート = "ACTIVESHEET" Then
                    oBook.ActiveSheet.PrintOut(Copies:=piPrintCont)
                Else
                    'ｱｸﾃｨﾌﾞﾁｪｯｸ（Word\PP\Excel WorkPaperList.Xls）で異常落ちする
                    ' ため、ｴﾗｰﾄﾗｯﾌﾟを設置
                    Try
                        oBook.PrintOut(Copies:=piPrintCont)
                    Catch ex As Exception
                        gbCancelFlg = True
                        Return True
                    End Try
                End If
            Else
                ' Captured before the page-counting loop, because f_getEXCELPrintPage selects each
                ' sheet in turn and so changes the active sheet.
                oSheet = oBook.ActiveSheet

                sname = ""
                sfile = ""
                i = 0
                j = 1
                n = 0

                ' Lists visible sheets by index and sums their page counts. For example, visible
                ' sheets of 2 and 3 pages give i = 5, so the dialog opens with pages 1 to 5. In
                ' sheet mode, the list as the dialog leaves it decides which sheets print.
                For Each ws In oBook.Worksheets

                    If ws.Visible = True Then
                        sl.Add(ws.Index, ws.Name)
                        i = i + f_getEXCELPrintPage(ws)
                    End If

                    System.Windows.Forms.Application.DoEvents()
                    ' ｷｬﾝｾﾙONの場合
                    If gbCancelFlg Then
                        Return True
                    End If
                Next
                ' n, the last page offered, starts equal to the total counted.
                n = i

                Dim iCopy As Integer

                x = piPrintCont

                ' x, j, n, sl, sname and sfile come back ByRef: the copies, the first and last
                ' page, the sheet list and the two selection strings.
                PrintDialog1 = f_印刷確認(pstrFileName, x, i, j, n, sl, sname, sfile)

                Try
                    Select Case PrintDialog1
                        Case System.Windows.Forms.DialogResult.OK

                            ' Page mode: 全て prints the whole workbook, アクティブシート prints the sheet
                            ' captured before counting, and anything else prints the chosen page
                            ' range j to n.
                            If sname.Equals("ページ") Then
                                If sfile.Equals("全て") Then
                                    oBook.PrintOut(Copies:=x)
                                ElseIf sfile.Equals("アクティブシート") Then
                                    oSheet.PrintOut(Copies:=x)
                                Else
                                    oBook.PrintOut(From:=j, To:=n, Copies:=x)
                                End If
                            Else
                                ' Sheet mode prints each sheet still named in sl once per copy, so
                                ' 2 copies of sheets A and B print A B A B.
                                For iCopy = 1 To x
                                    For Each ws In oBook.Worksheets
                                        If sl.ContainsValue(ws.Name) Then
                                            ws.PrintOut()
                                        End If
                                        System.Windows.Forms.Application.DoEvents()
                                        ' ｷｬﾝｾﾙONの場合
                                        If gbCancelFlg Then
                                            Exit For
                                        End If
                                    Next
                                Next
                            End If

                        ' Cancel in the dialog skips this file but leaves the result True. Any
                        ' other result, including Abort from a dialog error, returns False.
                        Case System.Windows.Forms.DialogResult.Cancel
                            clsLib.logWrite("印刷キャンセル", clsLib.E_LOGLEVEL.Info)
                        Case Else
                            clsLib.logWrite("印刷中止", clsLib.E_LOGLEVEL.Info)
                            f_PrintOut_XLS = False
                    End Select
                Catch ex As Exception
                    clsLib.ErrMsg("f_PrintOut_XLS() ", ex, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
                    gbCancelFlg = True
                    Return True
                End Try
            End If

            oApp = Nothing

            Exit Function

        Catch ex As Exception
            ' One particular HRESULT gets a short could-not-open message; everything else shows
            ' the full exception. Either way the result is False.
            Dim hr As Integer = getHResult(ex)
            If hr = &H800A03EC Then
                clsLib.ErrMsg("【" & pstrFileName & "】をオープンできませんでした。" & vbCrLf & "HRESULT=" & Hex(hr), MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            Else
                clsLib.ErrMsg("f_PrintOut_XLS() ", ex, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            End If

            f_PrintOut_XLS = False

        Finally
            ' Cleanup releases the sheet references, marks the workbook saved so that Close cannot
            ' prompt, and closes it without saving. If closing fails, the whole Excel instance is
            ' shut down through f_CloseApp, so the next file starts a fresh one.
            Try
                ReleaseComObject(oSheet)
                oSheet = Nothing
                ReleaseComObject(ws)
                ws = Nothing

                If Not oBook Is Nothing Then
                    oBook.Saved = True ' 変更の保存ﾀﾞｲｱﾛｸﾞを回避するため、先に印を付ける
                    oBook.Close(SaveChanges:=False)
                End If
            Catch ex As Exception
                ReleaseComObject(oSheet)
                oSheet = Nothing
                ReleaseComObject(ws)
                ws = Nothing
                ReleaseComObject(oBook)
                oBook = Nothing

                f_CloseApp(E_APP.Excel)
            Finally
                ' Releasing again does no harm: each variable was set to Nothing after its
                ' release, and ReleaseComObject skips Nothing.
                ReleaseComObject(oSheet)
                oSheet = Nothing
                ReleaseComObject(ws)
                ws = Nothing
                ReleaseComObject(oBook)
                oBook = Nothing
            End Try
        End Try
    End Function
    ''' <summary>
    ''' Wordに文書印刷
    ''' </summary>
    Private Function f_PrintOut_DOC(ByVal pstrFileName As String, _
                                    ByVal piPrintCont As Integer, ByVal bWait As Boolean) As Boolean

        ' Prints a document through the shared Word instance, opened read-only. The flow, cancel
        ' handling and return values follow the Excel routine. Page ranges are passed to Word as
        ' text such as "2-5".
        Dim oDoc As Object = Nothing
        f_PrintOut_DOC = True
        ' ｷｬﾝｾﾙONの場合
        If gbCancelFlg Then
            Exit Function
        End If

        Dim tstrTmp As String
        Dim tstrPages As String
        Dim oApp As Object
        Dim i, j, k As Integer
        Dim tiPageCount As Integer

        If pstrFileName Is Nothing Then
            Return False

        ElseIf Not IO.File.Exists(pstrFileName) Then
            clsLib.ErrMsg("ファイルが存在しません。" & vbCrLf & "[" & pstrFileName & "]", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            Return False

        End If

        Try

            Const wk_size As Integer = 260
            Dim pnApName As String = Space(wk_size), ptstrDir As String = Space(wk_size)
            Dim retVal As Integer

            ' 事前にレジストリ参照 (起動速度UP)
            ' ｱﾌﾟﾘｹｰｼｮﾝ実行ﾌｧｲﾙ名格納情報
            ptstrDir = pstrFileName
            retVal = FindExecutable(ptstrDir, Nothing, pnApName)
            ' 戻りはｱﾌﾟﾘｹｰｼｮﾝ名
            pnApName = Path.GetFileName(Left(pnApName, InStr(pnApName, vbNullChar) - 1))
            If pnApName = "WINWORD.exe" Then
                clsLib.ErrMsg("ファイルを開けませんでした。" & vbCrLf & "[" & pstrFileName & "]", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
                Return False
            End If

            If f_CreateApp(E_APP.Word) = False Then
                Return False
            End If
            oApp = m_tExistApp.oWord

            ' Opened read-only, so printing never locks or changes the file.
            oDoc = oApp.Documents.Open(FileName:=pstrFileName, ReadOnly:=True)
            ' Background printing is turned off so that PrintOut returns only after the job has
            ' been handed over, before the Finally closes the document.
            oApp.Options.PrintBackground = False

            System.Windows.Forms.Application.DoEvents()
            ' ｷｬﾝｾﾙONの場合
            If gbCancelFlg Then
                Return True
            End If

            ' 確認ﾀﾞｲｱﾛｸﾞ表示あり?
            If (Not m_b文書毎の確認ダイアログ表示) Or pobjCmd.IsParmNoMsg() Then
                Try
                    ' A range carried over from an earlier dialog becomes a page list, e.g. 3 and
                    ' 7 give "3-7", and Range 4 makes Word print that list. Application.PrintOut
                    ' prints the active document, which is the one just opened.
                    If pb次の文書に印刷ページを引き継ぐ Then
                        tstrTmp = pint開始ページ.ToString & "-" & pint終了ページ.ToString

                        oApp.PrintOut(Range:=4, Pages:=tstrTmp, _
                                   Copies:=piPrintCont)
                    Else
                        oApp.PrintOut(Copies:=piPrintCont)

                    End If
                Catch ex As Exception
                    clsLib.ErrMsg("f_PrintOut_DOC() ", ex, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
                    gbCancelFlg = True
                    Return True
                End Try
            Else
                Dim oSec As Object
                ' The dialog path first counts pages section by section. Example with three
                ' sections whose last pages are 3, 6 and 9: the first two are taken as ending one
                ' page earlier (2 and 5), each next section starts one page later, and the last is
                ' taken in full, giving 2 + 3 + 4 = 9 pages.
                oDoc.Repaginate()               ' ページ再計測
                k = CInt(oDoc.Sections.Count)   ' セクション数測定
                i = 1
                For Each oSec In oDoc.Sections
                    ' 最終ページ取得
                    j = CInt(oSec.Range.Information(3) - 1)  ' - 1 : 次セクション新規ページを無視
                    If (oSec.Index = k) Then
                        j = j + 1              ' 最終セクションは -1 しない。新規ページが存在しないため
                    End If
                    ' ページ数カウントアップ
                    tiPageCount = tiPageCount + (j - i) + 1
                    ' 次に開始ページをセット
                    i = j + 1                   ' + 1 : 次セクション新規ページから開始
                Next
                Dim PrintDialog1 As DialogResult
                Dim n, m, x As Integer

                n = 1
                m = tiPageCount
                x = piPrintCont
                ' tiPageCount is the total. n and m start at 1 and at the total, and come back as
                ' the chosen range.
                PrintDialog1 = f_印刷確認(pstrFileName, x, tiPageCount, n, m)

                Try
                    Select Case PrintDialog1
                        Case System.Windows.Forms.DialogResult.OK

                            ' 0 and 0 from the dialog mean the whole document; any other values
                            ' become an "n-m" page list.
                            If n = 0 And m = 0 Then
                                oApp.PrintOut(Copies:=x)
                            Else
                                tstrPages = n.ToString & "-" & m.ToString

                                oApp.PrintOut(Range:=4, Pages:=tstrPages, _
                                        Copies:=x)
                            End If

                        Case System.Windows.Forms.DialogResult.Cancel
                            clsLib.logWrite("印刷キャンセル", clsLib.E_LOGLEVEL.Info)
                        Case Else
                            clsLib.logWrite("印刷中止", clsLib.E_LOGLEVEL.Info)
                            f_PrintOut_DOC = False
                    End Select
                Catch ex As Exception
                    clsLib.ErrMsg("f_PrintOut_DOC() ", ex, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
                    gbCancelFlg = True
                    Return True
                End Try
            End If

            oApp = Nothing

            Exit Function

        Catch ex As Exception
            Dim hr As Integer = getHResult(ex)

            ' These HRESULTs get the short could-not-open message; other errors show the full
            ' exception.
            If hr = &H800A1066 Or hr = &H800A1520 Or hr = &H800A1401 Or hr = &H800A17AA Then
                clsLib.ErrMsg("【" & pstrFileName & "】をオープンできませんでした。" & vbCrLf & "HRESULT=" & Hex(hr), MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            Else
                clsLib.ErrMsg("f_PrintOut_DOC() ", ex, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            End If

            f_PrintOut_DOC = False

        Finally
            ' Same cleanup as for Excel: mark the document saved, close it, and shut Word down
            ' through f_CloseApp if closing throws.
            Try
                If Not oDoc Is Nothing Then
                    oDoc.Saved = True ' 変更の保存ﾀﾞｲｱﾛｸﾞを回避するため、先に印を付ける
                    oDoc.Close()
                End If
            Catch ex As Exception
                oDoc = Nothing          ' ゾンビ化するため
                f_CloseApp(E_APP.Word)
            Finally
                oDoc = Nothing          ' 復帰時、時間短縮のため
            End Try
        End Try
    End Function
    ''' <summary>
    ''' VISIOに文書印刷
    ''' </summary>
    Private Function f_PrintOut_VSD(ByVal pstrFileName As String, _
                                    ByVal piPrintCont As Integer, ByVal bWait As Boolean) As Boolean

        ' Prints a drawing through the hidden Visio instance. Unlike the Word, Excel and
        ' PowerPoint routines, it does no association check first.
        Dim oDoc As Object = Nothing
        f_PrintOut_VSD = True
        ' ｷｬﾝｾﾙONの場合
        If gbCancelFlg Then
            Exit Function
        End If

        Dim Print As String

        If pstrFileName Is Nothing Then
            Return False

        ElseIf Not IO.File.Exists(pstrFileName) Then
            clsLib.ErrMsg("ファイルが存在しません。" & vbCrLf & "[" & pstrFileName & "]", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            Return False

        End If

        Try

            Dim i, j, n, p, x As Integer
            Dim Page As Object

            If f_CreateApp(E_APP.Visio) = False Then
                Return False
            End If

            Dim oApp As Object
            Dim sl As New SortedList
            oApp = m_tExistApp.oVisio
            ' Opens with the flag value 10. The document stays open until the Finally.
            oDoc = oApp.Documents.OpenEx(pstrFileName, 10)

            System.Windows.Forms.Application.DoEvents()
            ' ｷｬﾝｾﾙONの場合
            If gbCancelFlg Then
                Return True
            End If

            ' 確認ﾀﾞｲｱﾛｸﾞ表示あり? 
            If (Not m_b文書毎の確認ダイアログ表示) Or pobjCmd.IsParmNoMsg() Then
                Try
                    ' The silent path prints the whole document once per copy.
                    For i = 1 To piPrintCont
                        Print = oDoc.Print
                    Next i
                Catch ex As Exception
                    gbCancelFlg = True
                    Return True
                End Try
            Else
                Dim PrintDialog1 As DialogResult
                Dim s1 As String

                s1 = ""
                j = 0
                n = 0
                p = 0
                ' Collects only foreground pages (Background = 0), keyed by index. j, n and p stay
                ' 0, so the dialog gets no page count or range; only the copies, the page list and
                ' s1 come back. The literal 全て passed last cannot receive a value.
                For Each Page In oDoc.Pages
                    If (Page.Background = 0) Then
                        sl.Add(Page.Index, Page.Name)
                    End If
                Next
                p = j

                x = piPrintCont
                PrintDialog1 = f_印刷確認(pstrFileName, x, j, n, p, sl, s1, "全て")

                Try
                    Select Case PrintDialog1
                        Case System.Windows.Forms.DialogResult.OK
                            ' Each copy prints either the whole document (when s1 is ページ) or each
                            ' foreground page still named in sl.
                            For i = 1 To x
                                If s1.Equals("ページ") Then
                                    Print = oDoc.Print
                                Else
                                    For Each Page In oDoc.Pages
                                        If (Page.Background = 0) AndAlso (sl.ContainsValue(Page.Name)) Then
                                            Print = Page.Print
                                        End If
                                        System.Windows.Forms.Application.DoEvents()
                                        ' ｷｬﾝｾﾙONの場合
                                        If gbCancelFlg Then
                                            Exit For
                                        End If
                                    Next
                                End If
                                System.Windows.Forms.Application.DoEvents()
                                ' ｷｬﾝｾﾙONの場合
                                If gbCancelFlg Then
                                    Exit For
                                End If
                            Next
                        Case System.Windows.Forms.DialogResult.Cancel
                            clsLib.logWrite("印刷キャンセル", clsLib.E_LOGLEVEL.Info)
                        Case Else
                            clsLib.logWrite("印刷中止", clsLib.E_LOGLEVEL.Info)
                            f_PrintOut_VSD = False
                    End Select
                Catch ex As Exception
                    clsLib.ErrMsg("f_PrintOut_VSD() ", ex, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
                    gbCancelFlg = True
                    Return True
                End Try
            End If

            '背景ページを消す
            For Each Page In oDoc.Pages
                ' After printing, every page's background reference is cleared. This runs only
                ' when printing reached this point; the Return True paths above skip it.
                If Not Page.BackPage Is Nothing Then
                    Page.BackPage = ""
                End If
            Next

            ' Every page is then deleted from the open document. The Finally marks it saved before
            ' Close, so these changes are not offered for saving.
            For Each Page In oDoc.Pages
                Page.Delete(0)
            Next

            oApp = Nothing

        Catch ex As Exception
            Dim hr As Integer = getHResult(ex)
            ' Two HRESULTs get the short could-not-open message; other errors show the full
            ' exception.
            If hr = &H86DB0965 Or hr = &H86DB0971 Then
                clsLib.ErrMsg("【" & pstrFileName & "】をオープンできませんでした。" & vbCrLf & "HRESULT=" & Hex(hr), MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            Else
                clsLib.ErrMsg("f_PrintOut_VSD() ", ex, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            End If

            f_PrintOut_VSD = False

        Finally
            ' A failing Close shuts Visio down through f_CloseApp, so the next drawing starts a
            ' fresh instance.
            Try
                If Not oDoc Is Nothing Then
                    oDoc.Saved = True
                    oDoc.Close()
                End If
            Catch ex As Exception
                oDoc = Nothing
                f_CloseApp(E_APP.Visio)
            Finally
                oDoc = Nothing
            End Try
        End Try
    End Function
    ''' <summary>
    ''' Pptに文書印刷
    ''' </summary>
    Private Function f_PrintOut_PPT(ByVal pstrFileName As String, _
                                    ByVal piPrintCont As Integer, ByVal bWait As Boolean) As Boolean

        ' Prints a presentation through the shared PowerPoint instance, opened read-only without a
        ' window.
        Dim oPre As Object = Nothing
        f_PrintOut_PPT = True
        ' ｷｬﾝｾﾙONの場合
        If gbCancelFlg Then
            Exit Function
        End If
        Dim i, s, n, e, startPage, endPage As Integer
        Dim oApp As Object
        Dim slide As Object

        If pstrFileName Is Nothing Then
            Return False

        ElseIf Not IO.File.Exists(pstrFileName) Then
            clsLib.ErrMsg("ファイルが存在しません。" & vbCrLf & "[" & pstrFileName & "]", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            Return False

        End If

        Try

            Const wk_size As Integer = 260
            Dim pnApName As String = Space(wk_size), ptstrDir As String = Space(wk_size)
            Dim retVal As Integer

            ' 事前にレジストリ参照 (起動速度UP)
            ' ｱﾌﾟﾘｹｰｼｮﾝ実行ﾌｧｲﾙ名格納情報
            ptstrDir = pstrFileName
            retVal = FindExecutable(ptstrDir, Nothing, pnApName)
            ' 戻りはｱﾌﾟﾘｹｰｼｮﾝ名
            pnApName = Path.GetFileName(Left(pnApName, InStr(pnApName, vbNullChar) - 1))
            If pnApName = "POWERPNT.exe" Then
                clsLib.ErrMsg("ファイルを開けませんでした。" & vbCrLf & "[" & pstrFileName & "]", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
                Return False
            End If

            If f_CreateApp(E_APP.PowerPoint) = False Then
                Return False
            End If
            oApp = m_tExistApp.oPowerPoint
            Dim sl As New SortedList

            ' ReadOnly -1 and WithWindow 0 are the Office true and false values.
            oPre = oApp.Presentations.Open(FileName:=pstrFileName, ReadOnly:=-1, WithWindow:=0)
            With oPre
                ' FitToPage is assigned here and again below, and the later value 0 is the one
                ' that remains. NumberOfCopies is reset to 1 because the copy count is passed to
                ' each PrintOut call instead.
                .PrintOptions.FitToPage = True       '用紙に合わせる：チェック
                .PrintOptions.PrintInBackground = False  'バックグラウンド印刷：チェックなし
                With .PrintOptions
                    .NumberOfCopies = 1              '印刷部数：１部
                    .Collate = -1                    '部単位で印刷：チェックあり
                    .PrintColorType = 1              'カラー表示：カラー
                    .PrintHiddenSlides = -1          '非表示スライドを印刷する：チェックあり
                    .FitToPage = 0                   '用紙に合わせて改ページを自動的に行う：チェックなし
                    .FrameSlides = 0                 'スライドに枠を付ける：チェックなし
                    .OutputType = 1                  'スライド
                End With
            End With

            System.Windows.Forms.Application.DoEvents()
            ' ｷｬﾝｾﾙONの場合
            If gbCancelFlg Then
                Return True
            End If

            ' 確認ﾀﾞｲｱﾛｸﾞ表示あり?
            If (Not m_b文書毎の確認ダイアログ表示) Or pobjCmd.IsParmNoMsg() Then
                Try
                    ' The carried range is fitted to the slide count. Example: carried 3-10 on 6
                    ' slides prints 3-6; carried 8-10 on 6 slides prints nothing and still returns
                    ' True.
                    If pb次の文書に印刷ページを引き継ぐ Then
                        startPage = pint開始ページ
                        endPage = pint終了ページ
                        If oPre.Slides.Count < startPage Then
                            Return True
                        End If

                        If oPre.Slides.Count < endPage Then
                            endPage = oPre.Slides.Count
                        End If

                        oPre.PrintOut(From:=startPage, To:=endPage, Copies:=piPrintCont)
                    Else
                        oPre.PrintOut(Copies:=piPrintCont)
                    End If
                Catch ex As Exception
                    clsLib.ErrMsg("f_PrintOut_PPT() ", ex, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
                    gbCancelFlg = True
                    Return True
                End Try
            Else
                Dim PrintDialog1 As DialogResult
                Dim s1, s2 As String

                s1 = ""
                s2 = ""
                ' The dialog starts with all slides, 1 to n, and lists every slide by number and
                ' name.
                n = oPre.Slides.Count
                s = 1
                e = n

                For Each slide In oPre.Slides
                    sl.Add(slide.SlideNumber, slide.Name)
                Next

                i = piPrintCont
                PrintDialog1 = f_印刷確認(pstrFileName, i, n, s, e, sl, s1, s2)

                Try
                    Select Case PrintDialog1
                        Case System.Windows.Forms.DialogResult.OK

                            ' ページ with 全て prints all slides, and ページ with another choice prints
                            ' From s To e. Slide mode rebuilds the print ranges as one
                            ' single-slide range for each slide still named in sl, then prints
                            ' with the chosen copy count.
                            If s1.Equals("ページ") Then
                                If s2.Equals("全て") Then
                                    oPre.PrintOut(Copies:=i)
                                Else
                                    oPre.PrintOut(From:=s, To:=e, Copies:=i)
                                End If
                            Else

                                With oPre.PrintOptions
                                    .RangeType = ppPrintSlideRange
                                    With .Ranges
                                        .ClearAll()
                                        For Each slide In oPre.Slides
                                            If sl.ContainsValue(slide.Name) Then
                                                .Add(slide.SlideNumber, slide.SlideNumber)
                                            End If
                                        Next
                                    End With
                                End With

                                oPre.PrintOut(Copies:=i)

                            End If

                        Case System.Windows.Forms.DialogResult.Cancel
                            clsLib.logWrite("印刷キャンセル", clsLib.E_LOGLEVEL.Info)
                        Case Else
                            clsLib.logWrite("印刷中止", clsLib.E_LOGLEVEL.Info)
                            f_PrintOut_PPT = False
                    End Select
                Catch ex As Exception
                    clsLib.ErrMsg("f_PrintOut_PPT() ", ex, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
                    gbCancelFlg = True
                    Return True
                End Try
            End If

            oApp = Nothing
            Exit Function

        Catch ex As Exception

            Dim hr As Integer = getHResult(ex)
            ' This HRESULT gets the short could-not-open message; other errors show the full
            ' exception.
            If hr = &H80004005 Then
                clsLib.ErrMsg("【" & pstrFileName & "】をオープンできませんでした。" & vbCrLf & "HRESULT=" & Hex(hr), MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            Else
                clsLib.ErrMsg("f_PrintOut_PPT() ", ex, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            End If

            f_PrintOut_PPT = False

        Finally
            ' Same cleanup as the other Office routines: mark the presentation saved, close it,
            ' and shut PowerPoint down if closing throws.
            Try
                If Not oPre Is Nothing Then
                    oPre.Saved = True   ' 変更の保存ﾀﾞｲｱﾛｸﾞの抑止
                    oPre.Close()
                End If
            Catch ex As Exception
                oPre = Nothing
                f_CloseApp(E_APP.PowerPoint)
            Finally
                oPre = Nothing          ' ゾンビ化するため
            End Try
        End Try
    End Function
    ''' <summary>
    ''' PDFに文書印刷
    ''' </summary>
    Private Function f_PrintOut_PDF(ByVal pstrFileName As String, _
                                    ByVal piPrintCont As Integer, ByVal bWait As Boolean) As Boolean

        ' Prints a PDF through the AcroExch.AVDoc object. If that object cannot be created, it
        ' falls back to launching a reader through f_PrintOut_Other_PDF; f_CreateApp shows no
        ' error in that case.
        Dim oPDoc As Object

        f_PrintOut_PDF = True
        ' ｷｬﾝｾﾙONの場合
        If gbCancelFlg Then
            Exit Function
        End If

        If pstrFileName Is Nothing Then
            Return False

        ElseIf Not IO.File.Exists(pstrFileName) Then
            clsLib.ErrMsg("ファイルが存在しません。" & vbCrLf & "[" & pstrFileName & "]", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            Return False

        End If

        Try

            Dim tiPageCnt, ns, ne As Integer

            If f_CreateApp(E_APP.Acrobat) = False OrElse m_tExistApp.oAcrobat Is Nothing Then
                ' ｵｰﾄﾒｰｼｮﾝが使えない場合は
                ' デフォルトアプリケーション起動
                Return f_PrintOut_Other_PDF(pstrFileName, piPrintCont, bWait)
            End If

            With m_tExistApp.oAcrobat
                ' Open reports whether the document opened, and that value also seeds the function
                ' result.
                f_PrintOut_PDF = .Open(pstrFileName, "")

                If f_PrintOut_PDF = False Then
                    clsLib.ErrMsg("【" & pstrFileName & "】をオープンできませんでした。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
                    Return False
                End If

                ' ne holds the first page and ns the last, both one-based, starting at 1 and the
                ' page count.
                oPDoc = .GetPDDoc
                tiPageCnt = oPDoc.GetNumPages
                ne = 1
                ns = tiPageCnt

                System.Windows.Forms.Application.DoEvents()

                ' ｷｬﾝｾﾙONの場合
                If gbCancelFlg Then
                    Return True
                End If

                ' 確認ﾀﾞｲｱﾛｸﾞ表示あり?
                If (Not m_b文書毎の確認ダイアログ表示) Or pobjCmd.IsParmNoMsg() Then
                    Try
                        If pb次の文書に印刷ページを引き継ぐ Then
                            ' The carried range is fitted to the page count, as for slides, and
                            ' printed as many times as asked. Past the last page nothing prints.
                            If tiPageCnt < pint開始ページ Then
                                Return True
                            End If
                            ne = pint開始ページ
                            ns = Math.Min(pint終了ページ, tiPageCnt)
                        End If
                        ' Each copy prints pages ne to ns converted to zero-based indexes, e.g.
                        ' pages 1 to 5 become 0 to 4. The remaining arguments stay fixed.
                        For iCopy As Integer = 1 To piPrintCont
                            ' 0 start,-1 end pages
                            .PrintPagesSilent(ne - 1, ns - 1, 2, True, True)
                            ' ｷｬﾝｾﾙONの場合    
                            System.Windows.Forms.Application.DoEvents()
                            If gbCancelFlg Then
                                Exit For
                            End If
                        Next
                    Catch ex As Exception
                        clsLib.ErrMsg("f_PrintOut_PDF() ", ex, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
                        gbCancelFlg = True
                        Return True
                    End Try
                Else
                    Dim n As Integer
                    Dim PrintDialog1 As DialogResult

                    n = piPrintCont
                    ' Only copies and the page range come back; 0 and 0 mean all pages.
                    PrintDialog1 = f_印刷確認(pstrFileName, n, tiPageCnt, ne, ns)

                    Try
                        Select Case PrintDialog1
                            Case System.Windows.Forms.DialogResult.OK
                                Dim i As Integer
                                For i = 1 To n

                                    If ne = 0 And ns = 0 Then
                                        .PrintPagesSilent(0, oPDoc.GetNumPages - 1, 2, True, True)
                                    Else
                                        ' 0 startなので-1
                                        .PrintPagesSilent(ne - 1, ns - 1, 2, True, True)
                                    End If
                                    ' ｷｬﾝｾﾙONの場合    
                                    System.Windows.Forms.Application.DoEvents()
                                    If gbCancelFlg Then
                                        Exit For
                                    End If
                                Next

                            Case System.Windows.Forms.DialogResult.Cancel
                                clsLib.logWrite("印刷キャンセル", clsLib.E_LOGLEVEL.Info)
                            Case Else
                                clsLib.logWrite("印刷中止", clsLib.E_LOGLEVEL.Info)
                                f_PrintOut_PDF = False
                        End Select
                    Catch ex As Exception
                        clsLib.ErrMsg("f_PrintOut_PDF() ", ex, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
                        gbCancelFlg = True
                        Return True
                    End Try
                End If

                .Close(True)
            End With

            Exit Function

        Catch ex As Exception

            Dim hr As Integer = getHResult(ex)

            ' This HRESULT gets the short could-not-open message; other errors show the full
            ' exception.
            If hr = &H800706BE Then
                clsLib.ErrMsg("【" & pstrFileName & "】をオープンできませんでした。" & vbCrLf & "HRESULT=" & Hex(hr), MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            Else
                clsLib.ErrMsg("f_PrintOut_PDF() ", ex, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            End If

            f_PrintOut_PDF = False

        Finally
            Try
                ' Closes whatever document the shared object holds, also after errors. If that
                ' throws, the object is dropped through f_CloseApp so that the next PDF creates a
                ' new one.
                If Not m_tExistApp.oAcrobat Is Nothing Then
                    m_tExistApp.oAcrobat.Close(True)
                End If
            Catch ex As Exception
                oPDoc = Nothing
                f_CloseApp(E_APP.Acrobat)
            Finally
                oPDoc = Nothing
            End Try
        End Try

    End Function

    ''' <summary>
    ''' IEに文書印刷
    ''' </summary>
    Private Function f_PrintOut_HTML(ByVal pstrFileName As String, _
                                     ByVal piPrintCont As Integer, ByVal bWait As Boolean) As Boolean

        ' Loads the file into the shared browser object and prints it with ExecWB, waiting for the
        ' print command to become available both before and after printing.
        f_PrintOut_HTML = True

        ' ｷｬﾝｾﾙONの場合
        If gbCancelFlg Then
            Exit Function
        End If

        If pstrFileName Is Nothing Then
            Return False

        ElseIf Not IO.File.Exists(pstrFileName) Then
            clsLib.ErrMsg("ファイルが存在しません。" & vbCrLf & "[" & pstrFileName & "]", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            Return False

        End If

        Try

            Dim i, j, k As Integer
            Dim PrintDialog1 As DialogResult

            If f_CreateApp(E_APP.IE) = False Then
                Return False
            End If

            ' Navigation is followed by a busy-wait without sleep or DoEvents until Busy turns
            ' False.
            m_tExistApp.oIE.Navigate(pstrFileName)

            Do While (m_tExistApp.oIE.Busy)
            Loop

            System.Windows.Forms.Application.DoEvents()
            ' ｷｬﾝｾﾙONの場合
            If gbCancelFlg Then
                Return True
            End If

            ' 印刷可能状態かを数回チェック
            Do Until m_tExistApp.oIE.QueryStatusWB(E_OLECMDID.OLECMDID_PRINT) = (E_OLECMDF.OLECMDF_SUPPORTED Or E_OLECMDF.OLECMDF_ENABLED)
                ' Polls every 200 ms until QueryStatusWB reports exactly supported and enabled
                ' (3). Cancel returns True.
                System.Threading.Thread.Sleep(200)
                System.Windows.Forms.Application.DoEvents()
                ' ｷｬﾝｾﾙONの場合
                If gbCancelFlg Then
                    Return True
                End If
            Loop

            ' 確認ﾀﾞｲｱﾛｸﾞ表示あり?
            If (Not m_b文書毎の確認ダイアログ表示) Or pobjCmd.IsParmNoMsg() Then
                ' Silent path: one print command per copy with a 1 s pause after each, so 3 copies
                ' take at least 3 s.
                For i = 1 To piPrintCont

                    m_tExistApp.oIE.ExecWB(E_OLECMDID.OLECMDID_PRINT, E_OLECMDEXECOPT.OLECMDEXECOPT_DONTPROMPTUSER)
                    System.Threading.Thread.Sleep(1000)
                    System.Windows.Forms.Application.DoEvents()
                    ' ｷｬﾝｾﾙONの場合
                    If gbCancelFlg Then
                        Exit For
                    End If
                Next
            Else
                j = piPrintCont
                ' The dialog is used only for the copy count here; no page information is passed.
                PrintDialog1 = f_印刷確認(pstrFileName, j, , , , , , "全て")

                Select Case PrintDialog1
                    Case System.Windows.Forms.DialogResult.OK

                        For i = 1 To j

                            m_tExistApp.oIE.ExecWB(E_OLECMDID.OLECMDID_PRINT, E_OLECMDEXECOPT.OLECMDEXECOPT_DONTPROMPTUSER)
                            System.Threading.Thread.Sleep(200)
                            System.Windows.Forms.Application.DoEvents()

                            ' ｷｬﾝｾﾙONの場合
                            If gbCancelFlg Then
                                Exit For
                            End If
                        Next

                    Case System.Windows.Forms.DialogResult.Cancel
                        clsLib.logWrite("印刷キャンセル", clsLib.E_LOGLEVEL.Info)
                    Case Else
                        clsLib.logWrite("印刷中止", clsLib.E_LOGLEVEL.Info)
                        f_PrintOut_HTML = False
                End Select
            End If

            ' After a successful run it pauses 2 s and waits until the print command is enabled
            ' again; here cancel ends that wait instead of returning. With bWait, types listed in
            ' s_ex then wait the configured number of seconds.
            If f_PrintOut_HTML = True Then
                System.Threading.Thread.Sleep(2000)

                ' 印刷可能状態かを数回チェック
                Do Until m_tExistApp.oIE.QueryStatusWB(E_OLECMDID.OLECMDID_PRINT) = (E_OLECMDF.OLECMDF_SUPPORTED Or E_OLECMDF.OLECMDF_ENABLED)
                    System.Threading.Thread.Sleep(200)
                    System.Windows.Forms.Application.DoEvents()

                    ' ｷｬﾝｾﾙONの場合
                    If gbCancelFlg Then
                        Exit Do
                    End If
                Loop

                If bWait Then
                    For k = 0 To s_ex.Length - 1
                        ' ｷｬﾝｾﾙONの場合
                        If gbCancelFlg Then
                            Exit For
                        End If
                        If Path.GetExtension(pstrFileName).ToUpper = "." & s_ex(k) Then
                            ' The setting is in seconds, e.g. 5 gives a 5000 ms sleep. A
                            ' non-numeric value throws and lands in the Catch.
                            System.Threading.Thread.Sleep(Integer.Parse(m_objIni.Other.up印刷後待ち時間) * 1000)
                            Exit For
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            ' Any error is shown and makes the result False, without setting the cancel flag.
            clsLib.ErrMsg("f_PrintOut_HTML() ", ex, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            f_PrintOut_HTML = False
        End Try
    End Function
    ''' <summary>
    ''' その他の文書印刷
    ''' </summary>
    Private Function f_PrintOut_Other(ByVal pstrFileName As String, _
                                      ByVal piPrintCont As Integer, ByVal bWait As Boolean) As Boolean

        ' Prints through the shell by calling f_FilePrint once per copy. The first failing call
        ' ends the loop and decides the result. With 0 copies nothing runs and the result stays
        ' True.
        f_PrintOut_Other = True
        ' ｷｬﾝｾﾙONの場合
        If gbCancelFlg Then
            Exit Function
        End If

        If pstrFileName Is Nothing Then
            Return False

        ElseIf Not IO.File.Exists(pstrFileName) Then
            clsLib.ErrMsg("ファイルが存在しません。" & vbCrLf & "[" & pstrFileName & "]", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            Return False

        End If

        Dim i As Integer
        Dim PrintDialog1 As DialogResult
        Dim tiCopies As Integer

        ' 確認ﾀﾞｲｱﾛｸﾞ表示あり?
        If (Not m_b文書毎の確認ダイアログ表示) Or pobjCmd.IsParmNoMsg() Then
            For i = 1 To piPrintCont
                ' デフォルトアプリケーション起動
                f_PrintOut_Other = f_FilePrint(pstrFileName, bWait)
                If f_PrintOut_Other = False Then
                    Exit For
                End If

                System.Windows.Forms.Application.DoEvents()

                ' ｷｬﾝｾﾙONの場合
                If gbCancelFlg Then
                    Exit For
                End If

            Next
        Else
            tiCopies = piPrintCont
            ' Only the copy count is asked for.
            PrintDialog1 = f_印刷確認(pstrFileName, tiCopies)

            Select Case PrintDialog1
                Case System.Windows.Forms.DialogResult.OK
                    For i = 1 To tiCopies
                        ' デフォルトアプリケーション起動
                        f_PrintOut_Other = f_FilePrint(pstrFileName, bWait)
                        If f_PrintOut_Other = False Then
                            Exit For
                        End If

                        System.Windows.Forms.Application.DoEvents()

                        ' ｷｬﾝｾﾙONの場合
                        If gbCancelFlg Then
                            Exit For
                        End If
                    Next

                Case System.Windows.Forms.DialogResult.Cancel
                    clsLib.logWrite("印刷キャンセル", clsLib.E_LOGLEVEL.Info)
                Case Else
                    clsLib.logWrite("印刷中止", clsLib.E_LOGLEVEL.Info)
                    f_PrintOut_Other = False
            End Select
        End If

    End Function

    ''' <summary>
    ''' その他の文書印刷
    ''' </summary>
    Private Function f_PrintOut_Other_PDF(ByVal pstrFileName As String, _
                                          ByVal piPrintCont As Integer, ByVal bWait As Boolean) As Boolean
        ' Fallback PDF printing through the associated reader program. It records the reader's
        ' path in gstrPDF_AppName for f_FilePrint, starts a reader in the background when needed,
        ' then prints one copy per f_FilePrint call with 2 s pauses between them.
        Const wk_size = 260
        f_PrintOut_Other_PDF = True

        ' ｷｬﾝｾﾙONの場合
        If gbCancelFlg Then
            Exit Function
        End If

        Dim i, retVal, p1, p2, pCnt, tiCopies As Integer
        Dim pApName As String = Space(wk_size), ptstrDir As String = Space(wk_size)
        Dim pobjProcess As New System.Diagnostics.Process

        If pstrFileName Is Nothing Then
            Return False

        ElseIf Not IO.File.Exists(pstrFileName) Then
            clsLib.ErrMsg("ファイルが存在しません。" & vbCrLf & "[" & pstrFileName & "]", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            Return False

        End If

        Try
            Try

                ' 事前にレジストリ参照 (起動速度UP)
                ' ｱﾌﾟﾘｹｰｼｮﾝ実行ﾌｧｲﾙ名格納情報
                ptstrDir = pstrFileName
                retVal = FindExecutable(ptstrDir, Nothing, pApName)
                pApName = Left(pApName, InStr(pApName, vbNullChar) - 1)
                ' A result of 31 or less means the lookup failed, and the file is not printed.
                If retVal < 32 Then
                    Return False
                End If
                gstrPDF_AppName = pApName
                ' For major versions below 10, as held in giPDF_AppVer (which AppPrevExec fills),
                ' a reader is started with /n /h only when none with that image name is running.
                ' It is then given 2 s to come up.
                If giPDF_AppVer < 10 Then
                    Dim objProcesses() As System.Diagnostics.Process
                    ' Running processes are matched by the reader's file name without its
                    ' extension.
                    objProcesses = System.Diagnostics.Process.GetProcessesByName(System.IO.Path.GetFileNameWithoutExtension(pApName))
                    If objProcesses.Length = 0 Then
                        Dim strSpecialFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                        With pobjProcess
                            .StartInfo.FileName = pApName
                            If giPDF_AppVer >= 10 Then
                                .StartInfo.Arguments = "/n /s /o /h"
                            Else
                                .StartInfo.Arguments = "/n /h"          '  /nはリエントラント不可（DDE不可）
                            End If
                            .StartInfo.CreateNoWindow = True
                            .StartInfo.WindowStyle = ProcessWindowStyle.Minimized
                            .Start()
                            System.Threading.Thread.Sleep(2000)
                        End With
                    End If
                End If

                ' Not binds tighter than Or, so this reads as (not asking per document) Or
                ' messages suppressed, as in the other routines.
                If Not m_b文書毎の確認ダイアログ表示 Or pobjCmd.IsParmNoMsg() Then
                    For i = 1 To piPrintCont
                        f_PrintOut_Other_PDF = f_FilePrint(pstrFileName, bWait)
                        If f_PrintOut_Other_PDF = False Then
                            Exit For
                        End If

                        System.Windows.Forms.Application.DoEvents()
                        ' A 2 s pause follows each launch, on top of any wait inside f_FilePrint.
                        System.Threading.Thread.Sleep(2000)
                        System.Windows.Forms.Application.DoEvents()

                        ' ｷｬﾝｾﾙONの場合
                        If gbCancelFlg Then
                            Exit For
                        End If
                    Next
                Else
                    Dim PrintDialog1 As DialogResult
                    tiCopies = piPrintCont
                    ' pCnt, p2 and p1 are all 0, so the dialog shows no page count. Only the copy
                    ' count it returns affects printing.
                    PrintDialog1 = f_印刷確認(pstrFileName, tiCopies, pCnt, p2, p1)

                    Select Case PrintDialog1
                        Case System.Windows.Forms.DialogResult.OK
                            For i = 1 To tiCopies

                                f_PrintOut_Other_PDF = f_FilePrint(pstrFileName, bWait)
                                If f_PrintOut_Other_PDF = False Then
                                    Exit For
                                End If
                                System.Windows.Forms.Application.DoEvents()
                                System.Threading.Thread.Sleep(2000)
                                System.Windows.Forms.Application.DoEvents()

                                ' ｷｬﾝｾﾙONの場合
                                If gbCancelFlg Then
                                    Exit For
                                End If
                            Next

                        Case System.Windows.Forms.DialogResult.Cancel
                            clsLib.logWrite("印刷キャンセル", clsLib.E_LOGLEVEL.Info)

                        Case Else
                            clsLib.logWrite("印刷中止", clsLib.E_LOGLEVEL.Info)
                            f_PrintOut_Other_PDF = False
                    End Select
                End If


            Catch ex As System.ComponentModel.Win32Exception
                ' Win32 error 2 from a launch shows the file-missing message. Other Win32 errors
                ' show the message with the stack trace.
                If ex.NativeErrorCode = ERROR_FILE_NOT_FOUND Then
                    clsLib.ErrMsg("ファイルが存在しません。" & vbCrLf & "[" & pstrFileName & "]", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
                Else
                    clsLib.ErrMsg("文書の印刷に失敗しました。" & vbCrLf & _
                            "[" & pstrFileName & "]" & vbCrLf & ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
                End If
                f_PrintOut_Other_PDF = False

                Exit Function
            Catch ex As Exception
                clsLib.ErrMsg("f_PrintOut_Other_PDF() ", ex, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
                f_PrintOut_Other_PDF = False

                Exit Function
            End Try

        Finally
        End Try

    End Function

    ''' <summary>
    ''' その他の文書印刷実行
    ''' </summary>
    Private Function f_FilePrint(ByVal pstrFileName As String, _
                                 ByVal bWait As Boolean) As Boolean

        ' Launches one print job through the shell or the PDF reader and, for most launches, waits
        ' for that process to end. Returns True on success and on cancel, and False on timeout or
        ' launch errors.
        Dim WaitTime As Date
        f_FilePrint = False
        Dim tstrEx As String
        tstrEx = Path.GetExtension(pstrFileName).ToUpper

        ' ｷｬﾝｾﾙONの場合
        If gbCancelFlg Then
            ' Cancel returns True before anything is launched.
            Return True
        End If

        Try

            Dim i As Integer
            Dim pobjProcess As System.Diagnostics.Process
            Dim strAppName As String
            Dim objversionInfo As FileVersionInfo
            Dim StrArg, strVerbs As String
            Try

                pobjProcess = New System.Diagnostics.Process  '格納処理のコンストラクタと起動処理をコール
                With pobjProcess
                    If tstrEx.Equals(".PDF") Then

                        ' When the shell registers a print verb for PDFs (f_FileGet2 sets this
                        ' flag), the file itself is started with that verb. Otherwise the reader
                        ' in gstrPDF_AppName is started with switches chosen by giPDF_AppVer;
                        ' versions 7 and later also receive the quoted printer name, driver and
                        ' port from pobjPrinterInfo.
                        If gbPDFPrintAction Then
                            .StartInfo.FileName = pstrFileName
                            .StartInfo.Verb = "Print"
                            .StartInfo.CreateNoWindow = True
                            .StartInfo.WindowStyle = ProcessWindowStyle.Minimized
                            .Start()
                        Else
                            .StartInfo.FileName = gstrPDF_AppName
                            StrArg = ""
                            ' Each of printer name, driver and port is appended wrapped in double
                            ' quotes and preceded by a space.
                            StrArg = StrArg & " """ & pobjPrinterInfo.upPrinterName & """"
                            StrArg = StrArg & " """ & pobjPrinterInfo.upDevice & """"
                            StrArg = StrArg & " """ & pobjPrinterInfo.upPort & """"
                            If giPDF_AppVer >= 10 Then
                                .StartInfo.Arguments = "/p /t /n /s """ & pstrFileName & """" & StrArg
                            ElseIf giPDF_AppVer >= 7 Then
                                .StartInfo.Arguments = "/h /t """ & pstrFileName & """" & StrArg
                            Else
                                .StartInfo.Arguments = "/h /t """ & pstrFileName
                            End If

                            .StartInfo.CreateNoWindow = True
                            .StartInfo.WindowStyle = ProcessWindowStyle.Minimized
                            .Start()
                        End If

                        System.Threading.Thread.Sleep(100)
                        ' The deadline for the wait loop below is two minutes (120000 ms) after
                        ' launch.
                        WaitTime = System.DateTime.Now.AddMilliseconds(120000)
                        System.Threading.Thread.Sleep(2000)
                        ' Reads the file version of the program associated with the file. The
                        ' process is waited on only for verb launches with a major version above
                        ' 4. Version 10 and later wait for input idle; older versions poll every
                        ' 100 ms until exit, until cancel (kill, return True) or until the
                        ' deadline (kill, message, return False). A reader started with switches
                        ' is not waited on.
                        strAppName = f_getAPName(pstrFileName)
                        objversionInfo = FileVersionInfo.GetVersionInfo(strAppName)
                        If objversionInfo.FileMajorPart > 4 And gbPDFPrintAction Then
                            If objversionInfo.FileMajorPart >= 10 Then
                                pobjProcess.WaitForInputIdle()
                            Else
                                Do While (True)
                                    System.Windows.Forms.Application.DoEvents()
                                    System.Threading.Thread.Sleep(100)
                                    If pobjProcess.HasExited Then
                                        Exit Do
                                    End If

                                    ' ｷｬﾝｾﾙONの場合
                                    If gbCancelFlg Then
                                        s_exitProcess(pobjProcess)
                                        Return True
                                    End If
                                    If (Date.Compare(System.DateTime.Now, WaitTime) > 0) Then
                                        s_exitProcess(pobjProcess)
                                        clsLib.ErrMsg("印刷タイムアウトです。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
                                        Return False
                                    End If
                                Loop
                            End If
                        End If
                    Else
                        .StartInfo.FileName = pstrFileName
                        ' Uses the first print or printto found in the registered verbs; printto
                        ' also gets the quoted printer name as its argument. With neither verb,
                        ' Verb stays empty and the shell's default action runs.
                        For Each strVerbs In pobjProcess.StartInfo.Verbs
                            If UCase(strVerbs) = "PRINT" Then
                                .StartInfo.Verb = "Print"
                                Exit For
                            ElseIf UCase(strVerbs) = "PRINTTO" Then
                                .StartInfo.Verb = "Printto"
                                .StartInfo.Arguments = """" & pobjPrinterInfo.upPrinterName & """"
                                Exit For
                            End If
                        Next

                        .StartInfo.CreateNoWindow = True
                        .StartInfo.WindowStyle = ProcessWindowStyle.Minimized
                        .Start()
                        System.Threading.Thread.Sleep(100)
                        WaitTime = System.DateTime.Now.AddMilliseconds(120000)
                        ' Polls every 100 ms with DoEvents. Exit ends the wait, cancel kills the
                        ' process and returns True, and passing the two-minute deadline kills it
                        ' and returns False.
                        Do While (True)
                            System.Windows.Forms.Application.DoEvents()
                            System.Threading.Thread.Sleep(100)
                            If pobjProcess.HasExited Then
                                Exit Do
                            End If

                            ' ｷｬﾝｾﾙONの場合
                            If gbCancelFlg Then
                                s_exitProcess(pobjProcess)
                                Return True
                            End If
                            If (Date.Compare(System.DateTime.Now, WaitTime) > 0) Then
                                s_exitProcess(pobjProcess)
                                clsLib.ErrMsg("印刷タイムアウトです。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
                                Return False
                            End If
                        Loop

                    End If

                    ' The after-print pause happens only when bWait is True. PDFs use the
                    ' AcrobatReader setting in seconds, and an unparsable value counts as 0. Other
                    ' types wait the Other setting in seconds only when their extension is listed
                    ' in s_ex.
                    If bWait Then
                        If tstrEx.Equals(".PDF") Then
                            i = 0
                            Try
                                i = Integer.Parse(m_objIni.AcrobatReader.up印刷後待ち時間)
                            Catch ex As Exception

                            End Try

                            If i > 0 Then
                                System.Threading.Thread.Sleep(i * 1000)
                            End If
                        Else
                            For i = 0 To s_ex.Length - 1
                                If Path.GetExtension(pstrFileName).ToUpper = "." & s_ex(i) Then
                                    System.Threading.Thread.Sleep(Integer.Parse(m_objIni.Other.up印刷後待ち時間) * 1000)
                                    Exit For
                                End If
                            Next
                        End If
                    End If

                End With

                f_FilePrint = True
                Exit Function

            Catch ex As System.ComponentModel.Win32Exception
                ' Same file-missing special case as in f_PrintOut_Other_PDF.
                If ex.NativeErrorCode = ERROR_FILE_NOT_FOUND Then
                    clsLib.ErrMsg("ファイルが存在しません。" & vbCrLf & "[" & pstrFileName & "]", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
                Else
                    clsLib.ErrMsg("文書の印刷に失敗しました。" & vbCrLf & vbCrLf & _
                            "[" & pstrFileName & "]" & vbCrLf & ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
                End If

                f_FilePrint = False

                Exit Function

            Catch ex As Exception
                clsLib.ErrMsg("f_FilePrint() ", ex, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)

                f_FilePrint = False
                Exit Function
            End Try

        Finally
        End Try
    End Function

    '   返り値  : 成否 True=成功
    '   引数    : piAppKbn E_APP： 操作対象アプリケーション種別 
    ''' <summary>
    ''' 各種ｱﾌﾟﾘｹｰｼｮﾝの実体化
    ''' </summary>
    Public Function f_CreateApp(ByVal piAppKbn As E_APP) As Boolean

        ' Creates each application at most once and caches it in m_tExistApp. Later calls for the
        ' same kind only do the DoEvents and 100 ms pause. Returns False when creation or setup
        ' throws.
        Try

            '【対象】
            ' Word / Excel / PowerPoint / Visio IE / PDF / ﾃｽﾄ

            ' 事前に実体化 (起動速度UP)
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(100)

            If (piAppKbn = E_APP.Word) Then
                ' The process recorded after creation is the newest one with that image name,
                ' found by f_getProcess.
                If (m_tExistApp.oWord Is Nothing) Then
                    m_tExistApp.oWord = CreateObject(C_APP_WORD)

                    ' Major version taken from the Version text, e.g. "16.0" gives "16". It gates
                    ' properties that older versions lack, and f_CloseApp reuses it.
                    m_t環境_WORD.aryVer = CType(m_tExistApp.oWord.Version, String).Split(CChar("."))
                    ' 変更が起きる影響がある値を保存・更新
                    m_t環境_WORD.DisplayAlerts = CBool(m_tExistApp.oWord.DisplayAlerts)
                    m_tExistApp.oWord.DisplayAlerts = False
                    ' FeatureInstall is used from major version 9 and AutomationSecurity from 10.
                    ' Each is saved before being overridden, so f_CloseApp restores the same
                    ' properties under the same version tests.
                    If CInt(m_t環境_WORD.aryVer(0)) >= 9 Then
                        m_t環境_WORD.FeatureInstall = CInt(m_tExistApp.oWord.FeatureInstall)
                        m_tExistApp.oWord.FeatureInstall = 0       ' 質問ダイアログの抑止
                    End If
                    If CInt(m_t環境_WORD.aryVer(0)) >= 10 Then
                        m_t環境_WORD.AutomationSecurity = CInt(m_tExistApp.oWord.AutomationSecurity)
                        m_tExistApp.oWord.AutomationSecurity = 3     ' マクロセキュリティ無効
                    End If

                    ' プロセスのコピー保持
                    m_tAppProcess.oWord = f_getProcess("WINWORD")


                End If

            ElseIf piAppKbn = E_APP.Excel Then
                If m_tExistApp.oExcel Is Nothing Then
                    m_tExistApp.oExcel = CreateObject(C_APP_EXCEL)

                    m_t環境_EXCEL.aryVer = CType(m_tExistApp.oExcel.Version, String).Split(CChar("."))
                    ' 変更が起きる影響がある値を保存・更新
                    m_t環境_EXCEL.DisplayAlerts = CBool(m_tExistApp.oExcel.DisplayAlerts)
                    m_tExistApp.oExcel.DisplayAlerts = False
                    If CInt(m_t環境_EXCEL.aryVer(0)) >= 9 Then
                        m_t環境_EXCEL.FeatureInstall = CInt(m_tExistApp.oExcel.FeatureInstall)
                        m_tExistApp.oExcel.FeatureInstall = 0       ' 質問ダイアログの抑止
                    End If
                    ' Excel also saves and disables EnableEvents; f_CloseApp restores it.
                    m_t環境_EXCEL.EnableEvents = CBool(m_tExistApp.oExcel.EnableEvents)
                    m_tExistApp.oExcel.EnableEvents = False
                    If CInt(m_t環境_EXCEL.aryVer(0)) >= 10 Then
                        m_t環境_EXCEL.AutomationSecurity = CInt(m_tExistApp.oExcel.AutomationSecurity)
                        m_tExistApp.oExcel.AutomationSecurity = 3     ' マクロセキュリティ無効
                    End If

                    ' プロセスのコピー保持
                    m_tAppProcess.oExcel = f_getProcess("EXCEL")
                End If

            ElseIf piAppKbn = E_APP.PowerPoint Then
                If m_tExistApp.oPowerPoint Is Nothing Then
                    m_tExistApp.oPowerPoint = CreateObject(C_APP_POWERPOINT)

                    m_t環境_POWERPOINT.aryVer = CType(m_tExistApp.oPowerPoint.Version, String).Split(CChar("."))
                    If CInt(m_t環境_POWERPOINT.aryVer(0)) >= 9 Then
                        m_t環境_POWERPOINT.FeatureInstall = CInt(m_tExistApp.oPowerPoint.FeatureInstall)
                        m_tExistApp.oPowerPoint.FeatureInstall = 0      ' 質問ダイアログの抑止
                    End If
                    If CInt(m_t環境_POWERPOINT.aryVer(0)) >= 10 Then
                        m_t環境_POWERPOINT.AutomationSecurity = CInt(m_tExistApp.oPowerPoint.AutomationSecurity)
                        m_tExistApp.oPowerPoint.AutomationSecurity = 3      ' マクロセキュリティ無効
                        m_t環境_POWERPOINT.DisplayAlerts = CInt(m_tExistApp.oPowerPoint.DisplayAlerts)
                        ' PowerPoint's DisplayAlerts is saved and set to 1 only from major version
                        ' 10, together with AutomationSecurity.
                        m_tExistApp.oPowerPoint.DisplayAlerts = 1
                    End If

                    ' プロセスのコピー保持
                    m_tAppProcess.oPowerPoint = f_getProcess("POWERPNT")
                End If

            ElseIf piAppKbn = E_APP.Visio Then
                If m_tExistApp.oVisio Is Nothing Then
                    ' Visio only saves and disables EventsEnabled. Its process is looked up by the
                    ' image name VISIO.
                    m_tExistApp.oVisio = CreateObject(C_APP_VISIO)

                    m_t環境_VISIO.aryVer = CType(m_tExistApp.oVisio.Version, String).Split(CChar("."))
                    m_t環境_VISIO.EventsEnabled = CBool(m_tExistApp.oVisio.EventsEnabled)
                    m_tExistApp.oVisio.EventsEnabled = False
                    ' プロセスのコピー保持
                    m_tAppProcess.oVisio = f_getProcess("VISIO")
                End If

            ElseIf piAppKbn = E_APP.Acrobat Then
                If m_tExistApp.oAcrobat Is Nothing Then
                    ' Only the object is created here and no settings are changed, so f_CloseApp
                    ' just releases it and ends the recorded process.
                    m_tExistApp.oAcrobat = CreateObject(C_APP_ACROBAT)
                    ' プロセスのコピー保持
                    m_tAppProcess.oAcrobat = f_getProcess("ACROBAT")
                End If

            ElseIf piAppKbn = E_APP.IE Then
                If m_tExistApp.oIE Is Nothing Then
                    ' No process is recorded for the browser, so f_CloseApp relies on Quit and the
                    ' release alone.
                    m_tExistApp.oIE = CreateObject(C_APP_IE)
                End If

            ElseIf piAppKbn = E_APP.Other Then

            End If

        Catch ex As Exception
            ' Acrobat不可の場合はエラー表示しない
            If piAppKbn <> E_APP.Acrobat Then
                clsLib.ErrMsg("f_CreateApp() ", ex, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            End If

            ' A failure after CreateObject leaves the object cached, so a later call for that kind
            ' skips its setup.
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' 各種ｱﾌﾟﾘｹｰｼｮﾝの開放
    ''' </summary>
    Public Function f_CloseApp(Optional ByVal piAppKbn As E_APP = E_APP.All) As Boolean

        ' For each cached application that matches piAppKbn (All by default), this restores the
        ' saved settings, quits, releases and ends the recorded process. Errors while restoring or
        ' quitting are ignored, so the release and process cleanup still run.
        If (Not m_tExistApp.oWord Is Nothing) Then
            If piAppKbn = E_APP.All OrElse piAppKbn = E_APP.Word Then
                Try
                    ' 通常の起動時の状態に一部戻す
                    m_tExistApp.oWord.DisplayAlerts = m_t環境_WORD.DisplayAlerts
                    If CInt(m_t環境_WORD.aryVer(0)) >= 9 Then
                        m_tExistApp.oWord.FeatureInstall = m_t環境_WORD.FeatureInstall
                    End If
                    If CInt(m_t環境_WORD.aryVer(0)) >= 10 Then
                        m_tExistApp.oWord.AutomationSecurity = m_t環境_WORD.AutomationSecurity
                    End If

                    m_tExistApp.oWord.Quit(SaveChanges:=False)
                Catch
                Finally
                    ReleaseComObject(m_tExistApp.oWord) '# Wordはこれが無いと落ちる
                    m_tExistApp.oWord = Nothing
                End Try
                ' Runs after Quit. s_exitProcess does nothing if the process has already ended;
                ' otherwise it closes or kills it.
                s_exitProcess(m_tAppProcess.oWord)
            End If
        End If
        If (Not m_tExistApp.oExcel Is Nothing) Then
            If piAppKbn = E_APP.All OrElse piAppKbn = E_APP.Excel Then
                Try
                    ' 通常の起動時の状態に一部戻す
                    m_tExistApp.oExcel.DisplayAlerts = m_t環境_EXCEL.DisplayAlerts
                    If CInt(m_t環境_EXCEL.aryVer(0)) >= 9 Then
                        m_tExistApp.oExcel.FeatureInstall = m_t環境_EXCEL.FeatureInstall
                    End If
                    m_tExistApp.oExcel.EnableEvents = m_t環境_EXCEL.EnableEvents
                    If CInt(m_t環境_EXCEL.aryVer(0)) >= 10 Then
                        m_tExistApp.oExcel.AutomationSecurity = m_t環境_EXCEL.AutomationSecurity
                    End If

                    m_tExistApp.oExcel.Quit()
                Catch
                Finally
                    ReleaseComObject(m_tExistApp.oExcel)
                    m_tExistApp.oExcel = Nothing
                End Try
                s_exitProcess(m_tAppProcess.oExcel)
            End If
        End If
        If (Not m_tExistApp.oPowerPoint Is Nothing) Then
            If piAppKbn = E_APP.All OrElse piAppKbn = E_APP.PowerPoint Then
                Try
                    ' 通常の起動時の状態に一部戻す
                    If CInt(m_t環境_POWERPOINT.aryVer(0)) >= 9 Then
                        m_tExistApp.oPowerPoint.FeatureInstall = m_t環境_POWERPOINT.FeatureInstall
                    End If
                    If CInt(m_t環境_POWERPOINT.aryVer(0)) >= 10 Then
                        m_tExistApp.oPowerPoint.AutomationSecurity = m_t環境_POWERPOINT.AutomationSecurity
                        m_tExistApp.oPowerPoint.DisplayAlerts = m_t環境_POWERPOINT.DisplayAlerts
                    End If

                    m_tExistApp.oPowerPoint.Quit()
                Catch
                Finally
                    ReleaseComObject(m_tExistApp.oPowerPoint)
                    m_tExistApp.oPowerPoint = Nothing
                End Try
                s_exitProcess(m_tAppProcess.oPowerPoint)
            End If
        End If
        If (Not m_tExistApp.oVisio Is Nothing) Then
            If piAppKbn = E_APP.All OrElse piAppKbn = E_APP.Visio Then
                Try
                    ' 通常の起動時の状態に一部戻す
                    m_tExistApp.oVisio.EventsEnabled = m_t環境_VISIO.EventsEnabled
                    m_tExistApp.oVisio.Quit()
                Catch
                Finally
                    ReleaseComObject(m_tExistApp.oVisio)
                    m_tExistApp.oVisio = Nothing
                End Try
                s_exitProcess(m_tAppProcess.oVisio)
            End If
        End If
        If (Not m_tExistApp.oAcrobat Is Nothing) Then
            If piAppKbn = E_APP.All OrElse piAppKbn = E_APP.Acrobat Then
                ' This object gets no Quit call; release and the process cleanup are all that
                ' happen.
                ReleaseComObject(m_tExistApp.oAcrobat)
                m_tExistApp.oAcrobat = Nothing
                s_exitProcess(m_tAppProcess.oAcrobat)
            End If
        End If
        If (Not m_tExistApp.oIE Is Nothing) Then
            If piAppKbn = E_APP.All OrElse piAppKbn = E_APP.IE Then
                Try
                    m_tExistApp.oIE.Quit()
                Catch
                Finally
                    ReleaseComObject(m_tExistApp.oIE)
                    m_tExistApp.oIE = Nothing
                End Try
            End If
        End If

    End Function
    ''' <summary>
    ''' 利用可能拡張子の抽出
    ''' </summary>
    Public Shared Function f_GetExistApp() As Hashtable
        ' Builds the extension-to-ProgID map for installed applications by checking each ProgID's
        ' registration. For Office and Visio it also starts a temporary instance to read the
        ' version. Newer extensions are added when the version text compares as at least "12"
        ' ("10" for Visio) or when gbOfficeFlg is set. There is no Catch, so an error reaches the
        ' caller after the Finally.
        Dim tht As New Hashtable
        Dim pobjApp As Object = Nothing
        Dim tstrAPP As String

        Try
            '------ Word.Application -----------------------------
            tstrAPP = clsPrintCtl.C_APP_WORD
            If Not Type.GetTypeFromProgID(tstrAPP) Is Nothing Then
                tht.Add(".DOC", tstrAPP)
                pobjApp = CreateObject(tstrAPP)
                ' Version is compared as text, e.g. "16.0" >= "12" is True.
                If (pobjApp.Version >= "12") Or gbOfficeFlg Then
                    tht.Add(".DOCX", tstrAPP)
                    tht.Add(".DOCM", tstrAPP)
                End If
                ' Each temporary instance is quit and released before the next ProgID is tried.
                pobjApp.Quit(SaveChanges:=False)
                ReleaseComObject(pobjApp)
                pobjApp = Nothing
            End If

            '------ Excel.Application --------------------------------
            tstrAPP = clsPrintCtl.C_APP_EXCEL
            If Not Type.GetTypeFromProgID(tstrAPP) Is Nothing Then
                tht.Add(".XLS", tstrAPP)
                pobjApp = CreateObject(tstrAPP)
                If (pobjApp.Version >= "12") Or gbOfficeFlg Then
                    tht.Add(".XLSX", tstrAPP)
                    tht.Add(".XLSM", tstrAPP)
                    tht.Add(".XLSD", tstrAPP)
                End If
                pobjApp.Quit()          ' Excelはこれが無いとｼｬｯﾄﾀﾞｳﾝ中に処理遅延ありの
                ' 場合、終了時に保存ダイアログが出る
                ReleaseComObject(pobjApp)
                pobjApp = Nothing
            End If

            '------ PowerPoint.Application ---------------------------
            tstrAPP = clsPrintCtl.C_APP_POWERPOINT
            If Not Type.GetTypeFromProgID(tstrAPP) Is Nothing Then
                pobjApp = CreateObject(tstrAPP)
                tht.Add(".PPT", tstrAPP)
                If (pobjApp.Version >= "12") Or gbOfficeFlg Then
                    tht.Add(".PPTX", tstrAPP)
                    tht.Add(".PPTM", tstrAPP)
                End If
                pobjApp.Quit()
                ReleaseComObject(pobjApp)
                pobjApp = Nothing
            End If

            '------ Visio.InvisibleApp -------------------------------
            tstrAPP = clsPrintCtl.C_APP_VISIO
            If Not Type.GetTypeFromProgID(tstrAPP) Is Nothing Then
                tht.Add(".VSD", tstrAPP)
                pobjApp = CreateObject(tstrAPP)
                If pobjApp.Version >= "10" Then
                    tht.Add(".VDX", tstrAPP)
                End If
                pobjApp.Quit()
                ReleaseComObject(pobjApp)
                pobjApp = Nothing
            End If

            '------ AcroExch.AVDoc -----------------------------------
            tstrAPP = clsPrintCtl.C_APP_ACROBAT
            ' For the PDF object only registration is checked; no instance is started.
            If Not Type.GetTypeFromProgID(tstrAPP) Is Nothing Then
                tht.Add(".PDF", tstrAPP)
                ' ここではひとまずオブジェクト取得の確認だけ行う
            End If

            '------ InternetExplorer.Application ---------------------
            tstrAPP = clsPrintCtl.C_APP_IE
            If Not Type.GetTypeFromProgID(tstrAPP) Is Nothing Then
                ' Browser types are added from registration alone.
                tht.Add(".HTM", tstrAPP)
                tht.Add(".HTML", tstrAPP)
                tht.Add(".XML", tstrAPP)
            End If

        Finally
            ' Releases the instance left over if an error interrupted one of the blocks above;
            ' after the normal flow it is already Nothing.
            ReleaseComObject(pobjApp)
            pobjApp = Nothing
            GC.Collect()
        End Try

        Return tht

    End Function
    ''' <summary>
    ''' 印刷確認ﾀﾞｲｱﾛｸﾞボックス
    ''' </summary>
    Private Function f_印刷確認(ByVal pstrFileName As String, _
                               ByRef piPrintCont As Integer, _
                               Optional ByVal piPageCont As Integer = 0, _
                               Optional ByRef piPageStart As Integer = 0, _
                               Optional ByRef piPageEnd As Integer = 0, _
                               Optional ByRef pslstList As SortedList = Nothing, _
                               Optional ByRef ps選択区分 As String = "ページ", _
                               Optional ByRef ps選択ページ区分 As String = "全て") As DialogResult

        ' Shows the per-document confirmation form and writes the user's copies, page range and
        ' selection choices back through the ByRef arguments. Only an OK result updates them; any
        ' other result is returned as is. Requires pobjPrintForm to exist, since the Finally
        ' refreshes it.
        Dim PrintDialog1 As DialogResult = DialogResult.Abort

        ' 次の文書に印刷ページを引き継ぐ
        If pb次の文書に印刷ページを引き継ぐ Then
            ' And binds tighter than Or, so carry-over is dropped when either carried page is
            ' below piPageStart or, with a known end (piPageEnd > 0), above piPageEnd. Example,
            ' pages 1 to 9: a carried 3-12 is dropped because 12 > 9, while a carried 3-5 opens
            ' the dialog at 3-5. Without page information only the lower bound is checked.
            If pint開始ページ < piPageStart Or _
                pint開始ページ > piPageEnd And piPageEnd > 0 Or _
                (pint終了ページ < piPageStart Or _
                pint終了ページ > piPageEnd And piPageEnd > 0) Then

                pb次の文書に印刷ページを引き継ぐ = False
            Else
                piPageStart = pint開始ページ
                piPageEnd = pint終了ページ
            End If
        End If

        Try
            Dim objFrm As New frm印刷確認
            With objFrm
                .upFileName = pstrFileName

                ' Zero copies shows 1, a zero start shows 1, and a zero end shows the total page
                ' count.
                If piPrintCont = 0 Then
                    .up印刷部数 = 1
                Else
                    .up印刷部数 = piPrintCont
                End If

                If piPageStart = 0 Then
                    .up開始ページ = 1
                Else
                    .up開始ページ = piPageStart
                End If

                If piPageEnd = 0 Then
                    .up終了ページ = piPageCont
                Else
                    .up終了ページ = piPageEnd
                End If

                .up総ページ数 = piPageCont
                .up次の文書から確認しない = False
                .up拡張子 = Path.GetExtension(pstrFileName).ToUpper

                ' The sorted list is passed ByRef and may come back changed. The callers then
                ' print only the names left in it.
                PrintDialog1 = .umOpenDialog(pslstList)

                Select Case PrintDialog1
                    Case System.Windows.Forms.DialogResult.OK
                        ' Ticking the don't-ask box turns the dialog off for every later document
                        ' handled by this instance.
                        m_b文書毎の確認ダイアログ表示 = Not .up次の文書から確認しない
                        piPrintCont = .up印刷部数
                        piPageStart = .up開始ページ
                        piPageEnd = .up終了ページ
                        ps選択区分 = .up選択区分
                        ps選択ページ区分 = .up選択ページ区分

                        ' The carry-over choice and its range go into the shared globals read by
                        ' the silent paths and by the validation at the top of this method.
                        pb次の文書に印刷ページを引き継ぐ = .up次の文書に印刷ページを引き継ぐ

                        If pb次の文書に印刷ページを引き継ぐ Then
                            pint開始ページ = .up開始ページ
                            pint終了ページ = .up終了ページ
                        End If
                    Case Else
                        Return PrintDialog1
                End Select
            End With
        Catch ex As Exception
            ' Errors become Abort, which callers treat as a stop and return False.
            PrintDialog1 = DialogResult.Abort

        Finally
            pobjPrintForm.Refresh()
        End Try

        Return PrintDialog1
    End Function

    '###############################################################
    ' 処理名 ： Excel 1シートのページ数計測
    '   返り値  : ページ数
    '   引数    : ws As Worksheet： Excelシートオブジェクト
    '###############################################################
    ''' <summary>
    ''' Excel 1シートのページ数計測
    ''' </summary>
    Public Function f_getEXCELPrintPage(ByVal poSheet As Object) As Integer

        ' Selecting the sheet makes it active, so the Excel 4 macro, which reports on the active
        ' sheet, returns that sheet's page count. Needs the shared Excel instance, and leaves the
        ' selected sheet active.
        poSheet.Select()
        f_getEXCELPrintPage = m_tExistApp.oExcel.ExecuteExcel4Macro("GET.DOCUMENT(50)")

    End Function

    '###############################################################
    ' 処理名 ： 拡張子は利用可能拡張子か？
    '   返り値  : True = Yes、 False
    '   引数    : pstrExt As String：チェック拡張子
    '###############################################################
    ''' <summary>
    ''' 拡張子は利用可能拡張子か？
    ''' </summary>
    Friend Shared Function f_chkExtFilter(ByVal pstrExt As String, _
                                          ByVal pstrFilterExt As String) As Boolean

        ' True when the filter is blank or lists the extension. Entries are comma-separated,
        ' written without a dot and upper-cased before comparison, and the extension must already
        ' be upper case. Example: filter "doc,XLS" accepts .DOC and .XLS and rejects .PDF. Entries
        ' are not trimmed one by one, so "DOC, XLS" does not match .XLS.
        Dim Str As String
        Dim tsti As Integer
        Dim tstrarySrc() As String

        f_chkExtFilter = False
        Str = pstrFilterExt.ToUpper.Trim
        If Str.Length > 0 Then
            tstrarySrc = Str.Split(CChar(","))
            For tsti = 0 To tstrarySrc.Length - 1
                If pstrExt.Equals("." & tstrarySrc(tsti).ToUpper) Then
                    f_chkExtFilter = True
                End If
            Next
        Else
            f_chkExtFilter = True
        End If

    End Function
    ''' <summary>
    ''' 指定拡張子に該当するアプリケーション名を取得する
    ''' </summary>
    Friend Shared Function f_getAPName(ByVal pstrFileName As String) As String
        ' Returns the full path of the program associated with the file, cut at the first null
        ' character. Throws if the buffer holds no null character.
        Const wk_size = 260
        Dim Str1 As String
        Dim retVal As Integer

        Str1 = Space(wk_size)   ' APName 
        retVal = FindExecutable(pstrFileName, Nothing, Str1)
        ' 戻りはアプリケーション名
        Str1 = Left(Str1, InStr(Str1, vbNullChar) - 1)
        f_getAPName = Str1

    End Function

    ''' <summary>
    ''' Returns the most recently started process with the given image name, or Nothing if there is
    ''' none. An error, for example an unreadable StartTime, ends the scan and returns the best
    ''' match found so far.
    ''' </summary>
    Private Function f_getProcess(ByVal psName As String) As Process
        Dim processes() As Process = Nothing
        Dim dateStart As DateTime
        Dim proProcess As Process = Nothing
        Dim dateStartTemp As DateTime
        Dim objProcess As Process
        Dim ints As Integer

        ' The baseline date is older than any real start time, so the first readable process is
        ' always taken.
        dateStart = CDate("1900/01/01")
        Try
            processes = Process.GetProcessesByName(psName)
            For ints = 0 To processes.GetUpperBound(0)
                objProcess = processes(ints)
                dateStartTemp = objProcess.StartTime
                If Date.Compare(dateStartTemp, dateStart) > 0 Then
                    dateStart = dateStartTemp
                    proProcess = objProcess
                End If
            Next
        Catch ex As Exception

        End Try

        Return proProcess
    End Function

    ''' <summary>
    ''' 各ｱﾌﾟﾘｹｰｼｮﾝﾌﾟﾛｾｽのｸﾘｱを行うsub()
    ''' </summary>
    Private Sub s_exitProcess(ByVal pobjProcess As Process)
        ' Ends a leftover application process. A responding process gets CloseMainWindow and up to
        ' 3 s to exit before Kill; a non-responding one is killed at once. Each Kill is followed
        ' by a 1 s pause. All errors are ignored, such as a process that exits between checks.
        If pobjProcess Is Nothing Then
            Exit Sub
        End If
        Try
            Dim WaitTime As Date
            GC.Collect()
            With pobjProcess
                ' 活きているプロセスの場合
                If Not .HasExited Then
                    System.Windows.Forms.Application.DoEvents()
                    System.Threading.Thread.Sleep(100)
                    If .Responding Then     'チェック通信をして生死確認
                        .CloseMainWindow()
                        WaitTime = System.DateTime.Now.AddMilliseconds(3000)
                        ' Busy-polls without sleeping until the process exits or the 3 s deadline
                        ' passes.
                        Do While (True)
                            ' 一定時間後強制終了
                            If .HasExited Then
                                Exit Do
                            End If
                            If (Date.Compare(System.DateTime.Now, WaitTime) > 0) Then
                                .Kill()
                                System.Threading.Thread.Sleep(1000)
                                Exit Do
                            End If
                        Loop
                    Else
                        .Kill()
                        ' 無応答プロセスには強制終了を行う
                        System.Threading.Thread.Sleep(1000)
                    End If
                End If
            End With

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' 確実なオブジェクト開放
    ''' </summary>
    Friend Shared Sub ReleaseComObject(ByVal pobj As Object)
        If Not pobj Is Nothing Then
            ' Marshal.ReleaseComObject throws for objects that are not COM wrappers, so only
            ' automation objects should be passed in.
            Runtime.InteropServices.Marshal.ReleaseComObject(pobj)
        End If
    End Sub

    ''' <summary>
    ''' Prepares helpers before a batch prints. For PDFs without the AcroExch object, it records the
    ''' associated reader path and version in gstrPDF_AppName and giPDF_AppVer, which
    ''' f_PrintOut_Other_PDF and f_FilePrint read, and may start the reader. For HTML or XML files
    ''' it starts and quits one browser instance.
    ''' </summary>
    Friend Sub AppPrevExec(ByVal paryFile As ArrayList)
        Dim oo As Object
        Dim pfile As String = Nothing
        Dim exAD As Boolean = False
        Dim exPDF As Boolean = False
        Dim FindPDF As Boolean = False
        Dim strFileName As String

        For Each strFileName In paryFile
            If IO.Path.GetExtension(strFileName).ToUpper = ".PDF" Then
                ' Once the PDF object is known to exist, later PDFs are not checked. Without it,
                ' every PDF overwrites pfile, so the last PDF in the list is the one looked up.
                If Not exPDF Then
                    If ghtAppExist.ContainsValue(C_APP_ACROBAT) Then
                        exPDF = True
                    Else
                        pfile = strFileName
                        FindPDF = True
                    End If
                End If
            ElseIf IO.Path.GetExtension(strFileName).ToUpper = ".HTM" Then
                exAD = True
            ElseIf IO.Path.GetExtension(strFileName).ToUpper = ".HTML" Then
                exAD = True
            ElseIf IO.Path.GetExtension(strFileName).ToUpper = ".XML" Then
                exAD = True
            End If
            ' The scan stops early only when both a browser type and a PDF with the automation
            ' object have been seen.
            If exAD And exPDF Then
                Exit For
            End If
        Next

        Dim strFindApp As String = Nothing
        Dim tiretVal As Integer
        Dim objversionInfo As FileVersionInfo
        Dim pobjProcess As Process                                          ' Process関連
        Dim objProcesses() As Process
        Dim strSpecialFolder As String                                      ' Special Folder

        '------- PDFが起動受付可能になるまで待ち
        If FindPDF = True Then
            ' 260-character buffer for the association lookup, as in the other FindExecutable
            ' calls.
            strFindApp = Space(260)
            tiretVal = FindExecutable(pfile, Nothing, strFindApp)
            ' 戻りはアプリケーション名
            strFindApp = Left(strFindApp, InStr(strFindApp, vbNullChar) - 1)
            ' Recorded even when the lookup fails; the version is read only after a successful
            ' one.
            gstrPDF_AppName = strFindApp

            ' The version is read and a reader is started only after a successful lookup; the
            ' reader only for major versions below 10, and only when none is running. It is given
            ' input idle plus 5 s.
            If tiretVal > 31 Then
                ' Major part of the reader's file version, e.g. 11 for a file version of 11.0.x.
                objversionInfo = FileVersionInfo.GetVersionInfo(gstrPDF_AppName)
                giPDF_AppVer = objversionInfo.FileMajorPart
                If giPDF_AppVer < 10 Then
                    pobjProcess = New Process
                    objProcesses = Diagnostics.Process.GetProcessesByName(IO.Path.GetFileNameWithoutExtension(strFindApp))
                    If objProcesses.Length = 0 Then
                        strSpecialFolder = Environment.GetFolderPath(Environment.SpecialFolder.Personal)       ' Special Folder取得
                        With pobjProcess
                            .StartInfo.FileName = strFindApp
                            If giPDF_AppVer >= 10 Then
                                .StartInfo.Arguments = "/n /s /o /h"
                            Else
                                .StartInfo.Arguments = "/n /h"          ' /n オプションはリエントラント不可（DDE不可）
                            End If
                            .StartInfo.CreateNoWindow = True
                            .StartInfo.WindowStyle = ProcessWindowStyle.Minimized
                            .Start()                                                            ' Adobe Acrobat起動処理
                            .WaitForInputIdle()                                                 ' ソフトの待機
                        End With
                        System.Threading.Thread.Sleep(5000)
                    End If
                End If
            End If
        End If

        ' IE 起動
        If exAD = True Then
            Try

                ' The instance is held only in the local oo and is not stored in m_tExistApp, so
                ' it is quit and released here; errors are ignored.
                oo = CreateObject(C_APP_IE)
                System.Threading.Thread.Sleep(1000)
                oo.Quit()
                ReleaseComObject(oo)
            Catch ex As Exception

            End Try
        End If

    End Sub

    ' ----------------------------------------------------------------------
    ' HResult を取得する関数
    Public Function getHResult(ByVal e As System.Exception) As Integer
        ' Reads the exception's HResult by reflection, including non-public members, so the print
        ' routines can compare it with fixed values and pick the short could-not-open message.
        Dim pi As System.Reflection.PropertyInfo = e.GetType().GetProperty("HResult", _
        Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
        Dim hr As Object = pi.GetValue(e, New Object() {})
        ' Parsing goes through the text form of the boxed value, so negative HRESULTs come back as
        ' negative Integers.
        Return Integer.Parse(hr)
    End Function

    ''' <summary>印刷ｱﾌﾟﾘｹｰｼｮﾝ管理構造体</summary>
    Structure T_App
        ''' <summary>
        ''' Filled lazily by f_CreateApp and cleared by f_CloseApp; Nothing means that application
        ''' is not running for this instance.
        ''' </summary>
        Dim oWord As Object
        Dim oExcel As Object
        Dim oPowerPoint As Object
        Dim oVisio As Object
        Dim oAcrobat As Object
        Dim oIE As Object
    End Structure

    ''' <summary>印刷ｱﾌﾟﾘｹｰｼｮﾝのProcessを格納管理</summary>
    Structure T_AppProcess
        ''' <summary>
        ''' Recorded by f_CreateApp through f_getProcess; no process is recorded for the browser.
        ''' </summary>
        Dim oWord As Process
        Dim oExcel As Process
        Dim oPowerPoint As Process
        Dim oVisio As Process
        Dim oAcrobat As Process
        Dim oIE As Process
    End Structure

    Private Structure T_環境_WORD
        ''' <summary>
        ''' Version parts from the Version text. Index 0 is the major version that f_CreateApp and
        ''' f_CloseApp compare with 9 and 10.
        ''' </summary>
        Friend aryVer() As String
        Friend DisplayAlerts As Boolean
        Friend FeatureInstall As Integer
        Friend AutomationSecurity As Integer
    End Structure

    Private Structure T_環境_EXCEL
        Friend aryVer() As String
        Friend DisplayAlerts As Boolean
        Friend FeatureInstall As Integer
        Friend EnableEvents As Boolean
        Friend AutomationSecurity As Integer
    End Structure

    Private Structure T_環境_POWERPOINT
        Friend aryVer() As String
        ''' <summary>
        ''' An Integer rather than a Boolean, because f_CreateApp stores PowerPoint's setting as a
        ''' number and sets it to 1.
        ''' </summary>
        Friend DisplayAlerts As Integer
        Friend FeatureInstall As Integer
        Friend AutomationSecurity As Integer
    End Structure

    Private Structure T_環境_VISIO
        Friend aryVer() As String
        Friend EventsEnabled As Boolean
    End Structure

    Private Structure T_環境_ACROBAT
        Friend aryVer() As String
    End Structure

End Class
