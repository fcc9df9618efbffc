' Keeps a list of document paths that the user builds through the file dialog, drag and drop,
' command-line arguments or saved list files, and prints all or part of it in one run. Every path
' enters through f_FileAddStart, which shows a progress window and passes each entry to f_FileAdd;
' f_FileAdd walks directories recursively, and f_FileAdd2 applies the duplicate, extension and
' printability checks before appending to lstFile. m_intMouseIndex holds the "current" item that
' open, print, move and draw operations act on, and the mouse, keyboard and selection handlers all
' write to it. Button and menu handlers call s_ButtonEnabledSet(True) first and
' s_ButtonEnabledSet(False) last, and most menu items forward to EV_Button_Click. s_一括印刷 switches
' the default printer to the combo choice, loops over copies and files through clsPrintCtl, and
' restores the printer and form state in its Finally block.
Imports System.Threading.Thread
Imports System.IO
Imports System.IO.Path
Imports System.Drawing.Color

''' <summary>
''' 文書連続印刷フォーム
''' </summary>
''' <remarks></remarks>
Public Class frmDocPrint

    ''' <summary>
    ''' Every event is wired by hand below. All buttons share EV_Button_Click and all menu items
    ''' share EV_MENU_Click, which dispatch on sender, so a new control needs both an AddHandler
    ''' line here and a matching branch in the shared handler.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化処理を追加します。
        AddHandler Me.Load, AddressOf EV_Form_Load
        ' Closing writes the list to the same file that Form_Load restores from, so the list
        ' survives restarts when the setting is SAVE.
        AddHandler Me.Closing, AddressOf EV_Form_Closing
        AddHandler btn文書追加.Click, AddressOf EV_Button_Click
        AddHandler btn文書を開く.Click, AddressOf EV_Button_Click
        AddHandler btn文書リストを開く.Click, AddressOf EV_Button_Click
        AddHandler btn文書リストを保存.Click, AddressOf EV_Button_Click
        AddHandler btn上へ.Click, AddressOf EV_Button_Click
        AddHandler btn下へ.Click, AddressOf EV_Button_Click
        AddHandler btnソート.Click, AddressOf EV_Button_Click
        AddHandler btn全選択.Click, AddressOf EV_Button_Click
        AddHandler btn全解除.Click, AddressOf EV_Button_Click
        AddHandler btn選択文書削除.Click, AddressOf EV_Button_Click
        AddHandler btnクリア.Click, AddressOf EV_Button_Click
        AddHandler btn一括印刷.Click, AddressOf EV_Button_Click
        AddHandler btn閉じる.Click, AddressOf EV_Button_Click
        AddHandler btnExplorer.Click, AddressOf EV_Button_Click
        AddHandler btnプリンタ設定.Click, AddressOf EV_Button_Click
        AddHandler mnu文書追加.Click, AddressOf EV_MENU_Click
        AddHandler mnu文書を開く.Click, AddressOf EV_MENU_Click
        AddHandler mnuExplorer.Click, AddressOf EV_MENU_Click
        AddHandler mnu全選択.Click, AddressOf EV_MENU_Click
        AddHandler mnu全解除.Click, AddressOf EV_MENU_Click
        AddHandler mnu選択文書削除.Click, AddressOf EV_MENU_Click
        AddHandler mnuクリア.Click, AddressOf EV_MENU_Click
        AddHandler mnu一括印刷.Click, AddressOf EV_MENU_Click
        AddHandler mnu印刷.Click, AddressOf EV_MENU_Click
        AddHandler mnu閉じる.Click, AddressOf EV_MENU_Click
        AddHandler mnu環境設定.Click, AddressOf EV_MENU_Click
        AddHandler mnuコマンドライン.Click, AddressOf EV_MENU_Click
        AddHandler mnuﾊﾞｰｼﾞｮﾝ情報.Click, AddressOf EV_MENU_Click
        AddHandler smnu一括印刷.Click, AddressOf EV_MENU_Click
        AddHandler smnu印刷.Click, AddressOf EV_MENU_Click
        AddHandler smnu開く.Click, AddressOf EV_MENU_Click
        AddHandler smnu全選択.Click, AddressOf EV_MENU_Click
        AddHandler smnu全解除.Click, AddressOf EV_MENU_Click
        AddHandler smnuクリア.Click, AddressOf EV_MENU_Click
        AddHandler smnu追加.Click, AddressOf EV_MENU_Click
        AddHandler smnu削除.Click, AddressOf EV_MENU_Click
        AddHandler smnu１つ削除.Click, AddressOf EV_MENU_Click
        AddHandler smnuExplorerByPath.Click, AddressOf EV_MENU_Click
        AddHandler smnuExplorer.Click, AddressOf EV_MENU_Click
        AddHandler smnu選択開く.Click, AddressOf EV_MENU_Click
        AddHandler smnuプロパティ.Click, AddressOf EV_MENU_Click
        AddHandler smnuClipこのファイル.Click, AddressOf EV_MENU_Click
        AddHandler smnuClip選択ファイル.Click, AddressOf EV_MENU_Click
        AddHandler smnuClip全てのファイル.Click, AddressOf EV_MENU_Click
        AddHandler lstFile.DragEnter, AddressOf EV_lstFile_DragEnter
        AddHandler lstFile.DragDrop, AddressOf EV_lstFile_DragDrop
        AddHandler lstFile.DoubleClick, AddressOf EV_lstFile_DoubleClick
        AddHandler lstFile.MouseDown, AddressOf EV_lstFile_MouseDown
        AddHandler lstFile.MouseMove, AddressOf EV_lstFile_MouseMove
        AddHandler lstFile.DrawItem, AddressOf EV_lstFile_DrawItem
        AddHandler lstFile.KeyUp, AddressOf EV_lstFile_KeyUp
        AddHandler lstFile.KeyDown, AddressOf EV_lstFile_KeyDown
        AddHandler txt印刷部数.KeyPress, AddressOf EV_txt印刷部数_KeyPress

    End Sub

#Region " 変数定義 "

    ''' <summary>
    ''' INI情報読取りクラス
    ''' </summary>
    Private m_objIni As New clsINI

    ''' <summary>印刷先プリンタスレッド</summary>
    Dim m_objThread As Threading.Thread

    ''' <summary>マウスが指すリストインデックス</summary>
    Private m_intMouseIndex As Integer

    ''' <summary>処理状態フラグ</summary>
    ''' <remarks>Form_Load中で、ファイル及び、Dragしていないときは、True。</remarks>
    Private m_load As Boolean

    ''' <summary>マウスカーソル指示位置</summary>
    Private m_intMouseAt As Integer

#End Region

    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
	Private Sub EV_Form_Load(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The splash setting is read from this local clsINI, while every other setting in the form
        ' is read through m_objIni.
        Dim objIni As New clsINI
        ' While this stays True, f_FileAdd and f_FileAdd2 skip their "continue?" prompts on
        ' errors, so a bad path in a startup list is skipped silently.
        m_load = True

        'メインタイトル
        Me.Text = basStartUp.pstrAppTitle & "   Ver:" & basStartUp.pstrAppVer

        'スプラッシュフォーム起動
		If objIni.全体.upスプラッシュフォーム起動 = "OPEN" Then
			'スプラッシュフォーム起動
            Dim objForm As New frmスプラッシュフォーム
            ' TopMost keeps the splash window above this form while the rest of Load runs.
            objForm.TopMost = True
            objForm.umStart()
		End If

        '印刷一覧の初期化
        lstFile.Items.Clear()

        '現在のデフォルトプリンタの設定
        Dim objDoc As New System.Drawing.Printing.PrintDocument()
        ' After the printer named by the startup module has matched, the system default can no
        ' longer take the selection. With printers [A, B(default), C] and startup name C, B is
        ' selected first and then replaced by C. With startup name A, A wins and B is not
        ' selected.
        Dim blMatch As Boolean = False    '--- 一致した物があった場合True

        'プリンタ名
        Dim strPrinterName As String

        'コンボボックスのItem追加
        cboPrinter.Items.Clear()
		' Fills the combo with every installed printer in enumeration order, so the combo indices
		' match the InstalledPrinters collection.
		For i As Integer = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
			strPrinterName = System.Drawing.Printing.PrinterSettings.InstalledPrinters(i)
			cboPrinter.Items.Add(strPrinterName)
			If basStartUp.pstrOpenPrinter = strPrinterName Then
				cboPrinter.SelectedIndex = cboPrinter.Items.Count - 1
				blMatch = True
			ElseIf blMatch = False And strPrinterName = objDoc.PrinterSettings.PrinterName Then
				cboPrinter.SelectedIndex = cboPrinter.Items.Count - 1
			End If
        Next

		' Only one startup source is used. A document list given on the command line comes first,
		' then files or folders given as arguments, and only if neither is present the saved list
		' from the application folder is loaded.
		If basStartUp.gbDocListOpen = True Then
			'文書リスト
			s_文書リストを開く_リストへ設定(basStartUp.pobjCmd.upPrintList(0))
		ElseIf basStartUp.pobjCmd.IsParmFile() = True Then
			'起動引数に印刷対象ファイルor印刷対象ディレクトリが存在する場合
			f_FileAddStart(basStartUp.pobjCmd.upFile())
        Else
            '文書リスト環境設定
            If m_objIni.全体.up文書リスト保持.ToUpper = "SAVE" AndAlso File.Exists(GetAppPath() & "\_PrintList.$$$") Then
                ' This is the file written by EV_Form_Closing; loading it clears the list and adds
                ' each path through the normal add checks.
                s_文書リストを開く_リストへ設定(GetAppPath() & "\_PrintList.$$$")
            End If
		End If

        'スクロールバーの表示検討
        If lstFile.Items.Count > 0 Then
            ' Scrolls back to the first entry after loading, because adding items moves the view
            ' to the last one selected.
            lstFile.TopIndex = 0
        End If

        'ボタンの使用状態設定
        s_ButtonEnabledSet(False)

        'ロード中の状態をOFF
        m_load = False

	End Sub

#Region " フォームクロージング "
    ''' <summary>
    ''' フォームクロージング
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub EV_Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        '印刷一覧の保存
        If m_objIni.全体.up文書リスト保持.ToUpper = "SAVE" Then
            ' The previous contents are overwritten on every close while the setting is SAVE,
            ' including with an empty list.
            s_文書リストを保存_書き込み(GetAppPath() & "\_PrintList.$$$")
        End If

    End Sub
#End Region

#Region " ボタンクリック "
    ''' <summary>
    ''' ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub EV_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'ボタンは全てDisableにしておく
        s_ButtonEnabledSet(True)

        ' Each branch falls through to the re-enable call at the end, except the close branch,
        ' which leaves the method directly.
        If sender.Equals(btn文書追加) Then
            'ファイルを開く
            s_FileOpen()

		ElseIf sender.Equals(btn文書を開く) Then
			'文書を開く
			If m_intMouseIndex >= 0 Then
				' Acts on the current item from m_intMouseIndex, not on the selection, so it
				' follows the last click or key navigation.
				Dim strFile As String = CType(lstFile.Items(m_intMouseIndex), String)
				If File.Exists(strFile) Then
					' Process.Start with a bare path opens the file in its associated application
					' through the shell.
					Diagnostics.Process.Start(strFile)
				Else
					' A path that was valid when added may have been moved or deleted since, so
					' existence is checked again here.
					clsLib.Warning("ファイルが存在しません。", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
				End If
			End If
		ElseIf sender.Equals(btn文書リストを開く) Then
			'文書リストを開く
			s_文書リストを開く()

		ElseIf sender.Equals(btn文書リストを保存) Then
			'文書リストを保存
			s_文書リストを保存()

		ElseIf sender.Equals(btnExplorer) Then
		'Explorer
			System.Diagnostics.Process.Start("explorer.exe")

		ElseIf sender.Equals(btn上へ) Then
		'上へボタン
			Dim intIndex As Integer
			Dim strWork As String

			' BeginUpdate/EndUpdate stop the list from repainting between the remove and the
			' insert, which avoids a flicker.
			lstFile.BeginUpdate()
			intIndex = m_intMouseIndex
			' Moving up needs index 1 or more. For example, the current item 3 is removed and
			' reinserted at 2, the selection is reduced to it, and m_intMouseIndex follows it so
			' repeated clicks keep moving the same file.
			If intIndex >= 1 Then
				strWork = CStr(lstFile.Items(intIndex))
				lstFile.Items.RemoveAt(intIndex)
				lstFile.Items.Insert(intIndex - 1, strWork)
				lstFile.ClearSelected()
				lstFile.SetSelected(intIndex - 1, True)
				m_intMouseIndex = intIndex - 1
			End If
			lstFile.EndUpdate()

		ElseIf sender.Equals(btn下へ) Then
		'下へボタン
			Dim intIndex As Integer
			Dim strWork As String

			lstFile.BeginUpdate()
			intIndex = m_intMouseIndex
			' Moving down needs an index below Count-1. With 5 items, the item at 3 moves to 4,
			' and the item at 4 stays where it is.
			If intIndex >= 0 And intIndex < lstFile.Items.Count - 1 Then
				strWork = CStr(lstFile.Items(intIndex))
				lstFile.Items.RemoveAt(intIndex)
				lstFile.Items.Insert(intIndex + 1, strWork)
				lstFile.ClearSelected()
				lstFile.SetSelected(intIndex + 1, True)
				m_intMouseIndex = intIndex + 1
			End If
			lstFile.EndUpdate()

		ElseIf sender.Equals(btnソート) Then
		'ソート
			lstFile.BeginUpdate()
			' Turning Sorted on sorts the items in place, and turning it off again keeps that
			' order while later Add and Insert calls place items by position, which the up/down
			' moves depend on.
			lstFile.Sorted = True
			lstFile.Sorted = False
			lstFile.TopIndex = 0
			' Indices change after sorting, so the current item is reset to the first selected
			' entry, or -1 when nothing is selected.
			m_intMouseIndex = -1
			If lstFile.SelectedIndices.Count > 0 Then
				m_intMouseIndex = lstFile.SelectedIndex
			End If
			lstFile.Focus()
			lstFile.EndUpdate()

		ElseIf sender.Equals(btn全選択) Then
		'全選択ボタン
			Dim intIndex As Integer

			lstFile.BeginUpdate()
			' The loop depends on each SelectedIndex assignment adding to the selection, as it
			' does in a multi-selection ListBox, rather than replacing it.
			For intIndex = 0 To lstFile.Items.Count - 1
				lstFile.SelectedIndex = intIndex
			Next
			' After select-all, the first entry becomes the current item, or none when the list is
			' empty.
			m_intMouseIndex = -1
			lstFile.TopIndex = 0
			If lstFile.Items.Count > 0 Then
				m_intMouseIndex = 0
			End If
			lstFile.Focus()
			lstFile.EndUpdate()

		ElseIf sender.Equals(btn全解除) Then
		'全解除
			lstFile.ClearSelected()
			' Clearing the selection also clears the current item, so DrawItem stops highlighting
			' it on the refresh.
			m_intMouseIndex = -1
			lstFile.Refresh()
			lstFile.Focus()

		ElseIf sender.Equals(btn選択文書削除) Then
		'選択文書削除
			m_intMouseIndex = -1
			' SelectedIndex returns the lowest selected index, so the loop removes from the top
			' until nothing is left. With {1,4} selected, 1 is removed, the old 4 moves to 3 and
			' stays selected, then 3 is removed.
			If lstFile.SelectedIndex >= 0 Then
				While lstFile.SelectedIndex >= 0
					lstFile.Items.RemoveAt(lstFile.SelectedIndex)
				End While
			End If
			' The widest remaining entry may be shorter now, so the horizontal scroll extent is
			' recomputed.
			s_スクロールバー設定()

		ElseIf sender.Equals(btnクリア) Then
		'全消去してもよろしいですか？
			lstFile.Items.Clear()
			' Empties the list and recomputes the scroll extent, which falls to 0.
			m_intMouseIndex = -1
			s_スクロールバー設定()

		ElseIf sender.Equals(btn一括印刷) Then
			'一括印刷

			'部数チェック
			If IsNumeric(txt印刷部数.Text) AndAlso CInt(txt印刷部数.Text) <= 0 Then
				' Only numeric values of zero or less are rejected here. Typing is limited to
				' digits by EV_txt印刷部数_KeyPress, and Validated restores a blank box to 1.
				clsLib.Warning("印刷部数が正しく設定されていません。", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
				txt印刷部数.Focus()

			'印刷実行確認
			ElseIf m_objIni.全体.up一括印刷時の確認メッセージ.ToUpper <> "YES" OrElse clsLib.MsgOkCancel("印刷を行いますか？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, Nothing) <> MsgBoxResult.Cancel Then

				' Reached when the confirmation setting is not YES or the user did not cancel. The
				' array is sized to the selection count, so with nothing selected it is empty and
				' nothing is printed.
				Dim aryPrint(lstFile.SelectedIndices.Count - 1) As T_FILE
				Dim intIndex As Integer
				Dim intCnt As Integer = 0

				'印刷処理
				For Each intIndex In lstFile.SelectedIndices
					' The list index is stored with the path so that printing can move the
					' highlight to each file as it is processed.
					aryPrint(intCnt).iListIndex = intIndex
					aryPrint(intCnt).sFileName = CStr(lstFile.Items(intIndex))
					intCnt += 1
				Next
				' The copy count is not passed here; s_一括印刷 reads txt印刷部数 itself.
				s_一括印刷(aryPrint, True)
			End If

		ElseIf sender.Equals(btnプリンタ設定) Then
		'プリンタ設定
            Dim sPrinterName As String = CType(cboPrinter.SelectedItem, String)
            ' Opens the property dialog of the printer chosen in the combo, owned by this form's
            ' window handle.
            clsLib.openPrinterProperty(Me.Handle, sPrinterName)
		ElseIf sender.Equals(btn閉じる) Then
		'閉じる
            Close()
            ' Exit Sub skips the s_ButtonEnabledSet(False) call at the end, which is not needed
            ' once the application is exiting.
            Application.Exit()
            Exit Sub
        End If

        'ボタンの使用状態設定
        s_ButtonEnabledSet(False)

    End Sub
#End Region

#Region " メニュー クリック "
    ''' <summary>
    ''' メニュークリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub EV_MENU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'ボタンは全てDisableにしておく
        s_ButtonEnabledSet(True)

        ' Forwarded items run EV_Button_Click, which disables and re-enables the controls itself,
        ' nested inside this handler's own pair of calls.
        If sender.Equals(mnu文書追加) Then
            '文書追加
            EV_Button_Click(btn文書追加, e)
        ElseIf sender.Equals(mnu文書を開く) Then
            '文書を開く
            EV_Button_Click(btn文書を開く, e)
        ElseIf sender.Equals(mnuExplorer) Then
            'Explorer
            EV_Button_Click(btnExplorer, e)
        ElseIf sender.Equals(mnu全選択) Then
            '全選択
            EV_Button_Click(btn全選択, e)
        ElseIf sender.Equals(mnu全解除) Then
            '全解除
            EV_Button_Click(btn全解除, e)
        ElseIf sender.Equals(mnu選択文書削除) Then
            '一覧の文書削除
            EV_Button_Click(btn選択文書削除, e)
        ElseIf sender.Equals(mnuクリア) Then
            '一覧のクリア
            EV_Button_Click(btnクリア, e)
        ElseIf sender.Equals(mnu一括印刷) Then
            '一括印刷
            EV_Button_Click(btn一括印刷, e)
        ElseIf sender.Equals(mnu印刷) Then
            '印刷
            Dim aryPrint(0) As T_FILE
            ' Prints only the current item, without the clear-list prompt flag. s_MenuEnabledSet
            ' enables this item only when m_intMouseIndex is 0 or more and the list has items.
            aryPrint(0).iListIndex = m_intMouseIndex
            aryPrint(0).sFileName = CStr(lstFile.Items(m_intMouseIndex))
            s_一括印刷(aryPrint, False)
        ElseIf sender.Equals(mnu閉じる) Then
            '閉じる
            EV_Button_Click(btn閉じる, e)
        ElseIf sender.Equals(mnu環境設定) Then
            '環境設定
            s_環境設定()
        ElseIf sender.Equals(mnuコマンドライン) Then
            'コマンドライン
            s_コマンドライン一覧()
        ElseIf sender.Equals(mnuﾊﾞｰｼﾞｮﾝ情報) Then
            'ﾊﾞｰｼﾞｮﾝ情報
            s_バージョン情報()

        ElseIf sender.Equals(smnu一括印刷) Then
            '一括印刷
            EV_Button_Click(btn一括印刷, e)
        ElseIf sender.Equals(smnu印刷) Then
            '印刷
            Dim aryPrint(0) As T_FILE
            ' Same single-item print for the context menu. s_SMenuEnabledSet enables it only when
            ' there is a current item.
            aryPrint(0).iListIndex = m_intMouseIndex
            aryPrint(0).sFileName = CStr(lstFile.Items(m_intMouseIndex))
            s_一括印刷(aryPrint, False)
        ElseIf sender.Equals(smnu開く) Then
            ' Opens the current item in its associated application, without the existence check
            ' the open button does.
            Process.Start(lstFile.Items(m_intMouseIndex))
        ElseIf sender.Equals(smnu全選択) Then
            '全選択
            EV_Button_Click(btn全選択, e)
        ElseIf sender.Equals(smnu全解除) Then
            '全解除
            EV_Button_Click(btn全解除, e)
        ElseIf sender.Equals(smnuクリア) Then
            '一覧のクリア
            EV_Button_Click(btnクリア, e)
        ElseIf sender.Equals(smnu追加) Then
            '文書追加
            EV_Button_Click(btn文書追加, e)
        ElseIf sender.Equals(smnu削除) Then
            '削除
            EV_Button_Click(btn選択文書削除, e)
        ElseIf sender.Equals(smnu選択開く) Then
            ' Opens every selected file, each in its own associated application.
            Dim intIndex As Integer
            '選択している文書すべてを開く
            For Each intIndex In lstFile.SelectedIndices
                Process.Start(lstFile.Items(intIndex))
            Next
        ElseIf sender.Equals(smnuプロパティ) Then
            'プロパティ
            clsLib.openファイルプロパティ(lstFile.Items(m_intMouseIndex))
        ElseIf sender.Equals(smnu１つ削除) Then
            'カーソル下にある文書削除
            If m_intMouseIndex >= 0 Then
                ' Removes only the item under the cursor, whatever else is selected.
                lstFile.Items.RemoveAt(m_intMouseIndex)
            End If
            m_intMouseIndex = -1
            lstFile.Refresh()
        ElseIf sender.Equals(smnuExplorer) Then
            'Explorer
            EV_Button_Click(btnExplorer, e)
        ElseIf sender.Equals(smnuExplorerByPath) Then
            '文書のあるフォルダを展開
            Dim strFolder As String = CStr(lstFile.Items(m_intMouseIndex))
            ' Cuts the file name off the path. For example, "C:\a\b.doc" becomes "C:\a", which is
            ' then opened in Explorer.
            strFolder = Path.GetDirectoryName(strFolder)
            clsLib.f_OpenExplorer(strFolder)
        ElseIf sender.Equals(smnuClipこのファイル) Then
            'ファイル名のコピー（このファイル）
            If m_intMouseIndex >= 0 Then
                ' Puts the single path on the clipboard as text.
                Clipboard.SetDataObject(lstFile.Items(m_intMouseIndex))
            End If
        ElseIf sender.Equals(smnuClip選択ファイル) Then
            'ファイル名のコピー（選択ファイル）
            Dim strData As String = ""
            Dim intIndex As Integer
            ' Joins the selected paths with CRLF, adding a separator only between items. For
            ' example, "x" and "y" become "x", CRLF, "y".
            For Each intIndex In lstFile.SelectedIndices
                If strData <> "" Then
                    strData += vbCrLf
                End If
                strData += lstFile.Items(intIndex)
            Next
            ' An empty selection puts an empty string on the clipboard.
            Clipboard.SetDataObject(strData)
        ElseIf sender.Equals(smnuClip全てのファイル) Then
            'ファイル名のコピー（全てのファイル）
            Dim strData As String = ""
            Dim intCnt As Integer
            ' Same join over every item, selected or not.
            For intCnt = 0 To lstFile.Items.Count - 1
                If strData <> "" Then
                    strData += vbCrLf
                End If
                strData += lstFile.Items(intCnt)
            Next
            ' The clipboard receives all paths in list order, one per line.
            Clipboard.SetDataObject(strData)
        End If

        'ボタンの使用状態設定
        s_ButtonEnabledSet(False)

    End Sub
#End Region

#Region " リストイベント "
    ''' <summary>
    ''' Dragが重なった時`のEvent
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub EV_lstFile_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

        ' Only file drops are accepted, and they are shown as a copy, so other dragged data such
        ' as text is refused.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    ''' <summary>
    ''' Drag&Dropされた文書を読み込む
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub EV_lstFile_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

        'ボタンは全てDisableにしておく
        s_ButtonEnabledSet(True)

        'ファイル情報の取得
        Dim aryFiles() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())

        ' Repainting is held off until every dropped path has been processed.
        lstFile.BeginUpdate()

        'ファイル配列をソートする
        aryFiles = clsLib.ArraySort(aryFiles)

        ' Without Shift, the dropped files and folders are added, with folders walked recursively.
        ' With Shift held, the drop is treated as a saved document list instead.
        If (System.Windows.Forms.Control.ModifierKeys And Keys.Shift) <> Keys.Shift Then
            f_FileAddStart(aryFiles)
            If lstFile.Items.Count > 0 Then
                lstFile.TopIndex = 0
            End If
        Else
            ' Only the first path of the sorted drop is read as a list file, and reading it
            ' replaces the current contents.
            s_文書リストを開く_リストへ設定(aryFiles(0))
            If lstFile.Items.Count > 0 Then
                lstFile.TopIndex = 0
            End If
        End If

        lstFile.EndUpdate()

        'ボタンの使用状態設定
        s_ButtonEnabledSet(False)

    End Sub

    ''' <summary>
    ''' ダブルクリックでファイルを開く
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub EV_lstFile_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If m_intMouseIndex >= 0 Then
            ' m_intMouseIndex has already been set by the MouseDown of the same double-click, so
            ' the item under the pointer is opened.
            Process.Start(lstFile.Items(m_intMouseIndex))
        End If
    End Sub

	''' <summary>
	''' リスト上のキー押下
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub EV_lstFile_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

		' Ctrl without Shift handles only Ctrl+A; other Ctrl combinations do nothing.
		If e.Control And Not e.Shift Then
			'**************************************************
			'Ctrlキー
			'**************************************************
			Select Case e.KeyValue
				' Runs the select-all button logic, which also makes the first entry current.
				Case Keys.A
					'全選択（Ctrl+A)
					EV_Button_Click(btn全選択, e)
			End Select
		ElseIf e.Shift And e.KeyValue = Keys.F10 Or e.KeyValue = Keys.Apps Then
			'**************************************************
			'Shiftキー
			'**************************************************
			'アプリケーションキー、Shift+F10キーでの選択
			Dim pnt As New Point
			' Approximate number of visible rows, truncated. For example, a height of 200 and an
			' item height of 13 give 15.
			Dim intVisibleCount As Integer = CInt(Fix(lstFile.Height / lstFile.ItemHeight))

			If lstFile.Items.Count > 0 Then
				If lstFile.SelectedIndex >= 0 Then
					' If the selected row is scrolled out of view, it is brought to the top so the
					' context menu appears beside it.
					If lstFile.SelectedIndex < lstFile.TopIndex Or lstFile.SelectedIndex > lstFile.TopIndex + intVisibleCount Then
						lstFile.TopIndex = lstFile.SelectedIndex
					End If
					pnt.X = CInt(lstFile.Width / 3)
					' The menu opens at the bottom edge of the selected row, a third of the way
					' across. With item height 13, selected index 7 and TopIndex 5, Y is 13*3=39.
					pnt.Y = lstFile.ItemHeight * (lstFile.SelectedIndex - lstFile.TopIndex + 1)
					m_intMouseIndex = lstFile.SelectedIndex
				Else
					pnt.X = CInt(lstFile.Width / 3)
					pnt.Y = lstFile.ItemHeight
					' With nothing selected, the first visible row becomes the current item and
					' the menu opens below it.
					m_intMouseIndex = lstFile.TopIndex
				End If
				lstFile.Refresh()
			Else
				pnt.X = CInt(lstFile.Width / 3)
				' On an empty list, no item is current, so s_SMenuEnabledSet disables the
				' item-specific entries when the menu opens.
				pnt.Y = CInt(lstFile.Height / 3)
				m_intMouseIndex = -1
			End If
			'メニュー表示
			cmnuList.Show(lstFile, pnt)
		ElseIf e.KeyValue = Keys.Delete Then
			'**************************************************
			'何も押されていないキー
			'**************************************************
			'選択文書削除（Delete)
			EV_Button_Click(btn選択文書削除, e)
		End If

	End Sub

	''' <summary>
	''' 一覧のキーが離された後
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub EV_lstFile_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

		' Enter is handled on key release and goes through the open button branch, which checks
		' that the file still exists.
		If e.KeyCode = Keys.Enter Then
			'Enterキーでドキュメントを開く
			EV_Button_Click(btn文書を開く, e)
		End If
	End Sub

    ''' <summary>
	''' リスト上でのマウスクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
	Private Sub EV_lstFile_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
		Dim intIndex As Integer
		Dim intPrev As Integer

		' IndexFromPoint gives -1 when the click falls below the last item.
		intIndex = lstFile.IndexFromPoint(e.X, e.Y)
		If intIndex >= 0 Then
			intPrev = intIndex
			' Clicking an item makes it the current item for open, print and move commands.
			m_intMouseIndex = intIndex
			If intPrev <> m_intMouseIndex Then
				m_intMouseIndex = intPrev
			End If
		Else
			' A click on the blank area falls back to the first selected entry.
			If lstFile.SelectedIndices.Count > 0 Then
				m_intMouseIndex = lstFile.SelectedIndex
			Else
				m_intMouseIndex = -1
			End If
		End If
		' Repaints so that DrawItem moves the current-item text colour.
		lstFile.Refresh()

        ' A right click keeps the selection when the clicked item is already part of it, and
        ' otherwise replaces the selection with just that item.
        If e.Button = MouseButtons.Right Then
            Dim cnt As Integer
            ' The selection is scanned in ascending order. With {2,5} selected, clicking 5 keeps
            ' both; clicking 3 hits 5 > 3 and clears the selection; clicking 7 finishes the loop
            ' with cnt=5, which the check after the loop clears.
            For Each cnt In lstFile.SelectedIndices
                If cnt = lstFile.IndexFromPoint(e.X, e.Y) Then
                    Exit For
                ElseIf cnt > lstFile.IndexFromPoint(e.X, e.Y) Then
                    lstFile.SelectedIndex = -1
                    Exit For
                End If
            Next
            ' After a full pass, cnt still holds the last selected index, or 0 when nothing was
            ' selected. A value below the clicked index means the clicked item was not selected.
            If cnt < lstFile.IndexFromPoint(e.X, e.Y) Then
                lstFile.SelectedIndex = -1
            End If
            ' Selects the clicked item. A click below the items gives -1 and leaves nothing
            ' selected.
            lstFile.SelectedIndex = lstFile.IndexFromPoint(e.X, e.Y)
            lstFile.Refresh()

            ' The menu opens at the click position, in list coordinates.
            cmnuList.Show(lstFile, New Point(e.X, e.Y))
        End If

    End Sub

    ''' <summary>
    ''' リスト上でのマウス移動
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
	Private Sub EV_lstFile_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

		' The tooltip may not exist yet, so the handler returns when it is Nothing.
		If Me.ttipList Is Nothing Then Exit Sub

		'マウスの指し示しているインデックスを取得
		Dim lstView As ListBox = CType(sender, ListBox)
		' Hovered index under the pointer, -1 below the last item.
		Dim intIndex As Integer = lstView.IndexFromPoint(e.X, e.Y)

		' The tooltip text is replaced only when the hovered index changes, not on every mouse
		' move.
		If intIndex <> m_intMouseAt Then
			'以前の指示状態から変わっている場合

			If Me.ttipList.Active Then
				' The tooltip is deactivated before its text changes and reactivated afterwards,
				' so the new text replaces the old tooltip.
				Me.ttipList.Active = False
			End If
			' Over an item, the full path is shown, which helps when long paths are cut off in the
			' list.
			If intIndex >= 0 Then
				'指定している場合、対象を表示
				Me.ttipList.SetToolTip(lstView, lstView.Items(intIndex).ToString)
			Else
				'指定していない場合、文書印刷一覧の説明文を表示
				Dim txtList As String = ""
				' Over empty space, usage help is shown, including the Shift-drop behaviour
				' handled in EV_lstFile_DragDrop.
				txtList = "文書追加、文書リスト読込及び、Drag&Dropで文書を追加します。"
				txtList += vbCrLf & "Shitキーを押下しながらのDropの場合、文書リストとして読み込みます。"
				txtList += vbCrLf & "ダブルクリックすると文書を開きます。"
				Me.ttipList.SetToolTip(lstView, txtList)
			End If
			Me.ttipList.Active = True
			'マウス指示位置更新
			m_intMouseAt = intIndex
		End If

    End Sub

    ''' <summary>
    ''' 複数選択を行うリストのセル色を設定する為のイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>選択しているアイテムの色を設定する。</remarks>
	Private Sub EV_lstFile_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)

        '現在選択されているときとそうでないときの背景色を定義する
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            ' The list is owner-drawn, so the background for both selected and unselected states
            ' must be painted here.
            e.Graphics.FillRectangle(Brushes.LightBlue, e.Bounds)
        Else
            e.Graphics.FillRectangle(Brushes.White, e.Bounds)
        End If

        ' e.Index is -1 when an empty list is painted, so only the background is drawn.
        If e.Index >= 0 Then
            ' The current item's text is drawn in CadetBlue, which is how the user sees which
            ' entry open, print and move will act on.
            If m_intMouseIndex >= 0 And m_intMouseIndex = e.Index Then
                Dim br As Brush = Brushes.CadetBlue
                e.Graphics.DrawString(lstFile.Items(m_intMouseIndex).ToString, Control.DefaultFont, br, e.Bounds.X, e.Bounds.Y)
            Else
                ' Other entries are drawn in the control text colour with the default control
                ' font, at the top-left of their row.
                e.Graphics.DrawString(lstFile.Items(e.Index).ToString, Control.DefaultFont, SystemBrushes.ControlText, e.Bounds.X, e.Bounds.Y)
            End If
        End If

	End Sub

	''' <summary>
	''' リストボックスインデックス変更時
	''' </summary>
	''' <param name="sender">イベント発生オブジェクト</param>
	''' <param name="e">イベント発生パラメータ</param>
	''' <remarks></remarks>
	Private Sub lstFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstFile.SelectedIndexChanged
		' In a multi-selection list, SelectedIndex is the lowest selected index, and that entry
		' becomes the current item. Button states are refreshed only while something is selected.
		If lstFile.SelectedIndex >= 0 Then
			'選択行がある場合
			If lstFile.SelectedIndices.Count > 0 Then
				'選択がある場合、カーソル上の行を代入
				m_intMouseIndex = lstFile.SelectedIndex
			Else
				'選択がない場合、マウスカーソル上のインデックスは無し
				m_intMouseIndex = -1
			End If
			'必ず再表示を行う
			lstFile.Refresh()
			' ボタンの制御
			s_ButtonEnabledSet(False)
		Else
			'選択している行がない場合
			'マウスカーソル上のインデックスは無し
			m_intMouseIndex = -1
		End If
	End Sub
#End Region

    ''' <summary>
    ''' 印刷部数テキストボックスのキー操作
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub EV_txt印刷部数_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Blocks every key except numeric characters and backspace, so the copies box stays
        ' numeric for the CInt calls in s_一括印刷.
        If Char.IsNumber(e.KeyChar) = False AndAlso CStr(e.KeyChar) <> vbBack Then
            e.Handled = True
        End If

    End Sub

	''' <summary>
	''' Runs when focus leaves the box.
	''' </summary>
	Private Sub txt印刷部数_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt印刷部数.Validated

		If txt印刷部数.Text.Trim = "" Then
			' A blank box becomes 1, so the copy count always has a value when printing starts.
			txt印刷部数.Text = CStr(1)
		End If

	End Sub

	''' <summary>
	''' ファイル追加一連処理
	''' </summary>
	''' <param name="pstrFileName">ファイル名</param>
	''' <remarks>
	''' </remarks>
	Private Sub f_FileAddStart(ByVal pstrFileName() As String)

		Dim strFileName As String
		'読込フォームの起動位置
		Dim pntPrint As New Point
		' The shared cancel flag is cleared before loading and checked after each top-level entry
		' to stop early.
		gbCancelFlg = False

		Try
			Dim intCnt As Integer = 1

			' The whole form is disabled while loading and re-enabled in Finally, whichever way
			' the method exits.
			Me.Enabled = False

			'印刷フォームの初期化
			pobjPrintForm = New frmPrint

			'ファイル追加フォーム起動
			' *** ファイル追加処理開始 ***
			With Me
				' The progress window is placed 200 pixels right of and 50 pixels below this
				' form's corner. A form at (100,80) puts it at (300,130).
				pntPrint.X = .Location.X + 200
				pntPrint.Y = .Location.Y + 50
				' This instance replaces the one created just above, and is the one f_FileAdd
				' updates and Finally closes.
				pobjPrintForm = New frmPrint
				With pobjPrintForm
					.Text = "文書情報読み込み中...."
					.StartPosition = FormStartPosition.Manual
					.Location = pntPrint

					.lbl件数.Text = ""
					.lbl印刷中.Text = "下記のファイルを読み込み中..."
					.btnキャンセル.Text = "キャンセル"
					.lblファイル名.Text = "準備中..."

					' Setting Owner keeps the progress window above this form and lets it close
					' along with it.
					.Owner = Me
					.Show()
					.Refresh()
				End With
			End With
			'***********************
			For Each strFileName In pstrFileName
				'１つずつファイルを処理
				If f_FileAdd(strFileName) = False Then
					' False from f_FileAdd means the user stopped or the license check refused, so
					' no further entries are processed; Finally still runs.
					Exit Sub
				End If
				'他のイベントに処理を渡す
				Application.DoEvents()
				' DoEvents above lets clicks on the progress window be handled, which is how the
				' cancel flag can become True during the loop.
				If gbCancelFlg = True Then
					Exit Sub
				End If
			Next
		Catch objErr As Exception
		Finally
			' Closes the progress window and clears the shared reference.
			pobjPrintForm.umEnd()
			pobjPrintForm = Nothing
			Me.Enabled = True

			' Returns focus to this form after the progress window closes.
			Me.Focus()
		End Try

	End Sub

	''' <summary>
	''' ファイル追加
	''' </summary>
	''' <param name="pstrFileName">ファイル名</param>
	''' <remarks>追加リストファイル（txt)を読み込む場合、1行ずつファイル追加へ`
	''' </remarks>
	Private Function f_FileAdd(ByVal pstrFileName As String) As Boolean

		Try
			' GetAttributes throws for a missing path, which lands in the Catch block below.
			Dim objFileAttributes As FileAttributes = File.GetAttributes(pstrFileName)

			' Tested as a bit mask, so folders with other attributes such as Hidden also count as
			' directories.
			If (objFileAttributes And FileAttributes.Directory) = FileAttributes.Directory Then
				'ディレクトリの場合
				Dim s As String
				' Subfolders are processed before the folder's own files. A folder D holding
				' subfolder S and file f adds everything under S before f.
				For Each s In System.IO.Directory.GetDirectories(pstrFileName)
					pobjPrintForm.lblファイル名.Text = s
					' A False result from any depth stops the whole load, including the levels
					' above.
					If f_FileAdd(s) = False Then
						Return False
					End If
					'他のイベントに処理を渡す
					Application.DoEvents()
					If gbCancelFlg = True Then
						Return False
					End If
				Next
				For Each s In System.IO.Directory.GetFiles(pstrFileName)
					pobjPrintForm.lblファイル名.Text = s
					' Files go through the checks in f_FileAdd2 before being added to the list.
					If f_FileAdd2(s) = False Then
						Return False
					End If
					'他のイベントに処理を渡す
					Application.DoEvents()
					If gbCancelFlg = True Then
						Return False
					End If
				Next
			Else
				' ファイル
				pobjPrintForm.lblファイル名.Text = pstrFileName
				If f_FileAdd2(pstrFileName) = False Then
					Return False
				End If
				'他のイベントに処理を渡す
				Application.DoEvents()
				If gbCancelFlg = True Then
					Return False
				End If
			End If
		Catch objErr As Exception
			' An error prompts the user only when the setting is WARNING and Form_Load has
			' finished. Otherwise the error is ignored, True is returned, and loading goes on.
			If m_objIni.全体.up印刷不可メッセージ警告出力.ToUpper = "WARNING" Then
				If m_load = False Then
					If clsLib.MsgYesNo("ファイルの追加でエラーが発生しました。継続しますか？" & vbCrLf & "Err:" & objErr.Message, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, Nothing) = MsgBoxResult.No Then
						Return False
					Else
						''YesNoメッセージ非表示
					End If
				End If
			End If
		End Try
		' True tells the caller to go on to the next entry.
		Return True
	End Function

	''' <summary>
	''' ファイル追加サブ
	''' </summary>
	''' <param name="pstrFileName">ファイル名</param>
	''' <remarks></remarks>
	Private Function f_FileAdd2(ByVal pstrFileName As String) As Boolean

		Try
			' Attributes are read again here because f_FileAdd2 can also be reached directly.
			Dim objFileAttributes As FileAttributes = File.GetAttributes(pstrFileName)

			' Only a path whose attributes are exactly Directory is handed back to f_FileAdd.
			If objFileAttributes = FileAttributes.Directory Then
				'ディレクトリの場合
				Return f_FileAdd(pstrFileName)
			End If

			'******************************
			'重複ファイル消去
			'******************************
			Dim intCurrent As Integer
			' Unless the setting is YES, a path already in the list is skipped, using an exact
			' case-sensitive string comparison. Skipping returns True, so loading continues.
			If m_objIni.全体.up同一ファイルのリスト登録.ToUpper <> "YES" Then
				For intCurrent = 0 To lstFile.Items.Count - 1
					If lstFile.Items(intCurrent).ToString = pstrFileName Then
						Return True
					End If
				Next
			End If

			'******************************
			'拡張子フィルター
			'******************************
			Dim strExt As String = GetExtension(pstrFileName).ToUpper
			' Extensions rejected by the INI filter are skipped without a message, and loading
			' continues.
			If clsPrintCtl.f_chkExtFilter(strExt, m_objIni.全体.up拡張子フィルタ) = False Then
				Return True
			End If


			'******************************
			'対象ファイル
			'******************************
			Select Case strExt
				' These extensions are added only when ghtAppExist has a key for them. Otherwise
				' they are skipped without any warning.
				Case ".XLS", ".XLSX", ".XLSM", ".XLSD", ".DOC", ".DOCX", ".DOCM", ".VSD", ".VDX", ".PPT", ".PPTX", ".PPTM", ".HTM", ".HTML", ".XML"

					If ghtAppExist.ContainsKey(strExt) Then

						'*****印刷可能ファイルの追加*****
						'ライセンスのチェック
						If gf_chkLicense(lstFile.Items.Count) = False Then
							' Refusal from the license check ends the whole load, not just this
							' file.
							Return False
						End If

						' After the append, the scroll extent is updated and the new item is
						' selected. In a multi-selection list this adds to the selection, so newly
						' loaded files are ready for the next print run.
						lstFile.Items.Add(pstrFileName)
						s_スクロールバー設定()
						lstFile.SelectedIndex = lstFile.Items.Count - 1

					End If

				Case Else
					' The PDF handler is looked up once and kept in gstrPDF_AppName for later PDF
					' files.
					If strExt = ".PDF" And gstrPDF_AppName = "" Then
						'PDFアプリケーションが登録されていない場合はここで登録
						Dim strDir As String = Space(260)
						Dim intRes As Integer = clsPrintCtl.FindExecutable(pstrFileName, Nothing, strDir)
						strDir = Strings.Left(strDir, InStr(strDir, vbNullChar) - 1)
						' A result of 32 or more is taken as success, and the handler's path and
						' major file version are stored.
						If intRes >= 32 Then
							gstrPDF_AppName = strDir
							Dim objFileInfo As System.Diagnostics.FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(gstrPDF_AppName)
							giPDF_AppVer = objFileInfo.FileMajorPart
						End If
					End If

					'*******************************************************************************************************
					'一般的なドキュメントファイルであれば印刷は可能であるが、実際にアプリケーションがインストール
					'されているとは限らない（PDFファイルの場合ファイルを印刷する為にDLLを呼び、Defaultとして登録されている
					'アプリケーションがインストールされている必要がある為、DefaultでPDFファイルが開かない場合、正常に印刷がされないことが有ります。
					'*******************************************************************************************************
					' *** Utilityパッケージの FileUtil モジュールから移植 ***

					'--- 打てるファイルかチェック
					Dim objProc As New System.Diagnostics.Process()
					Dim strActivityID As String
					Dim blCheck As Boolean      '--- printの行動がある場合、この値の物にてデータセット
					Dim strDefPath As String
					strDefPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)

					' The file is accepted when the shell lists a "print" or "printto" verb for
					' its type in ProcessStartInfo.Verbs.
					blCheck = False
					objProc.StartInfo.FileName = pstrFileName
					For Each strActivityID In objProc.StartInfo.Verbs
						If strActivityID.ToUpper = "PRINT" Or strActivityID.ToUpper = "PRINTTO" Then
							'印刷の行動がある場合、ライセンスのチェック
							If gf_chkLicense(lstFile.Items.Count) = False Then
								' The license check refuses, so the whole load stops.
								Return False
							End If

							lstFile.Items.Add(pstrFileName)
							s_スクロールバー設定()
							lstFile.SelectedIndex = lstFile.Items.Count - 1
							blCheck = True
							' Stops after the first printing verb so the file is added only once.
							Exit For
						End If
					Next
					If blCheck = True And strExt = ".PDF" Then
						' Records that PDFs have a shell print verb.
						gbPDFPrintAction = True
					End If

					' A PDF with no print verb is still accepted when a handler executable was
					' found earlier.
					If blCheck = False And strExt = ".PDF" And gstrPDF_AppName <> "" Then
						'PDFアプリケーション設定があり、PrintActionが設定されていない場合
						lstFile.Items.Add(pstrFileName)
						s_スクロールバー設定()
						lstFile.SelectedIndex = lstFile.Items.Count - 1

						blCheck = True
					End If

					'アプリケーションがインストールされていない場合
					If blCheck = False Then
						' An unusable file is skipped. Under WARNING, the user is asked, and
						' Cancel stops the whole load.
						If m_objIni.全体.up印刷不可メッセージ警告出力.ToUpper = "WARNING" Then
							If clsLib.Warning("このファイルは扱えません。継続しますか？" & vbCrLf & "[" & pstrFileName & "]", MsgBoxStyle.OkCancel, Nothing) = MsgBoxResult.Cancel Then
								Return False
							End If
						End If
					End If
			End Select

		Catch objErr As Exception
			' Errors are ignored during Form_Load; afterwards, the user chooses whether to
			' continue.
			If m_load = False Then
				If clsLib.MsgYesNo("ファイルの追加でエラーが発生しました。継続しますか？" & vbCrLf & "Err:" & objErr.Message, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, Nothing) = MsgBoxResult.No Then
					Return False
				Else
					'YesNoメッセージ非表示
				End If
			End If
		End Try

		Return True
	End Function


    ''' <summary>
    ''' スプラッシュフォーム表示
    ''' </summary>
    ''' <remarks></remarks>
	Private Sub s_スプラッシュフォーム表示()
		' Shows the splash form and then gives activation back to this form.
		Dim objForm As New frmスプラッシュフォーム
		objForm.umStart()
		Me.Activate()
    End Sub

    ''' <summary>
    ''' スクロールバー設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub s_スクロールバー設定()

        '文字列の大きさ
        Dim sz As New SizeF

        ' Measures every item with the list font and keeps the widest. For example, a widest width
        ' of 412.6 gives an extent of 413. An empty list gives 0.
        Using g As Graphics = Me.CreateGraphics
            For i As Integer = 0 To lstFile.Items.Count - 1
                Dim szTemp As SizeF = g.MeasureString(lstFile.Items(i).ToString, lstFile.Font)
                If sz.Width < szTemp.Width Then
                    sz.Width = szTemp.Width
                End If
            Next
        End Using
        ' HorizontalExtent has an effect only when the list's horizontal scrollbar is enabled.
        lstFile.HorizontalExtent = CInt(sz.Width)

    End Sub

    ''' <summary>
    ''' ファイルを開く
    ''' </summary>
    ''' <remarks></remarks>
	Private Sub s_FileOpen()

		'FileOpenダイアログ
		With dlgFileOpen
			.Title = "ファイルを開く"
			' Each filter is a "description|patterns" pair, with patterns separated by ";". The
			' Office group is listed first.
			.Filter = _
			"Office文書ファイル (*.xls,*.xlsx,*.xlsm,*.xlsd,*.doc,*.docx,*.docm,*.ppt,*.pptx,*.pptm,*.vsd,*.vdx)|*.xls;*.xlsx;*.xlsm;*.xlsd;*.doc;*.docx;*.docm;*.ppt;*.pptx;*.pptm;*.vsd;*.vdx|" & _
			"Excel文書ファイル (*.xlsx,*.xls,*.xlsm,*.xlsd)|*.xls;*.xlsx;*.xlsm;*.xlsd|" & _
			"Word文書ファイル (*.doc,*.docx,*.docm)|*.doc;*.docx;*.docm|" & _
			"PowerPoint文書ファイル (*.ppt,*.pptx,*.pptm)|*.ppt;*.pptx;*.pptm|" & _
			"Visio文書ファイル (*.vsd,*.vdx)|*.vsd;*.vdx|" & _
			"テキスト文書ファイル (*.txt)|*.txt|" & _
			"すべてのファイル (*.*)|*.*"

			.FilterIndex = 0
			' Multiselect lets FileNames return every picked file for a single load.
			.Multiselect = True
			.FileName = ""
			.AddExtension = True
			.DereferenceLinks = True
			.RestoreDirectory = False

			' The application folder is the starting folder only on first use. After that, the
			' folder of the last pick is used.
			If .InitialDirectory.ToString.Length = 0 Then
				.InitialDirectory = GetAppPath()
			End If

			If .ShowDialog() = DialogResult.OK Then

				'*****ファイル追加*****
				lstFile.BeginUpdate()
				' All picked files go through f_FileAddStart, with the same checks as dropped
				' files.
				f_FileAddStart(.FileNames)
				' Remembers the folder of the picked file so the next dialog opens there.
				.InitialDirectory = GetDirectoryName(.FileName)
				lstFile.EndUpdate()

			End If
		End With
	End Sub

    ''' <summary>
    ''' 一括印刷
    ''' </summary>
    ''' <param name="paryPrintFile">印刷対象ファイル名一覧</param>
    ''' <param name="pbCheckClear">印刷完了後一覧の削除確認をする場合True</param>
    ''' <param name="piPrintCnt">印刷部数（省略可）</param>
    ''' <remarks></remarks>
	Private Sub s_一括印刷(ByVal paryPrintFile() As T_FILE, ByVal pbCheckClear As Boolean, Optional ByVal piPrintCnt As Integer = 1)

        '印刷フォームの起動位置
		Dim pntPrint As New Point
		'印刷部数
		Dim intPrintCnt As Integer
		'１ファイルあたりの印刷ページ数
        Dim intAllowCnt As Integer

        'ワーク
        Dim j, jj As Integer
        Dim blRet As Boolean
        Dim blLast As Boolean
        Dim blContinue As Boolean
        Dim strDefPrint As String = ""
		' objDoc reports the Windows default printer before the switch and again in Finally.
		Dim objDoc As New System.Drawing.Printing.PrintDocument()

		'１ファイルあたりの印刷部位数
		intPrintCnt = 1
		'印刷繰り返し
		intAllowCnt = 1

        ' clsPrintCtl does the per-file printing. It gets the whole file list first through
        ' AppPrevExec.
        Dim pobjPrintCtl As New clsPrintCtl
        Try
			' Reset before each print run.
			pb次の文書に印刷ページを引き継ぐ = False

			' The cancel button on the print window and the checks below share this flag.
			gbCancelFlg = False              ' 中止ﾌﾗｸﾞｸﾘｱ -> ｷｬﾝｾﾙの押下でTrue

			' Disabled until Finally, which also runs after the early exits below.
			Me.Enabled = False

			'存在するプリンタの数
			If cboPrinter.Items.Count <= 0 Then
				clsLib.ErrMsg("印刷できるプリンタがありません。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
				' With no printers, the method exits before the default printer is read, and
				' Finally still restores the form.
				Exit Sub
			End If

			'現在印刷されているプリンタ名
            strDefPrint = objDoc.PrinterSettings.PrinterName
			' The Windows default printer is switched to the combo choice when they differ, and
			' Finally switches it back.
			If strDefPrint <> cboPrinter.SelectedItem Then
				clsLib.SetDefPrint(CType(cboPrinter.SelectedItem, String))
			End If

			'プリンタ情報共通定数に書き込み（プリンタ名）
			pobjPrinterInfo.upPrinterName = CType(cboPrinter.SelectedItem, String)

			'印刷部数
			If m_objIni.全体.up部数印刷.ToUpper = "ALL" Then
				' With ALL, the whole run repeats N times with one copy per call (A,B,A,B for 2
				' copies). Otherwise each file is printed once with N copies per call (A,A,B,B).
				intPrintCnt = CInt(txt印刷部数.Text)
				intAllowCnt = 1
			Else
				intPrintCnt = 1
				intAllowCnt = CInt(txt印刷部数.Text)
			End If

            'ProgressBarの設定
            s_ProgressBarInit(lstFile.Items.Count * intPrintCnt + 1)
            '印刷中の画面表示
            With Me.Location
                ' The print window is placed 200 pixels right of and 50 pixels below this form,
                ' like the load window.
                pntPrint.X = CInt(.X + 200)
                pntPrint.Y = CInt(.Y + 50)
            End With
            pobjPrintForm = New frmPrint
            With pobjPrintForm
                ' The window title shows the printer the run goes to.
                .Text = "文書印刷中.... [" & pobjPrinterInfo.upPrinterName & "]"
                .StartPosition = FormStartPosition.Manual
                .Location = pntPrint

                .lbl印刷中.Text = "下記のファイルを印刷中..."
                .lbl件数.Text = ""
                ' The same progress form is used, here with a "stop printing" caption.
                .btnキャンセル.Text = "印刷中止"
                .lblファイル名.Text = "準備中..."

                .Owner = Me
                .Show()
                .Refresh()
            End With

            '*********************
            '印刷前処理
            '*********************
			Dim objParam As New Collections.ArrayList
			' The file names are collected so AppPrevExec receives the whole run before any file
			' prints.
			Dim objFile As T_FILE
			For Each objFile In paryPrintFile
				objParam.Add(objFile.sFileName)
			Next

			' *******************************************************************
			' ****** 2008.1.7 変更 
			' *******************************************************************
			pobjPrintCtl.AppPrevExec(objParam)
			' *******************************************************************
			' ****** 変更ここまで
			' *******************************************************************


            '*********************
            '印刷実行
            '*********************
            ' *******************************************************************
            ' ****** 2008.1.7 変更 
            ' *******************************************************************
            For jj = 1 To intPrintCnt

                ' Files are printed in the order of paryPrintFile, which follows the ascending
                ' selected indices.
                For j = 0 To paryPrintFile.Length - 1

                    ' One step per file per pass. The bar's maximum is the full list count times
                    ' the passes plus one, and the extra step comes in Finally.
                    s_ProgressBarCountUp()

                    'カーソル移動
                    m_intMouseIndex = paryPrintFile(j).iListIndex
                    ' Moving m_intMouseIndex makes DrawItem highlight the file being printed.
                    lstFile.Refresh()

                    With pobjPrintForm
                        .lblファイル名.Text = paryPrintFile(j).sFileName
                        ' The pass counter is shown only in ALL mode with more than one copy.
                        If m_objIni.全体.up部数印刷.ToUpper = "ALL" And intPrintCnt > 1 Then
                            .lbl件数.Text = "文書No:" & (j + 1).ToString & "/" & paryPrintFile.Length.ToString & " 部数：" & jj.ToString & "/" & intPrintCnt.ToString
                        Else
                            .lbl件数.Text = "文書No:" & (j + 1).ToString & "/" & paryPrintFile.Length.ToString
                        End If
                        .Refresh()
                    End With

                    ' Lets the print window's cancel button be handled between files.
                    Application.DoEvents()

                    blContinue = True
                    blLast = False

                    ' blLast is True only for the last file in the last pass. With 2 files and 2
                    ' passes, only jj=2, j=1 counts as last.
                    If jj >= intPrintCnt And j >= paryPrintFile.Length - 1 Then
                        blLast = True     '最後の処理(最後のファイルの最後の印刷部数)
                    End If

                    ' blContinue, passed to f_PrintOut, is True for every call except the final
                    ' one.
                    blContinue = Not blLast

                    '印刷実行（戻り値False　= 非対応ファイル)
					blRet = pobjPrintCtl.f_PrintOut(paryPrintFile(j).sFileName, intAllowCnt, blContinue)

					' Cancel, or a failure on any file except the last, asks whether to stop. Yes
					' exits, and Finally still restores the printer and form. No clears the flag
					' and goes on.
					If gbCancelFlg Or (blRet = False And blLast = False) Then
						'印刷中止 or エラー
						If clsLib.MsgYesNo("印刷を終了しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, Nothing) = MsgBoxResult.Yes Then
							Exit Sub
						Else
							gbCancelFlg = False
							pobjPrintForm.lblComment.Text = ""
						End If
					End If


                    If blLast = False Then
                        ' The wait is in milliseconds from the INI and is skipped after the final
                        ' file. A non-integer value throws, which the Catch reports, ending the
                        ' run. The UI thread is blocked during the wait.
                        Threading.Thread.Sleep(Integer.Parse(m_objIni.OTHER_SETTING.up次の文書印刷までの待ち時間))
                    End If
                Next

                ' A cancel that was not asked about inside the file loop is checked again between
                ' passes.
                If gbCancelFlg = True And jj < intPrintCnt Then
                    If clsLib.MsgYesNo("印刷を終了しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, Nothing) = MsgBoxResult.Yes Then
                        Exit Sub
                    Else
                        gbCancelFlg = False
                        pobjPrintForm.lblComment.Text = ""
                    End If
                End If

            Next

            '************************
            '文書印刷後処理
            '************************
            ' *** PrintCtrl.PrintEndExも同じ. ***
            ' *******************************************************************
            ' ****** 変更ここまで
            ' *******************************************************************

        Catch objErr As Exception
            ' Any unexpected error ends the run with a message, and Finally still restores state.
            clsLib.ErrMsg("s_一括印刷() ", objErr, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
        Finally
            lstFile.Refresh()
            'デフォルトのプリンタに戻す
            If strDefPrint <> objDoc.PrinterSettings.PrinterName Then
                clsLib.SetDefPrint(strDefPrint)
            End If
            pobjPrintCtl = Nothing

			' Takes the final progress step, then resets the bar to an empty state with a maximum
			' of 1.
			s_ProgressBarCountUp()
			s_ProgressBarInit(1)

			' The window may not exist when the method exited before creating it.
			If pobjPrintForm IsNot Nothing Then
				pobjPrintForm.umEnd()
			End If
            Me.Enabled = True
            Me.BringToFront()

            ' Forces a collection after a print run.
            GC.Collect()

        End Try

    End Sub

#Region " 環境設定 "
    ''' <summary>
    ''' 環境設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub s_環境設定()

        Dim objFrm As New frm環境設定
        ' The duplicate setting is read before the dialog so its value after the dialog can be
        ' compared.
        Dim strSpecial As String = m_objIni.全体.up同一ファイルのリスト登録.ToUpper
        Dim strBefeor As String = Application.StartupPath
        Dim intBefore, cnt, cnt2 As Integer

        ' The item count before the dialog limits the duplicate scan below.
        intBefore = lstFile.Items.Count

        With objFrm
            ' The dialog is modal, so settings are reloaded only after it closes, and only when it
            ' reports changes.
            .ShowDialog()
            If .IsModified = True Then
                'INIの再読込
                m_objIni.Load()
                strSpecial = m_objIni.全体.up同一ファイルのリスト登録.ToUpper
                If strSpecial <> "YES" Then
                    ' If duplicates are no longer allowed, later copies are removed and the first
                    ' occurrence is kept. For [a,b,a,a], both later a's are removed, giving [a,b].
                    ' Decrementing cnt2 after a removal makes the next pass check the item that
                    ' moved into that slot.
                    For cnt = 0 To intBefore - 2
                        If cnt > lstFile.Items.Count - 2 Then
                            Exit For
                        End If
                        For cnt2 = cnt + 1 To intBefore - 1
                            ' The For bounds are fixed when each loop starts, so these checks stop
                            ' the loops once removals have shrunk the list.
                            If cnt2 > lstFile.Items.Count - 1 Then
                                Exit For
                            End If
                            ' Items are compared as strings, case-sensitively, like the duplicate
                            ' check in f_FileAdd2.
                            If lstFile.Items.Item(cnt) = lstFile.Items.Item(cnt2) Then
                                lstFile.Items.RemoveAt(cnt2)
                                cnt2 = cnt2 - 1
                            End If
                        Next
                    Next
                End If
            End If
        End With

    End Sub
#End Region

#Region " 文書リスト(.lst) "
    ''' <summary>
    ''' 文書中を開く
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub s_文書リストを開く()
        With dlgFileOpen
			.Title = "ファイルを開く"
			' The dialog accepts .lst and .txt files. s_文書リストを保存 suggests PrintList.txt as the
			' default name.
			.Filter = "文書リストファイル (*.lst;*.txt)|*.lst;*.txt|" & "すべてのファイル (*.*)|*.*"

            .FilterIndex = 0
            .Multiselect = False
            .FileName = ""
            .AddExtension = True
            .DereferenceLinks = True
            .RestoreDirectory = False

            If .InitialDirectory.ToString.Length = 0 Then
                .InitialDirectory = GetAppPath()
            End If

            ' A loaded list replaces the current contents rather than being appended.
            If .ShowDialog() = DialogResult.OK Then

                '*****ファイル追加*****
                s_文書リストを開く_リストへ設定(.FileName)
                If lstFile.Items.Count > 0 Then
                    lstFile.TopIndex = 0
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' 文書リストに保存
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub s_文書リストを保存()
        With dlgFileSave
            .Title = "ファイルを保存"
            .Filter = "文書リストファイル (*.lst)|*.lst|" & "すべてのファイル (*.*)|*.*"
            .FilterIndex = 0

            ' The suggested name is PrintList.txt even though the first filter is *.lst.
            .FileName = "PrintList.txt"
            ' RestoreDirectory puts the process's current directory back after the dialog closes.
            .RestoreDirectory = True

            If .ShowDialog() = DialogResult.OK Then
                ' Writes one path per line, which s_文書リストを開く_リストへ設定 reads back.
                s_文書リストを保存_書き込み(.FileName)
            End If

        End With

    End Sub

    ''' <summary>
    ''' 文書リストを開く_リストへ設定
    ''' </summary>
    ''' <param name="psFileName">文書リストの保存パス</param>
    ''' <remarks></remarks>
    Private Sub s_文書リストを開く_リストへ設定(ByVal psFileName As String)

        ' A missing list file only shows a warning and leaves the current list unchanged.
        If Not File.Exists(psFileName) Then
            clsLib.Warning("文書リストファイルが正しくありません。[" & psFileName & "]", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            Exit Sub
        End If

        Dim objBuf As String
        Dim objReader As System.IO.StreamReader
        Dim objList As Collections.ArrayList

        'リストの初期化
        lstFile.BeginUpdate()
        ' The list is cleared before reading, so this call always replaces the contents.
        lstFile.Items.Clear()

        Try
            objList = New Collections.ArrayList
            ' The file is read as Shift_JIS, the same encoding the writer uses, so Japanese paths
            ' survive a save and reload.
            objReader = New System.IO.StreamReader(psFileName, System.Text.Encoding.GetEncoding("Shift_JIS"))
            While objReader.Peek() > -1
                ' Each line is passed through clsLib.changeFileName and trimmed before it is
                ' checked.
                objBuf = clsLib.changeFileName(objReader.ReadLine()).Trim
                ' Lines of one character or less after trimming are skipped, and lines starting
                ' with ' are treated as comments. For example, "'old.doc" is ignored and
                ' "C:\a.doc" is kept.
                If objBuf.Length > 1 Then
                    If objBuf.Substring(0, 1).Equals("'") Then
                        '行頭が「'」の場合は処理を行わない
                    ElseIf objBuf.Length > 0 Then
                        objList.Add(objBuf)
                    End If
                End If
            End While
            objReader.Close()

            ' The paths go through f_FileAddStart, so the duplicate, extension, license and
            ' printability rules for other additions apply here too.
            If objList.Count > 0 Then
                Dim ary(objList.Count - 1) As String
                Array.Copy(objList.ToArray, ary, objList.Count)
                f_FileAddStart(ary)
            End If
        Catch ex As Exception
            ' A read error shows a message. Paths already read before the error are not added.
            clsLib.ErrMsg("s_文書リストを開く_リストへ設定() ", ex, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
        Finally
        End Try

        ' Ends the update started above, on both the normal and the error path.
        lstFile.EndUpdate()

    End Sub

    ''' <summary>
    ''' 文書リストを保存_書き込み
    ''' </summary>
    ''' <param name="psFileName"></param>
    ''' <remarks></remarks>
    Private Sub s_文書リストを保存_書き込み(ByVal psFileName As String)
        ' Loop index for the write below.
        Dim cnt As Integer

        ' Writes one path per line in Shift_JIS, in list order, so a reload gives the same order.
        Try
            ' False overwrites any existing file; an error is shown.
            Dim objWrite As New System.IO.StreamWriter(psFileName, False, System.Text.Encoding.GetEncoding("Shift_JIS"))

            For cnt = 0 To lstFile.Items.Count - 1
                ' Each item is written as its string form.
                objWrite.WriteLine(lstFile.Items(cnt))
            Next
            objWrite.Close()
        Catch ex As Exception
            ' A write error, for example an unwritable folder, is reported in a message box and
            ' not passed to the caller.
            clsLib.ErrMsg("s_文書リストを保存_書き込み() ", ex, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
        End Try

    End Sub
#End Region

    ''' <summary>
	''' 呼び出し元実行ファイルのディレクトリを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
	Private Function GetAppPath() As String
		' Returns the folder of the executing assembly's file. For example, "C:\Tools\App.exe"
		' gives "C:\Tools". It holds the _PrintList.$$$ file and is the first folder the dialogs
		' open in.
		Dim loAssembly As System.Reflection.Assembly
		loAssembly = System.Reflection.Assembly.GetExecutingAssembly()
		Dim fi As New System.IO.FileInfo(loAssembly.Location)
		GetAppPath = fi.DirectoryName
	End Function

#Region " ボタン・メニュー 制御 "
    ''' <summary>
    ''' ボタンの制御
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub s_ButtonEnabledSet(ByVal pbAllEnabled As Boolean)

        ' True disables every action button and the list while an operation runs. False recomputes
        ' each button from the item count and the selection.
        If pbAllEnabled Then
            btn文書追加.Enabled = False
            btn文書を開く.Enabled = False
            btn文書リストを開く.Enabled = False
            btn文書リストを保存.Enabled = False
            btnExplorer.Enabled = False
            btn上へ.Enabled = False
            btn下へ.Enabled = False
            btnソート.Enabled = False
            btn全選択.Enabled = False
            btn全解除.Enabled = False
            btn選択文書削除.Enabled = False
            btnクリア.Enabled = False
            btn一括印刷.Enabled = False


            lstFile.Enabled = False
            cboPrinter.Enabled = False
        Else
            ' With items in the list, the list-wide actions are enabled.
            If lstFile.Items.Count > 0 Then
				'*****一覧にアイテムがある場合*****
				btn文書追加.Enabled = True
                btn文書リストを開く.Enabled = True
                btn文書リストを保存.Enabled = True
                btnExplorer.Enabled = True
                ' Sorting needs at least two entries.
                If lstFile.Items.Count > 1 Then
                    btnソート.Enabled = True
                Else
                    btnソート.Enabled = False
                End If
                btn全選択.Enabled = True
                btn選択文書削除.Enabled = True
                btnクリア.Enabled = True
                btn一括印刷.Enabled = True

                ' Open, move, deselect and batch print need a selection. The batch print button
                ' enabled above is switched back off here when nothing is selected.
                If lstFile.SelectedIndices.Count > 0 Then
                    '*****選択がある場合*****
                    btn文書を開く.Enabled = True
                    btn上へ.Enabled = True
                    btn下へ.Enabled = True
                    btn全解除.Enabled = True
                    btn一括印刷.Enabled = True
                Else
                    '*****選択がない場合*****
                    btn文書を開く.Enabled = False
                    btn上へ.Enabled = False
                    btn下へ.Enabled = False
                    btn全解除.Enabled = False
                    btn一括印刷.Enabled = False
                End If
            Else
				'*****一覧にアイテムがない場合*****
                btn文書追加.Enabled = True
                btn文書を開く.Enabled = False
                btn文書リストを開く.Enabled = True
                btn文書リストを保存.Enabled = False
                btnExplorer.Enabled = True
                btn上へ.Enabled = False
                btn下へ.Enabled = False
                btnソート.Enabled = False
                btn全選択.Enabled = False
                btn全解除.Enabled = False
                btn選択文書削除.Enabled = False
                btnクリア.Enabled = False
                btn一括印刷.Enabled = False
            End If
        End If
        ' These run after both branches, so after a True call the list and printer combo are
        ' enabled again straight away.
        lstFile.Enabled = True
        cboPrinter.Enabled = True

    End Sub

    ''' <summary>
    ''' メニューポップアップ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mnuﾌｧｲﾙ_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuﾌｧｲﾙ.Popup

        '通常メニュー設定
        s_MenuEnabledSet()

    End Sub

    ''' <summary>
    ''' メニューの設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub s_MenuEnabledSet()

        ' Every item is reset to its default state and label first, so a file name from an earlier
        ' popup never stays in a caption.
        mnu文書追加.Enabled = True
        mnu文書を開く.Enabled = False
        mnuExplorer.Enabled = True
        mnu全選択.Enabled = False
        mnu全解除.Enabled = False
        mnu選択文書削除.Enabled = False
        mnuクリア.Enabled = False
        mnu一括印刷.Enabled = False
        mnu印刷.Enabled = False
        mnu印刷.Text = "印刷"
        mnu文書を開く.Text = "文書を開く"

        ' Select-all and clear need at least one entry.
        If lstFile.Items.Count > 0 Then
            '文書一覧にアイテムがあった場合
            mnu全選択.Enabled = True
            mnuクリア.Enabled = True
        End If
        ' Batch print, deselect and delete need a selection.
        If lstFile.SelectedIndices.Count > 0 Then
            '選択されているアイテムがあった場合
            mnu一括印刷.Enabled = True
            mnu全解除.Enabled = True
            mnu選択文書削除.Enabled = True
        End If

        ' With a current item, single print and open are enabled, and the file's path is shown in
        ' brackets in their labels.
        If m_intMouseIndex >= 0 And lstFile.Items.Count > 0 Then
            mnu印刷.Enabled = True
            mnu文書を開く.Enabled = True
            mnu印刷.Text = "印刷 【" & lstFile.Items(m_intMouseIndex) & "】"
            mnu文書を開く.Text = "文書を開く 【" & lstFile.Items(m_intMouseIndex) & "】"
        End If

    End Sub

    ''' <summary>
    ''' サブメニューのポップアップ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmnuList_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuList.Popup

        ' Context menu states are recomputed each time the menu opens, after MouseDown or KeyDown
        ' has set m_intMouseIndex.
        s_SMenuEnabledSet()

    End Sub

    ''' <summary>
    ''' サブメニューの起動
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub s_SMenuEnabledSet()

        ' Starts from defaults where only add and Explorer are enabled, and labels without file
        ' names.
        smnu一括印刷.Enabled = False
        smnu印刷.Enabled = False
        smnu開く.Enabled = False
        smnu選択開く.Enabled = False
        smnuプロパティ.Enabled = False
        smnu追加.Enabled = True
        smnu削除.Enabled = False
        smnu１つ削除.Enabled = False
        smnuExplorerByPath.Enabled = False
        smnuExplorer.Enabled = True
        smnu全選択.Enabled = False
        smnu全解除.Enabled = False
        smnuクリア.Enabled = False

        smnu開く.Text = "開く"
        smnu印刷.Text = "印刷"

        smnuClipこのファイル.Enabled = False
        smnuClip選択ファイル.Enabled = False
        smnuClip全てのファイル.Enabled = False

        ' A current item enables the entries that act on it or on the selection.
        If m_intMouseIndex >= 0 Then
            smnu選択開く.Enabled = True
            smnuExplorerByPath.Enabled = True
            smnuプロパティ.Enabled = True
            smnu一括印刷.Enabled = True
            smnu全解除.Enabled = True
            smnu削除.Enabled = True
            smnuクリア.Enabled = True
            smnuClipこのファイル.Enabled = True
        End If
        ' Select-all and copy-all need at least one entry.
        If lstFile.Items.Count > 0 Then
            smnu全選択.Enabled = True
            smnuClip全てのファイル.Enabled = True

            ' The single-file entries show the current file's path in brackets.
            If m_intMouseIndex >= 0 Then
                smnu印刷.Enabled = True
                smnu開く.Enabled = True
                smnu１つ削除.Enabled = True
                smnu開く.Text = "文書を開く 【" & lstFile.Items(m_intMouseIndex) & "】"
                smnu印刷.Text = "印刷 【" & lstFile.Items(m_intMouseIndex) & "】"

                ' Copying the selected paths also needs at least one selected entry.
                If lstFile.SelectedIndices.Count > 0 Then
                    smnuClip選択ファイル.Enabled = True
                End If
            End If
        End If

    End Sub
#End Region

#Region " ProgressBar制御 "
    ''' <summary>
    ''' ProgressBarの初期化
    ''' </summary>
    ''' <param name="piMax"></param>
    ''' <remarks></remarks>
    Private Sub s_ProgressBarInit(ByVal piMax As Integer)
        ' The bar starts at 0 with the given maximum. The print run sets it from the list size and
        ' resets it to 1 when done.
        With Me.pgbBar
            .Minimum = 0
            .Maximum = piMax
            .Value = 0
        End With
    End Sub

    ''' <summary>
    ''' ProgressBarの進行
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub s_ProgressBarCountUp()
        With Me.pgbBar
            ' Adds one step. The ProgressBar throws if Value goes past Maximum.
            .Value = .Value + 1
        End With
    End Sub
#End Region

#Region " コマンドライン一覧 "
	''' <summary>
	''' Shows the command-line help form modally.
	''' </summary>
	Private Sub s_コマンドライン一覧()
		Dim objFrm As New frmコマンドライン
		objFrm.ShowDialog()
	End Sub
#End Region

#Region " バージョン情報 "
	''' <summary>
	''' Shows the version form modally.
	''' </summary>
	Private Sub s_バージョン情報()
		Dim objFrm As New frmVersionInfo
		objFrm.ShowDialog()
	End Sub
#End Region

	''' <summary>
	''' Pairs a list index with a path. Printing uses the index to highlight the row and the stored
	''' path for the file itself.
	''' </summary>
	Private Structure T_FILE
		Dim iListIndex As Integer
		Dim sFileName As String
	End Structure

End Class
