''' <summary>Printing from the main window, the per-document dialog and cancelling.</summary>
Public Class BatchPrintTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for each Fact, so every test gets its own empty
    ''' temporary folder for the documents it makes.
    ''' </summary>
    Private ReadOnly m_dir As String = NewFolder()
    ''' <summary>
    ''' Reset restores the program's globals and returns a new INI path in a separate temporary
    ''' folder; the file is only created when a test calls WriteSJIS, so a test that writes nothing
    ''' runs with no INI at all.
    ''' </summary>
    Private ReadOnly m_ini As String = Reset()

    ''' <summary>Opens the window with the files (all selected), lets act print, returns the printed lines.</summary>
    Private Function PrintFromWindow(ByVal files() As String, ByVal act As Action(Of frmDocPrint)) As String()
        ' Paths pass through Win so each / becomes \, as the program reads / as an option mark;
        ' Printed captures Console.Out while RunMain runs the program's start, calls act once the
        ' window is idle and then closes it, so the result is every printed line in order with
        ' empty lines removed.
        Return Printed(Sub() RunMain(files.Select(AddressOf Win).ToArray, act))
    End Function

    ''' <summary>
    ''' Builds the expected printed line; for example Line("Word", "/t/a.doc", "pages 1-1", 2,
    ''' "Second") gives "Word: \t\a.doc pages 1-1 copies 2 printer Second". OfficePrinter is the
    ''' default printer because Reset sets it with lpoptions.
    ''' </summary>
    Private Function Line(ByVal program As String, ByVal file As String, ByVal what As String, Optional ByVal copies As Integer = 1, Optional ByVal printer As String = "OfficePrinter") As String
        Return program & ": " & Win(file) & " " & what & " copies " & copies & " printer " & printer
    End Function

    ''' <summary>A reply to the per-document dialog: set it up, then OK.</summary>
    Private Function Confirm(ByVal setUp As Action(Of frm印刷確認)) As Action(Of Form)
        ' The form is cast to frm印刷確認, so this reply suits only that dialog; if a message box
        ' comes instead, the cast throws, and Answering records "no reply: ..." and closes the
        ' window.
        Return Sub(frm)
                   setUp(CType(frm, frm印刷確認))
                   ' OK is clicked only after setUp, so the dialog reads the choices made on it as
                   ' it closes.
                   CType(frm, frm印刷確認).btnOK.PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub Batch_AllCopiesRepeatTheSelectionOnTheChosenPrinterAfterTheConfirmMessage()
        ' With the per-document dialog off and the batch message on, the only modal window should
        ' be the confirm message, answered by the single OK.
        WriteSJIS(m_ini, "[全体]", "文書毎の確認ダイアログ表示=NO", "一括印刷時の確認メッセージ=YES")
        Dim strDoc As String = Doc(m_dir, "a.doc", 1)
        Dim strHtml As String = Doc(m_dir, "f.htm", 1)
        Dim shown As List(Of String) = Nothing
        Dim lines() As String = PrintFromWindow({strDoc, strHtml},
                                                Sub(frm)
                                                    frm.cboPrinter.SelectedItem = "Second"
                                                    frm.txt印刷部数.Text = "2"
                                                    ' PerformClick does not return while the message box
                                                    ' is modal; Answering's timer finds the box on a
                                                    ' later tick and clicks its OK.
                                                    shown = Answering({Click("OK")}, AddressOf frm.btn一括印刷.PerformClick)
                                                End Sub)
        ' A single entry also shows that no per-document dialog appeared.
        Assert.Equal({"印刷を行いますか？"}, shown)
        ' With no 部数印刷 setting, two copies mean the whole selection is printed twice in order,
        ' each line with copies 1, so the expected list is doc, html, doc, html, all on Second.
        Dim once() As String = {Line("Word", strDoc, "pages 1-1", 1, "Second"), Line("IE", strHtml, "page", 1, "Second")}
        Assert.Equal(once.Concat(once), lines)
    End Sub

    <Fact>
    Public Sub Batch_DocCopiesPrintEachDocumentTimesOver()
        ' 部数印刷=DOC applies the copy count per document instead of repeating the whole selection.
        WriteSJIS(m_ini, "[全体]", "文書毎の確認ダイアログ表示=NO", "部数印刷=DOC")
        Dim strDoc As String = Doc(m_dir, "a.doc", 1)
        Dim strXml As String = Doc(m_dir, "h.xml", 1)
        ' No replies are queued here, as no modal window is expected with the dialog off.
        Dim lines() As String = PrintFromWindow({strDoc, strXml},
                                                Sub(frm)
                                                    frm.txt印刷部数.Text = "2"
                                                    frm.btn一括印刷.PerformClick()
                                                End Sub)
        ' The Word line carries copies 2 once, while the XML printed through IE appears twice with
        ' copies 1, so how the count reaches the output depends on the document type.
        Assert.Equal({Line("Word", strDoc, "pages 1-1", 2), Line("IE", strXml, "page"), Line("IE", strXml, "page")}, lines)
    End Sub

    <Fact>
    Public Sub Batch_ZeroCopiesIsRefused()
        Dim strDoc As String = Doc(m_dir, "a.doc", 1)
        Dim shown As List(Of String) = Nothing
        Dim lines() As String = PrintFromWindow({strDoc},
                                                Sub(frm)
                                                    ' Zero copies must be refused before anything
                                                    ' prints: the only window is the error message and
                                                    ' no line is printed.
                                                    frm.txt印刷部数.Text = "0"
                                                    shown = Answering({Click("OK")}, AddressOf frm.btn一括印刷.PerformClick)
                                                End Sub)
        Assert.Equal({"印刷部数が正しく設定されていません。"}, shown)
        Assert.Empty(lines)
    End Sub

    <Fact>
    Public Sub Dialog_PageRangeIsCarriedToTheNextDocuments()
        ' The per-document dialog stays on, since the INI doesn't turn it off; DOC copies make the
        ' count apply per document.
        WriteSJIS(m_ini, "[全体]", "部数印刷=DOC")
        Dim strA As String = Doc(m_dir, "a.doc", 4)
        Dim strB As String = Doc(m_dir, "b.docx", 5)
        Dim strPdf As String = Doc(m_dir, "c.pdf", 5)
        Dim pages As Integer = 0
        ' Once asking stops, the PDF prints the carried range silently, each copy.
        Dim lines() As String = PrintFromWindow({strA, strB, strPdf},
            Sub(frm)
                frm.txt印刷部数.Text = "2"
                Answering({Confirm(Sub(dlg)
                                       ' The end-page list has one entry per page, so 4 for the
                                       ' four-page first document.
                                       pages = dlg.cbo終了ページ.Items.Count
                                       ' Choosing pages 2 to 3 and ticking the carry box makes the
                                       ' range apply to the documents after this one.
                                       dlg.rdoページ指定.Checked = True
                                       dlg.cbo開始ページ.SelectedItem = 2
                                       dlg.cbo終了ページ.SelectedItem = 3
                                       dlg.chk次の文書に引き継ぐ.Checked = True
                                   End Sub),
                           Confirm(Sub(dlg)
                                       ' The second dialog opens with the page-range choice
                                       ' already set, carried over from the first.
                                       Assert.True(dlg.rdoページ指定.Checked)
                                       ' Ticking this box stops the dialog for the remaining
                                       ' documents, so the PDF gets none and prints the carried
                                       ' range.
                                       dlg.chk次の文書から確認しない.Checked = True
                                   End Sub)},
                          AddressOf frm.btn一括印刷.PerformClick)
            End Sub)
        Assert.Equal(4, pages)
        ' Each Word line holds copies 2 once; the PDF, through Acrobat, prints two lines with
        ' copies 1; all three use pages 2-3, though the second document and the PDF have five
        ' pages.
        Assert.Equal({Line("Word", strA, "pages 2-3", 2), Line("Word", strB, "pages 2-3", 2),
                      Line("Acrobat", strPdf, "pages 2-3"), Line("Acrobat", strPdf, "pages 2-3")}, lines)
    End Sub

    <Fact>
    Public Sub Dialog_CopiesThatAreNotANumberAreRefused()
        Dim strDoc As String = Doc(m_dir, "a.doc", 1)
        Dim shown As List(Of String) = Nothing
        ' The clicks are posted to the dialog, so the message box the first opens is answered in turn;
        ' then a count is typed and OK clicked again.
        Dim lines() As String = PrintFromWindow({strDoc},
            Sub(frm) shown = Answering({Sub(dlg)
                                            ' The reply runs inside Answering's timer tick, so it
                                            ' must return without blocking; the clicks are
                                            ' therefore deferred with BeginInvoke.
                                            Dim dialog As frm印刷確認 = CType(dlg, frm印刷確認)
                                            dialog.txt印刷部数.Text = ""
                                            dialog.BeginInvoke(New MethodInvoker(Sub()
                                                                                     ' Try/Finally makes the second OK run even if the
                                                                                     ' first click throws, so the dialog still closes and
                                                                                     ' the batch goes on.
                                                                                     Try
                                                                                         dialog.btnOK.PerformClick()
                                                                                     Finally
                                                                                         dialog.txt印刷部数.Text = "2"
                                                                                         dialog.btnOK.PerformClick()
                                                                                     End Try
                                                                                 End Sub))
                                        End Sub, Click("OK")},
                                       AddressOf frm.btn一括印刷.PerformClick))
        ' shown starts with the dialog's own title; the last entry is the refusal message for the
        ' empty count.
        Assert.Equal("印刷部数が正しく設定されていません。", shown.Last)
        ' The count of 2 typed in the dialog appears in the Word line's copies, not as a second
        ' line.
        Assert.Equal({Line("Word", strDoc, "pages 1-1", 2)}, lines)
    End Sub

    <Fact>
    Public Sub Dialog_ActiveSheetAndChosenSheets()
        ' Each book has three pages, which the dialog lists as Sheet1 to Sheet3.
        Dim strBook As String = Doc(m_dir, "a.xls", 3)
        Dim strBook2 As String = Doc(m_dir, "b.xlsx", 3)
        Dim sheets() As String = Nothing
        Dim lines() As String = PrintFromWindow({strBook, strBook2},
            Sub(frm) Answering({Confirm(Sub(dlg) dlg.rdoアクティブシート.Checked = True),
                                Confirm(Sub(dlg)
                                            ' Captured from the second book's dialog; the first
                                            ' book's reply only picks the active sheet, which
                                            ' prints as Sheet1.
                                            sheets = dlg.lst印刷対象.Items.Cast(Of String).ToArray
                                            dlg.rdo選択区分_リスト.Checked = True
                                            ' The index is zero-based, so 1 chooses the second
                                            ' sheet, Sheet2.
                                            dlg.lst印刷対象.SetSelected(1, True)
                                        End Sub)},
                               AddressOf frm.btn一括印刷.PerformClick))
        Assert.Equal({"Sheet1", "Sheet2", "Sheet3"}, sheets)
        Assert.Equal({Line("Excel", strBook, "sheet Sheet1"), Line("Excel", strBook2, "sheet Sheet2")}, lines)
    End Sub

    <Fact>
    Public Sub Dialog_ChosenSlidesAndDrawingPages()
        ' Four pages make four slides; three pages make three drawing pages.
        Dim strDeck As String = Doc(m_dir, "c.ppt", 4)
        Dim strDrawing As String = Doc(m_dir, "d.vsd", 3)
        Dim lists As New List(Of String())
        ' The same reply serves both dialogs: it keeps the listed names and chooses the third
        ' entry, index 2.
        Dim choose As Action(Of frm印刷確認) = Sub(dlg)
                                                 lists.Add(dlg.lst印刷対象.Items.Cast(Of String).ToArray)
                                                 dlg.rdo選択区分_リスト.Checked = True
                                                 dlg.lst印刷対象.SetSelected(2, True)
                                             End Sub
        Dim lines() As String = PrintFromWindow({strDeck, strDrawing},
            Sub(frm) Answering({Confirm(choose), Confirm(choose)}, AddressOf frm.btn一括印刷.PerformClick))
        Assert.Equal({"Slide1", "Slide2", "Slide3", "Slide4"}, lists(0))
        Assert.Equal({"Page-1", "Page-2", "Page-3"}, lists(1))
        ' The third slide prints as the range 3-3, while the Visio page is printed by its name.
        Assert.Equal({Line("PowerPoint", strDeck, "slides 3-3"), Line("Visio", strDrawing, "page Page-3")}, lines)
    End Sub

    <Fact>
    Public Sub Dialog_SkipAndStopAsking()
        ' Three one-page documents: the first dialog is skipped and the second confirmed with
        ' asking turned off, so the third prints with no dialog.
        Dim docs() As String = Enumerable.Range(1, 3).Select(Function(i) Doc(m_dir, i & ".doc", 1)).ToArray
        Dim shown As List(Of String) = Nothing
        Dim lines() As String = PrintFromWindow(docs,
            Sub(frm) shown = Answering({Sub(dlg) CType(dlg, frm印刷確認).btnスキップ.PerformClick(),
                                        Confirm(Sub(dlg) dlg.chk次の文書から確認しない.Checked = True)},
                                       AddressOf frm.btn一括印刷.PerformClick))
        ' Only two windows appear: the dialogs of the first two documents.
        Assert.Equal(2, shown.Count)
        ' docs(0) was skipped, so only the second and third documents print.
        Assert.Equal({Line("Word", docs(1), "pages 1-1"), Line("Word", docs(2), "pages 1-1")}, lines)
    End Sub

    <Fact>
    Public Sub Dialog_StopEndsTheBatchAfterAsking()
        Dim docs() As String = Enumerable.Range(1, 2).Select(Function(i) Doc(m_dir, i & ".doc", 1)).ToArray
        Dim shown As List(Of String) = Nothing
        Dim lines() As String = PrintFromWindow(docs,
            Sub(frm) shown = Answering({Sub(dlg) CType(dlg, frm印刷確認).btn印刷中止.PerformClick(), Click("Yes")},
                                       AddressOf frm.btn一括印刷.PerformClick))
        ' The stop button asks before ending the batch; Yes ends it.
        Assert.Equal("印刷を終了しますか？", shown.Last)
        ' Stopping at the first dialog means neither document prints.
        Assert.Empty(lines)
    End Sub

    <Fact>
    Public Sub ProgressWindow_CancelStopsTheBatchAfterAsking()
        Dim docs() As String = Enumerable.Range(1, 2).Select(Function(i) Doc(m_dir, i & ".doc", 1)).ToArray
        Dim shown As List(Of String) = Nothing
        ' 印刷中止 in the progress window is clicked while the first document's dialog is open.
        Dim lines() As String = PrintFromWindow(docs,
            Sub(frm) shown = Answering({Confirm(Sub(dlg) CallPrivate(pobjPrintForm, "btnキャンセル_Click", Nothing, EventArgs.Empty)), Click("Yes")},
                                       AddressOf frm.btn一括印刷.PerformClick))
        Assert.Equal("印刷を終了しますか？", shown.Last)
        ' The cancel handler asks its question while the dialog is still open; after Yes, the
        ' reply's OK closes the dialog, so the first document still prints but the second never
        ' does.
        Assert.Equal({Line("Word", docs(0), "pages 1-1")}, lines)
    End Sub

    <Fact>
    Public Sub SinglePrint_FromTheListMenuAndTheFileMenu()
        ' With the dialog off, single-file printing runs with no modal window.
        WriteSJIS(m_ini, "[全体]", "文書毎の確認ダイアログ表示=NO")
        Dim docs() As String = Enumerable.Range(1, 3).Select(Function(i) Doc(m_dir, i & ".doc", 1)).ToArray
        Dim lines() As String = PrintFromWindow(docs,
                                                Sub(frm)
                                                    ' The window opens with every file selected, so the
                                                    ' selection is cleared before picking one row.
                                                    frm.lstFile.ClearSelected()
                                                    frm.lstFile.SetSelected(1, True)
                                                    ' The list's context-menu item prints only the
                                                    ' selected row; the file-menu item below does the
                                                    ' same for row 2.
                                                    frm.smnu印刷.PerformClick()
                                                    frm.lstFile.ClearSelected()
                                                    frm.lstFile.SetSelected(2, True)
                                                    frm.mnu印刷.PerformClick()
                                                End Sub)
        ' Each single print gives one line, for docs(1) and docs(2) only.
        Assert.Equal({Line("Word", docs(1), "pages 1-1"), Line("Word", docs(2), "pages 1-1")}, lines)
    End Sub

End Class
