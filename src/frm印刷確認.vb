' Print confirmation dialog shown before one document is printed. The caller sets the file name,
' extension, copy count, page total, page range and the two carry-over flags through the
' properties, then calls umOpenDialog with the document's sheet, drawing or slide list. s_FormInit
' shapes the controls from those values before ShowDialog, so every property must be set first. On
' OK, the mode ("ページ" or "リスト"), the page kind, the range and the copy count are written back for
' the caller to read, and in list mode the caller's own SortedList is refilled with the picked
' items. Skip returns Cancel; stop returns Abort and also raises the shared cancel flag.
Option Strict Off
Option Explicit On
Imports System.io
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Public Class frm印刷確認
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read only in s_FormInit, where its Excel printing-sheet setting can preselect the
    ''' active-sheet option for ".XLS" files.
    ''' </summary>
    Private m_objIni As New clsINI
    Private m_strFileName As String
    Private m_strExt As String
    Private m_i印刷部数 As Integer
    Private m_i総ページ数 As Integer
    Private m_i開始ページ As Integer
    Private m_i終了ページ As Integer
    ''' <summary>
    ''' Untouched copies of the range the caller gave. The setters fill these together with the live
    ''' fields, and OK restores from them when the document type offers no page range.
    ''' </summary>
    Private m_i開始ページbk As Integer
    Private m_i終了ページbk As Integer
    Private m_b次の文書に印刷ページを引き継ぐ As Boolean
    Private m_b次の文書から確認しない As Boolean
    ''' <summary>
    ''' Set to "ページ" or "リスト" by the mode radio handler; read back through up選択区分.
    ''' </summary>
    Private m_str選択区分 As String = "ページ"
    ''' <summary>
    ''' Set on OK to "ページ", "アクティブシート" or "全て"; read back through up選択ページ区分.
    ''' </summary>
    Private m_str選択ページ区分 As String = "全て"
    ''' <summary>
    ''' The same object the caller passed to umOpenDialog, so clearing and refilling it on OK
    ''' changes the caller's list.
    ''' </summary>
    Public m_slstList As SortedList

    ''' <summary>呼び出しフォームの設定</summary>
    Public Property upFileName() As String
        Get
            Return m_strFileName
        End Get
        Set(ByVal vntData As String)
            m_strFileName = vntData
        End Set
    End Property
    Public Property up印刷部数() As Integer
        Get
            Return m_i印刷部数
        End Get
        Set(ByVal vntData As Integer)
            m_i印刷部数 = vntData
        End Set
    End Property
    Public Property up総ページ数() As Integer
        Get
            Return m_i総ページ数
        End Get
        Set(ByVal vntData As Integer)
            m_i総ページ数 = vntData
        End Set
    End Property
    Public Property up開始ページ() As Integer
        Get
            Return m_i開始ページ
        End Get
        Set(ByVal vntData As Integer)
            m_i開始ページ = vntData
            m_i開始ページbk = vntData
        End Set
    End Property
    Public Property up終了ページ() As Integer
        Get
            Return m_i終了ページ
        End Get
        Set(ByVal vntData As Integer)
            m_i終了ページ = vntData
            m_i終了ページbk = vntData
        End Set
    End Property
    Public Property up次の文書に印刷ページを引き継ぐ() As Boolean
        Get
            Return m_b次の文書に印刷ページを引き継ぐ
        End Get
        Set(ByVal vntData As Boolean)
            m_b次の文書に印刷ページを引き継ぐ = vntData
        End Set
    End Property
    Public Property up次の文書から確認しない() As Boolean
        Get
            Return m_b次の文書から確認しない
        End Get
        Set(ByVal vntData As Boolean)
            m_b次の文書から確認しない = vntData
        End Set
    End Property
    Public Property up拡張子() As String
        Get
            Return m_strExt
        End Get
        Set(ByVal vntData As String)
            m_strExt = vntData
        End Set
    End Property

    ''' <summary>呼び出されるフォームへの設定　選択区分</summary>
    Public ReadOnly Property up選択区分() As String
        Get
            Return m_str選択区分
        End Get
    End Property
    ''' <summary>呼び出されるフォームへの設定　ページの選択区分</summary>
    Public ReadOnly Property up選択ページ区分() As String
        Get
            Return m_str選択ページ区分
        End Get
    End Property

    ''' <summary>
    ''' s_FormInit runs before ShowDialog, so the controls already reflect the properties when Load
    ''' fires. The result is OK, Cancel for skip, or Abort for stop; closing the window without a
    ''' button also ends ShowDialog with Cancel.
    ''' </summary>
    Public Function umOpenDialog(ByVal pslstList As SortedList) As Windows.Forms.DialogResult

        m_slstList = pslstList
        Call s_FormInit()
        umOpenDialog = Me.ShowDialog()

    End Function
    Private Sub EV_Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A new PrintDocument reports the default printer, so the title names the printer the job
        ' is expected to go to.
        Dim objPd As New System.Drawing.Printing.PrintDocument

        Me.Text = Me.Text + "  プリンタ【" + objPd.PrinterSettings.PrinterName + "】"

    End Sub
    ''' <summary>コマンドボタンのイベント（共通）</summary>
    Private Sub EV_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btnOK.Click, btnスキップ.Click, btn印刷中止.Click, btn文書詳細.Click

        If sender.Equals(btnOK) Then
            If Me.rdo選択区分_ページ.Checked Then
                If Me.rdoページ指定.Checked Then
                    m_str選択ページ区分 = "ページ"
                    ' A start or end text that does not parse is ignored, so the range keeps the
                    ' value the caller set.
                    Try : m_i開始ページ = Integer.Parse(cbo開始ページ.Text) : Catch Ex As Exception : End Try
                    Try : m_i終了ページ = Integer.Parse(cbo終了ページ.Text) : Catch Ex As Exception : End Try
                ElseIf rdoアクティブシート.Checked = True Then
                    m_str選択ページ区分 = "アクティブシート"
                    m_i開始ページ = 0
                    m_i終了ページ = 0
                Else
                    m_str選択ページ区分 = "全て"
                    ' Enabled here means the type supports a page range, so 0/0 asks for the whole
                    ' document. Otherwise the caller's original range is passed back unchanged
                    ' from the backup fields.
                    If Me.rdoページ指定.Enabled Then
                        m_i開始ページ = 0
                        m_i終了ページ = 0
                    Else
                        m_i開始ページ = m_i開始ページbk
                        m_i終了ページ = m_i終了ページbk
                    End If
                End If
            Else
                Dim i As Integer
                ' Emptied before the loop so that only this dialog's choices remain.
                m_slstList.Clear()

                Dim boolFlg As Boolean = False
                ' Keys become list indices and values the shown items. For example, picking the
                ' first and third sheets yields {0: first, 2: third}.
                For Each i In lst印刷対象.SelectedIndices
                    m_slstList.Add(i, lst印刷対象.Items(i))
                    boolFlg = True
                Next i

                ' With nothing selected, the dialog stays open.
                If boolFlg = False Then
                    Call clsLib.ErrMsg("印刷対象のリストが選択されていません。", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, Nothing)
                    Exit Sub
                End If
            End If

            ' Typing is limited to digits and backspace, with at most 3 characters; an empty or
            ' pasted count that is not a number is refused and the dialog stays open.
            If Not Integer.TryParse(txt印刷部数.Text, m_i印刷部数) Then
                Call clsLib.Warning("印刷部数が正しく設定されていません。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
                Exit Sub
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        ElseIf sender.Equals(btnスキップ) Then

            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        ElseIf sender.Equals(btn印刷中止) Then

            ' Shared flag outside this form, set only by the stop button, so the caller can end
            ' the remaining documents as well as this one.
            gbCancelFlg = True
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Me.Close()
        ElseIf sender.Equals(btn文書詳細) Then
            ' Only opens the file's properties; the dialog stays open with its result unset.
            Call clsLib.openファイルプロパティ(m_strFileName)

        End If
    End Sub
    ''' <summary>
    ''' Branches on which radio raised the event, not on its Checked state. The range boxes and the
    ''' carry-over box are usable only with page specification.
    ''' </summary>
    Private Sub EV_rdo印刷範囲_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles rdo全て.CheckedChanged, rdoページ指定.CheckedChanged, rdoアクティブシート.CheckedChanged

        If sender.Equals(rdo全て) Then
            cbo開始ページ.Enabled = False
            cbo終了ページ.Enabled = False
            chk次の文書に引き継ぐ.Enabled = False
        ElseIf sender.Equals(rdoページ指定) Then
            cbo開始ページ.Enabled = True
            cbo終了ページ.Enabled = True
            chk次の文書に引き継ぐ.Enabled = True
        ElseIf sender.Equals(rdoアクティブシート) Then
            cbo開始ページ.Enabled = False
            cbo終了ページ.Enabled = False
            chk次の文書に引き継ぐ.Enabled = False
        End If

    End Sub
    ''' <summary> 「次の文書に引き継ぐ」チェックボックスクリック時のイベント </summary>
    Private Sub EV_chk次の文書に引き継ぐ_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles chk次の文書に引き継ぐ.CheckedChanged

        m_b次の文書に印刷ページを引き継ぐ = chk次の文書に引き継ぐ.Checked

    End Sub
    ''' <summary>「次の文書から確認しない」チェックボックスクリック時のイベント</summary>
    Private Sub EV_chk次の文書から確認しない_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles chk次の文書から確認しない.CheckedChanged

        m_b次の文書から確認しない = chk次の文書から確認しない.Checked

    End Sub
    Private Sub EV_KeyPress_Number(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles cbo開始ページ.KeyPress, cbo終了ページ.KeyPress, txt印刷部数.KeyPress

        ' Any key that is neither a numeric character nor backspace is swallowed by marking it
        ' handled. This applies to both page boxes and the copy count.
        If Char.IsNumber(e.KeyChar) = False AndAlso CStr(e.KeyChar) <> vbBack Then
            e.Handled = True
        End If

    End Sub
    ''' <summary>フォームの初期設定</summary>
    Private Sub s_FormInit()

        ' Setting the checkbox here raises its CheckedChanged handler, which writes the same value
        ' back to the field.
        txtファイル名.Text = m_strFileName
        chk次の文書から確認しない.Checked = m_b次の文書から確認しない

        rdo選択区分_ページ.Visible = True
        rdo選択区分_リスト.Visible = False
        lst印刷対象.Visible = False
        rdoアクティブシート.Visible = False

        ' Each file type decides which choices are offered. Excel, Visio and PowerPoint also get a
        ' list mode, filled from the SortedList values in key order; Excel alone gets an
        ' active-sheet option; PowerPoint relabels pages as slides. Word has page ranges only, and
        ' HTML, XML and unknown types can print everything only.
        Select Case m_strExt
            Case ".XLS", ".XLSX", ".XLSM"
                rdoアクティブシート.Visible = True

                rdo選択区分_リスト.Visible = True
                lst印刷対象.Visible = True
                rdo全て.Enabled = True
                rdoページ指定.Enabled = True
                rdo選択区分_リスト.Text = "印刷シート選択"
                If Not m_slstList Is Nothing Then
                    lst印刷対象.Items.Clear()
                    Dim entry As System.Collections.DictionaryEntry
                    For Each entry In m_slstList
                        lst印刷対象.Items.Add(entry.Value)
                    Next
                End If
            Case ".DOC", ".DOCX", ".DOCM"
                rdo全て.Enabled = True
                rdoページ指定.Enabled = True
            Case ".VSD"
                rdo選択区分_リスト.Visible = True
                lst印刷対象.Visible = True
                rdo全て.Enabled = True
                rdoページ指定.Enabled = False
                cbo開始ページ.Enabled = False
                cbo終了ページ.Enabled = False
                rdo選択区分_リスト.Text = "印刷図面選択"
                If Not m_slstList Is Nothing Then
                    lst印刷対象.Items.Clear()
                    Dim entry As System.Collections.DictionaryEntry
                    For Each entry In m_slstList
                        lst印刷対象.Items.Add(entry.Value)
                    Next
                End If
            Case ".PPT", ".PPTX", ".PPTM"
                rdo選択区分_リスト.Visible = True
                lst印刷対象.Visible = True
                rdo全て.Enabled = True
                rdoページ指定.Enabled = True
                rdoページ指定.Text = "スライド"
                rdo選択区分_ページ.Text = "印刷スライド指定"
                rdo選択区分_リスト.Text = "印刷スライド選択"
                If Not m_slstList Is Nothing Then
                    lst印刷対象.Items.Clear()
                    Dim entry As System.Collections.DictionaryEntry
                    For Each entry In m_slstList
                        lst印刷対象.Items.Add(entry.Value)
                    Next
                End If
            Case ".PDF"
                rdo全て.Enabled = True
                ' Page range for PDF is offered only when Acrobat is installed.
                If ghtAppExist.ContainsValue(clsPrintCtl.C_APP_ACROBAT) Then
                    rdoページ指定.Enabled = True
                Else
                    rdoページ指定.Enabled = False
                End If
            Case ".HTM", ".HTML", ".XML"
                rdo全て.Enabled = True
                rdoページ指定.Enabled = False
            Case Else
                rdo全て.Enabled = True
                rdoページ指定.Enabled = False
        End Select

        cbo開始ページ.Items.Clear()
        cbo終了ページ.Items.Clear()
        If rdoページ指定.Enabled Then
            ' The boxes list 1 through the page total; a total of 3 gives items 1, 2, 3. A start
            ' or end page outside that range, such as 0, matches no item, so that box shows no
            ' selection.
            For i As Integer = 1 To m_i総ページ数
                cbo開始ページ.Items.Add(i)
            Next
            cbo開始ページ.SelectedItem = m_i開始ページ

            For i As Integer = 1 To m_i総ページ数
                cbo終了ページ.Items.Add(i)
            Next
            cbo終了ページ.SelectedItem = m_i終了ページ
        End If

        ' Page mode with the whole document is the default for every type. Checking rdo全て triggers
        ' the range handler, which disables the page boxes.
        rdo選択区分_ページ.Checked = True
        rdo全て.Checked = True
        ' Only the exact ".XLS" extension consults the INI setting; ".XLSX" and ".XLSM" always
        ' start on "all".
        If m_strExt = ".XLS" Then
            If m_objIni.EXCEL.up印刷シート = "ACTIVESHEET" Then
                rdoアクティブシート.Checked = True
            End If
        End If
        rdo選択区分_ページ.Select()

        txt印刷部数.Text = m_i印刷部数.ToString

        ' When the previous document passed its range on and this type supports ranges, page
        ' specification is preselected with the carried start and end.
        If pb次の文書に印刷ページを引き継ぐ Then
            If rdoページ指定.Enabled Then
                chk次の文書に引き継ぐ.Checked = True
                rdoページ指定.Checked = True
            Else
                ' Unchecking raises the checkbox handler, which clears the member flag; the step
                ' at the end of this method can set it again.
                chk次の文書に引き継ぐ.Checked = False
            End If
        End If
        ' Only page specification can be carried on, so the carry-over box follows that radio.
        If rdoページ指定.Checked = True Then
            chk次の文書に引き継ぐ.Enabled = True
        Else
            chk次の文書に引き継ぐ.Enabled = False
        End If

        ' With no page range for this type, the incoming carry-over state is kept as it was. This
        ' undoes the false written when the box was unchecked above, so a later document can still
        ' receive the range.
        If rdoページ指定.Enabled = False Then
            m_b次の文書に印刷ページを引き継ぐ = pb次の文書に印刷ページを引き継ぐ
        End If

    End Sub
    ''' <summary>選択区分で開始ページ、終了ページ、リストの制御をする</summary>
    Private Sub EV_rdo選択区分_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles rdo選択区分_ページ.CheckedChanged, rdo選択区分_リスト.CheckedChanged

        ' Both mode radios raise this handler, but it reads the Checked state, so the result
        ' reflects the final selection. In page mode, page controls are re-enabled by type and the
        ' list is locked; in list mode, the reverse happens.
        If rdo選択区分_ページ.Checked = True Then
            m_str選択区分 = "ページ"

            rdo全て.Enabled = True
            Select Case m_strExt
                Case ".XLS", ".XLSX", ".XLSM"
                    rdoページ指定.Enabled = True
                    cbo開始ページ.Enabled = True
                    cbo終了ページ.Enabled = True
                    rdoアクティブシート.Enabled = True
                Case ".DOC", ".DOCX", ".DOCM", ".PPT", ".PPTX", ".PPTM"
                    rdoページ指定.Enabled = True
                    cbo開始ページ.Enabled = True
                    cbo終了ページ.Enabled = True
                    rdoアクティブシート.Enabled = False
                Case ".PDF"
                    If ghtAppExist.ContainsValue(clsPrintCtl.C_APP_ACROBAT) Then
                        rdoページ指定.Enabled = True
                        cbo開始ページ.Enabled = True
                        cbo終了ページ.Enabled = True
                    Else
                        rdoページ指定.Enabled = False
                        cbo開始ページ.Enabled = False
                        cbo終了ページ.Enabled = False
                    End If

                ' Visio, HTML and XML leave the page controls as s_FormInit set them.
                Case ".VSD"
                Case ".HTM", ".HTML"
                Case ".XML"
            End Select
            lst印刷対象.Enabled = False
        Else
            m_str選択区分 = "リスト"

            rdo全て.Enabled = False
            rdoページ指定.Enabled = False
            cbo開始ページ.Enabled = False
            cbo終了ページ.Enabled = False
            rdoアクティブシート.Enabled = False
            ' The list is enabled only for the types that show one; for any other type, list mode
            ' leaves every selector disabled.
            Select Case m_strExt
                Case ".XLS", ".XLSX", ".XLSM", ".VSD", ".PPT", ".PPTX", ".PPTM"
                    lst印刷対象.Enabled = True
                Case ".DOC"
                Case ".PDF"
                Case ".HTM", ".HTML"
                Case ".XML"
            End Select
        End If

    End Sub

End Class
