Imports System.IO
Imports System.Text

''' <summary>
''' 共通ライブラリ：メッセージ、ログ、INIファイル、プリンタ、シェル操作
''' </summary>
Public Class clsLib

    ''' <summary>ログレベル</summary>
    Public Enum E_LOGLEVEL As Integer
        ''' <summary>
        ''' The member names, not the numbers, end up in the log, since logWrite writes
        ''' piLevel.ToString between brackets, for example "[Warning]".
        ''' </summary>
        Info = 0
        Warning = 1
        [Error] = 2
    End Enum

#Region "API宣言"
    <System.Runtime.InteropServices.DllImport("winspool.drv", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)>
    Private Shared Function OpenPrinter(ByVal pPrinterName As String, ByRef hPrinter As IntPtr, ByVal pDefault As IntPtr) As Boolean
    End Function
    <System.Runtime.InteropServices.DllImport("winspool.drv", SetLastError:=True)>
    Private Shared Function PrinterProperties(ByVal hWnd As IntPtr, ByVal hPrinter As IntPtr) As Boolean
    End Function
    <System.Runtime.InteropServices.DllImport("winspool.drv", SetLastError:=True)>
    Private Shared Function ClosePrinter(ByVal hPrinter As IntPtr) As Boolean
    End Function
    <System.Runtime.InteropServices.DllImport("shell32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Auto)>
    Private Shared Function SHObjectProperties(ByVal hWnd As IntPtr, ByVal shopObjectType As Integer, ByVal pszObjectName As String, ByVal pszPropertyPage As String) As Boolean
    End Function
    Private Const SHOP_FILEPATH As Integer = 2
#End Region

#Region "メッセージ"
    ''' <summary>
    ''' Shows the message box titled with the program's title and returns the answer. During a /p
    ''' print with /NoMsg no box shows: the text goes to the log and pAnswer is returned, so the
    ''' batch goes on. Errors always go to the error log.
    ''' </summary>
    Private Shared Function f_MsgBox(ByVal pstrMsg As String, ByVal myStyle As MsgBoxStyle, _
                                     ByVal piLevel As E_LOGLEVEL, ByVal pAnswer As MsgBoxResult) As MsgBoxResult
        ' In no-message mode the text is logged at its own level, so Info and Warning texts reach
        ' the log only when the print-log switch is YES.
        If pobjCmd.IsParmNoMsg() Then
            logWrite(pstrMsg, piLevel)
            Return pAnswer
        End If
        ' When a box is shown, only errors are also logged; warnings and questions the user
        ' answers leave nothing in the log.
        If piLevel = E_LOGLEVEL.Error Then
            logWrite(pstrMsg, piLevel)
        End If
        Return MsgBox(pstrMsg, myStyle, C_AppTitle)
    End Function

    ''' <summary>エラーメッセージ（ThisFrmは呼び出し元フォーム）</summary>
    Public Shared Function ErrMsg(ByVal pstrMsg As String, _
                                  Optional ByVal myStyle As MsgBoxStyle = MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, _
                                  Optional ByVal ThisFrm As Form = Nothing) As MsgBoxResult
        ' Ok is the answer reported when no box is shown, the same value the default OK-only box
        ' returns.
        Return f_MsgBox(pstrMsg, myStyle, E_LOGLEVEL.Error, MsgBoxResult.Ok)
    End Function

    ''' <summary>例外のエラーメッセージ（処理名と例外の内容）</summary>
    Public Shared Function ErrMsg(ByVal conProcName As String, ByVal ex As Exception, _
                                  Optional ByVal myStyle As MsgBoxStyle = MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, _
                                  Optional ByVal ThisFrm As Form = Nothing) As MsgBoxResult
        ' The process name is the first line and the exception's Message the second: conProcName
        ' "Print" with the message "Access denied" shows those two lines, with no stack trace or
        ' inner exception.
        Return ErrMsg(conProcName & vbCrLf & ex.Message, myStyle, ThisFrm)
    End Function

    ''' <summary>警告メッセージ</summary>
    Public Shared Function Warning(ByVal pstrMsg As String, ByVal myStyle As MsgBoxStyle, ByVal ThisFrm As Form) As MsgBoxResult
        Return f_MsgBox(pstrMsg, myStyle, E_LOGLEVEL.Warning, MsgBoxResult.Ok)
    End Function

    ''' <summary>はい／いいえの確認メッセージ</summary>
    Public Shared Function MsgYesNo(ByVal pstrMsg As String, ByVal myStyle As MsgBoxStyle, ByVal ThisFrm As Form) As MsgBoxResult
        ' Yes is the assumed answer in no-message mode, so a yes/no question asked during a batch
        ' print goes ahead as if confirmed.
        Return f_MsgBox(pstrMsg, myStyle, E_LOGLEVEL.Info, MsgBoxResult.Yes)
    End Function

    ''' <summary>OK／キャンセルの確認メッセージ</summary>
    Public Shared Function MsgOkCancel(ByVal pstrMsg As String, ByVal myStyle As MsgBoxStyle, ByVal ThisFrm As Form) As MsgBoxResult
        ' Likewise Ok, not Cancel, is assumed in no-message mode, so the confirmed action
        ' proceeds.
        Return f_MsgBox(pstrMsg, myStyle, E_LOGLEVEL.Info, MsgBoxResult.Ok)
    End Function

    ''' <summary>情報メッセージ</summary>
    Public Shared Function Infomation(ByVal pstrMsg As String, ByVal myStyle As MsgBoxStyle, ByVal ThisFrm As Form) As MsgBoxResult
        Return f_MsgBox(pstrMsg, myStyle, E_LOGLEVEL.Info, MsgBoxResult.Ok)
    End Function
#End Region

#Region "ログ"
    ''' <summary>
    ''' Appends a dated line to gsLogFile when it is set and the INI [LOG] switch of the level is
    ''' YES (出力有無_印刷ログ for Info and Warning, 出力有無_エラーログ for Error).
    ''' </summary>
    Public Shared Sub logWrite(ByVal pstrMsg As String, ByVal piLevel As E_LOGLEVEL)
        If gsLogFile = "" Then
            Exit Sub
        End If
        Dim objIni As New clsINI
        Dim strSwitch As String = objIni.Log.up出力有無_印刷ログ
        If piLevel = E_LOGLEVEL.Error Then
            strSwitch = objIni.Log.up出力有無_エラーログ
        End If
        ' The test is case-sensitive, so only the exact text YES, as the clsINI property returns
        ' it, turns the log on.
        If strSwitch <> "YES" Then
            Exit Sub
        End If
        Try
            ' A message with line breaks, such as ErrMsg builds, continues on lines without a
            ' timestamp; AppendAllText creates a missing file but not a missing folder, and that
            ' failure is swallowed below.
            File.AppendAllText(gsLogFile, Now.ToString("yyyy/MM/dd HH:mm:ss") & " [" & piLevel.ToString & "] " & pstrMsg & vbCrLf, _
                               Encoding.GetEncoding("Shift_JIS"))
        Catch ex As Exception
            ' A log that can't be written doesn't stop printing.
        End Try
    End Sub
#End Region

#Region "INIファイル"
    ''' <summary>INIファイルの値を取得する。ファイル、セクション、キーがなければ""</summary>
    Public Shared Function GetIni(ByVal lpSection As String, ByVal lpEntry As String, ByVal pstrIniFileName As String) As String
        Dim aryLines As List(Of String) = f_ReadIni(pstrIniFileName)
        Dim intLine As Integer = f_FindIni(aryLines, lpSection, lpEntry, Nothing)
        If intLine < 0 Then
            Return ""
        End If
        ' The value is all the text after the first '=', trimmed: for the line "Printer = A=B "
        ' the result is "A=B".
        Return aryLines(intLine).Substring(aryLines(intLine).IndexOf("="c) + 1).Trim
    End Function

    ''' <summary>INIファイルに値を書き込む。他の行はそのまま残す</summary>
    Public Shared Sub WriteIni(ByVal psSection As String, ByVal lpEntry As String, ByVal psMsg As String, ByVal pstrIniFileName As String)
        Dim aryLines As List(Of String) = f_ReadIni(pstrIniFileName)
        Dim intEnd As Integer
        Dim intLine As Integer = f_FindIni(aryLines, psSection, lpEntry, intEnd)
        If intLine >= 0 Then
            ' An existing key is overwritten in place as lpEntry=psMsg, with no spaces around '='
            ' and the key spelled as lpEntry gives it, whatever its case in the file.
            aryLines(intLine) = lpEntry & "=" & psMsg
        ElseIf intEnd >= 0 Then
            ' For the lines [A], x=1, a blank line and [B], intEnd is 2, so the new key lands
            ' before the blank line and the spacing before [B] is kept.
            aryLines.Insert(intEnd, lpEntry & "=" & psMsg)
        Else
            ' A missing section is added with its key at the end of the file; for a missing file
            ' the result is just these two lines.
            aryLines.Add("[" & psSection & "]")
            aryLines.Add(lpEntry & "=" & psMsg)
        End If
        ' The whole list is written back in Shift_JIS, which matches f_ReadIni, and WriteAllLines
        ' ends every line, the last one included, with a line break.
        File.WriteAllLines(pstrIniFileName, aryLines, Encoding.GetEncoding("Shift_JIS"))
    End Sub

    Private Shared Function f_ReadIni(ByVal pstrIniFileName As String) As List(Of String)
        If Not File.Exists(pstrIniFileName) Then
            Return New List(Of String)
        End If
        Return New List(Of String)(File.ReadAllLines(pstrIniFileName, Encoding.GetEncoding("Shift_JIS")))
    End Function

    ''' <summary>
    ''' Returns the line index of the key in the section, or -1. piEnd is the index after the
    ''' section's last non-blank line, or -1 when the section is missing. Names ignore case.
    ''' </summary>
    Private Shared Function f_FindIni(ByVal paryLines As List(Of String), ByVal psSection As String, _
                                      ByVal psEntry As String, ByRef piEnd As Integer) As Integer
        Dim blnSection As Boolean = False
        piEnd = -1
        For i As Integer = 0 To paryLines.Count - 1
            Dim strLine As String = paryLines(i).Trim
            If strLine.StartsWith("[") Then
                ' The first header after the wanted section ends the search, so a later header
                ' with the same name is never looked at.
                If blnSection Then
                    Exit For
                End If
                ' Trim removes every '[' and ']' at both ends, so "[[Log]]" also matches Log, and
                ' the name is compared without regard to case.
                blnSection = String.Equals(strLine.Trim("["c, "]"c), psSection, StringComparison.OrdinalIgnoreCase)
                If blnSection Then
                    ' Pointing just past the header lets an empty section receive its first key
                    ' directly under it.
                    piEnd = i + 1
                End If
            ElseIf blnSection AndAlso strLine <> "" Then
                piEnd = i + 1
                Dim intPos As Integer = strLine.IndexOf("="c)
                ' intPos > 0 skips lines with no '=' or with '=' in first place; the key is
                ' trimmed and compared ignoring case, so "  printer = X" matches PRINTER.
                If intPos > 0 AndAlso String.Equals(strLine.Substring(0, intPos).Trim, psEntry, StringComparison.OrdinalIgnoreCase) Then
                    Return i
                End If
            End If
        Next
        Return -1
    End Function
#End Region

#Region "プリンタ"
    ''' <summary>通常使うプリンタに設定する</summary>
    Public Shared Sub SetDefPrint(ByVal pstrPrinterName As String)
        ' The object is late-bound, so SetDefaultPrinter is resolved at run time, and any error it
        ' raises is not caught here but reaches the caller.
        Dim objNetwork As Object = CreateObject("WScript.Network")
        objNetwork.SetDefaultPrinter(pstrPrinterName)
    End Sub

    ''' <summary>プリンタのプロパティを表示する</summary>
    Public Shared Sub openPrinterProperty(ByVal hWnd As IntPtr, ByVal pstrPrinterName As String)
        Dim hPrinter As IntPtr = IntPtr.Zero
        ' If the printer can't be opened, nothing is shown and no error is raised;
        ' PrinterProperties returns when its dialog closes, and only then is the handle closed.
        If OpenPrinter(pstrPrinterName, hPrinter, IntPtr.Zero) Then
            PrinterProperties(hWnd, hPrinter)
            ClosePrinter(hPrinter)
        End If
    End Sub
#End Region

#Region "ファイル・シェル"
    ''' <summary>文書リストの行をパスにする（前後の空白と囲みの「"」を除く）</summary>
    Public Shared Function changeFileName(ByVal pstrLine As String) As String
        Dim strName As String = pstrLine.Trim
        ' The length test keeps a lone '"' out of Substring, since it both starts and ends with a
        ' quote; one enclosing pair is removed, so ' "C:\a b.pdf" ' becomes C:\a b.pdf.
        If strName.Length >= 2 AndAlso strName.StartsWith("""") AndAlso strName.EndsWith("""") Then
            strName = strName.Substring(1, strName.Length - 2)
        End If
        Return strName
    End Function

    ''' <summary>ファイル名配列のソート</summary>
    Public Shared Function ArraySort(ByVal paryFiles() As String) As String()
        ' The array is sorted in place and that same array is returned, so the caller's array is
        ' reordered too; the default comparer follows the current culture, putting "file10" before
        ' "file2".
        Array.Sort(paryFiles)
        Return paryFiles
    End Function

    ''' <summary>ファイルのプロパティを表示する</summary>
    Public Shared Sub openファイルプロパティ(ByVal pstrFileName As String)
        SHObjectProperties(IntPtr.Zero, SHOP_FILEPATH, pstrFileName, Nothing)
    End Sub

    ''' <summary>エクスプローラでフォルダを開く</summary>
    Public Shared Sub f_OpenExplorer(ByVal pstrFolder As String)
        ' The quotes keep a folder path that contains spaces as one argument to explorer.exe.
        Process.Start("explorer.exe", """" & pstrFolder & """")
    End Sub

    ''' <summary>指定のアプリケーションでファイルを開く</summary>
    Public Shared Sub f_OpenFileByApp(ByVal pstrApp As String, ByVal pstrFileName As String)
        Process.Start(pstrApp, """" & pstrFileName & """")
    End Sub
#End Region

End Class
