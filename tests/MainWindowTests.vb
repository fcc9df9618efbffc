''' <summary>The main window's list and printing, through frmDocPrint's own handlers.</summary>
Public Class MainWindowTests

    Private ReadOnly m_dir As String = NewFolder()
    ''' <summary>
    ''' Reset gives each test fresh globals and an INI path that is not written until a test writes
    ''' it.
    ''' </summary>
    Private ReadOnly m_ini As String = Reset()

    ''' <summary>
    ''' The rows as strings in list order, so assertions check order as well as content.
    ''' </summary>
    Private Function Items(ByVal frm As frmDocPrint) As String()
        Return frm.lstFile.Items.Cast(Of String).ToArray
    End Function

    ''' <summary>
    ''' Builds a FileDrop data object and calls the window's private drop handler through reflection
    ''' with a copy effect, as a real drop would.
    ''' </summary>
    Private Function Drop(ByVal frm As frmDocPrint, ParamArray files() As String) As Object
        Dim data As New DataObject(DataFormats.FileDrop, files)
        Return CallPrivate(frm, "EV_lstFile_DragDrop", frm.lstFile, New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Function

    <Fact>
    Public Sub Start_WithFilesAndFolderWalksTheFolderDropsDuplicatesAndFilters()
        ' The filter admits only doc and ppt, so c.xls in the folder is left out.
        WriteSJIS(m_ini, "[全体]", "拡張子フィルタ=doc,ppt")
        Dim strFolder As String = Path.Combine(m_dir, "docs")
        Directory.CreateDirectory(Path.Combine(strFolder, "sub"))
        Doc(strFolder, "b.doc")
        Doc(strFolder, "c.xls")
        Doc(Path.Combine(strFolder, "sub"), "d.ppt")
        Dim strDoc As String = Win(Doc(m_dir, "a.doc"))
        ' The second strDoc is dropped as a duplicate, and the folder's files follow the named
        ' file, sub/d.ppt before b.doc; Path.Combine on Mono joins with /, as the walked names
        ' appear.
        RunMain({strDoc, strDoc, Win(strFolder)},
                Sub(frm) Assert.Equal({strDoc, Path.Combine(Win(strFolder), "sub", "d.ppt"), Path.Combine(Win(strFolder), "b.doc")}, Items(frm)))
    End Sub

    <Fact>
    Public Sub Duplicates_AreKeptWhenAllowed()
        ' With this setting the same file may appear in the list twice.
        WriteSJIS(m_ini, "[全体]", "同一ファイルのリスト登録=YES")
        Dim strDoc As String = Win(Doc(m_dir, "a.doc"))
        RunMain({strDoc, strDoc}, Sub(frm) Assert.Equal({strDoc, strDoc}, Items(frm)))
    End Sub

    <Fact>
    Public Sub Drop_AddsFilesAndFoldersAndTheEleventhDocumentIsRefused()
        Dim files As New List(Of String)
        ' Nine files from the command line plus the folder's two make eleven, one over the
        ' ten-file limit.
        For i As Integer = 1 To 9
            files.Add(Win(Doc(m_dir, i & ".doc")))
        Next
        Dim strFolder As String = Path.Combine(m_dir, "more")
        Directory.CreateDirectory(strFolder)
        Doc(strFolder, "x.doc")
        Doc(strFolder, "y.doc")
        RunMain(files.ToArray,
                Sub(frm)
                    Dim shown As List(Of String) = Answering({Click("OK")}, Sub() Drop(frm, strFolder))
                    Assert.Equal(10, frm.lstFile.Items.Count)
                    ' Only one of the folder's two files gets in, as the list stops at ten rows.
                    Assert.Equal(1, Items(frm).Count(Function(s) s.StartsWith(strFolder)))
                    Assert.Contains("ファイルを10以上処理するにはライセンスを購入する必要があります。", shown)
                End Sub)
    End Sub

    <Fact>
    Public Sub List_SavedThenLoadedGivesTheSameListWithoutCommentLines()
        Dim strList As String = Path.Combine(m_dir, "list.lst")
        Dim strA As String = Doc(m_dir, "a.doc")
        Dim strB As String = Doc(m_dir, "b.xls")
        RunMain({}, Sub(frm)
                        frm.lstFile.Items.AddRange({strB, strA})
                        ' The list is saved in the order B, A; then a line starting with ' is
                        ' appended, which loading must skip as a comment.
                        CallPrivate(frm, "s_文書リストを保存_書き込み", strList)
                        File.AppendAllText(strList, "'" & strB & vbCrLf, SJIS)
                        frm.lstFile.Items.Clear()
                        CallPrivate(frm, "s_文書リストを開く_リストへ設定", strList)
                        ' The loaded list keeps the saved order and does not list B a second time.
                        Assert.Equal({strB, strA}, Items(frm))
                    End Sub)
    End Sub

    <Fact>
    Public Sub Order_UpDownAndSort()
        Dim strA As String = Doc(m_dir, "a.doc")
        Dim strB As String = Doc(m_dir, "b.doc")
        Dim strC As String = Doc(m_dir, "c.doc")
        RunMain({}, Sub(frm)
                        frm.lstFile.Items.AddRange({strC, strA, strB})
                        ' Row 2 is strB; moving it up gives C, B, A.
                        frm.lstFile.SetSelected(2, True)
                        frm.btn上へ.PerformClick()
                        Assert.Equal({strC, strB, strA}, Items(frm))
                        frm.btn下へ.PerformClick()
                        ' The first down moves strB back to the end; the second finds it already
                        ' last and leaves C, A, B.
                        frm.btn下へ.PerformClick()
                        Assert.Equal({strC, strA, strB}, Items(frm))
                        ' Sorting orders the paths by name, A, B, C, as they share one folder.
                        frm.btnソート.PerformClick()
                        Assert.Equal({strA, strB, strC}, Items(frm))
                    End Sub)
    End Sub

    <Fact>
    Public Sub Selection_SelectAllClearDeleteSelectedDeleteOneAndClear()
        Dim docs() As String = Enumerable.Range(1, 5).Select(Function(i) Doc(m_dir, i & ".doc")).ToArray
        RunMain({}, Sub(frm)
                        ' Dropped files come selected; Mono's multi-select list toggles a row that
                        ' is set selected again, so selecting all starts from none here. (Ctrl+A can't
                        ' be reached on Mono: its KeyValue keeps the modifier bits.)
                        Drop(frm, docs)
                        frm.btn全解除.PerformClick()
                        Assert.Equal(0, frm.lstFile.SelectedIndices.Count)
                        frm.btn全選択.PerformClick()
                        Assert.Equal(5, frm.lstFile.SelectedIndices.Count)
                        ' One row at a time: Mono's list doesn't move the other selected rows up
                        ' when a row above them is removed.
                        frm.lstFile.ClearSelected()
                        frm.lstFile.SetSelected(1, True)
                        ' Removes docs(1), leaving docs 0, 2, 3 and 4.
                        frm.btn選択文書削除.PerformClick()
                        frm.lstFile.SetSelected(0, True)
                        ' The Delete key goes through the list's key handler and removes docs(0).
                        CallPrivate(frm, "EV_lstFile_KeyDown", frm.lstFile, New KeyEventArgs(Keys.Delete))
                        Assert.Equal(docs.Skip(2), Items(frm))
                        frm.lstFile.SetSelected(1, True)
                        ' Row 1 is now docs(3), which this menu item removes.
                        frm.smnu１つ削除.PerformClick()
                        Assert.Equal({docs(2), docs(4)}, Items(frm))
                        frm.btnクリア.PerformClick()
                        Assert.Empty(Items(frm))
                    End Sub)
    End Sub

    <Fact>
    Public Sub Shell_ExplorerFolderPropertiesAndPrinterSettings()
        Dim strDoc As String = Doc(m_dir, "a.doc")
        RunMain({}, Sub(frm)
                        frm.lstFile.Items.Add(strDoc)
                        frm.lstFile.SetSelected(0, True)
                        frm.cboPrinter.SelectedItem = "Second"
                        ' The handlers start other programs, which write to the process's real
                        ' standard output, so NativeOutput captures descriptor 1 rather than
                        ' Console.Out.
                        Dim strOutput As String = NativeOutput(Sub()
                                                                   frm.btnExplorer.PerformClick()
                                                                   frm.smnuExplorerByPath.PerformClick()
                                                                   frm.smnuプロパティ.PerformClick()
                                                                   frm.btnプリンタ設定.PerformClick()
                                                               End Sub)
                        ' One explorer call gets no path and one gets the file's folder, each
                        ' ending its line with a newline.
                        Assert.Contains("explorer: " & vbLf, strOutput)
                        Assert.Contains("explorer: " & m_dir & vbLf, strOutput)
                        Assert.Contains("Properties: " & strDoc & vbLf, strOutput)
                        ' The printer settings open for the printer chosen in the combo box, not
                        ' the default.
                        Assert.Contains("PrinterProperties: Second" & vbLf, strOutput)
                    End Sub)
    End Sub

    <Fact>
    Public Sub Clipboard_CopiesThisSelectedAndAllNames()
        Dim docs() As String = Enumerable.Range(1, 3).Select(Function(i) Doc(m_dir, i & ".doc")).ToArray
        RunMain({}, Sub(frm)
                        frm.lstFile.Items.AddRange(docs)
                        frm.lstFile.SetSelected(0, True)
                        frm.lstFile.SetSelected(2, True)
                        ' With rows 0 and 2 selected, this item copies docs(0), the first selected
                        ' row.
                        frm.smnuClipこのファイル.PerformClick()
                        Assert.Equal(docs(0), Clipboard.GetText)
                        frm.smnuClip選択ファイル.PerformClick()
                        ' Selected names are joined with CRLF; all names are joined the same way
                        ' below.
                        Assert.Equal(docs(0) & vbCrLf & docs(2), Clipboard.GetText)
                        frm.smnuClip全てのファイル.PerformClick()
                        Assert.Equal(String.Join(vbCrLf, docs), Clipboard.GetText)
                    End Sub)
    End Sub

End Class
