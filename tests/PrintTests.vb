''' <summary>Command-line printing of each type through basStartUp, and the rules it rests on.</summary>
Public Class PrintTests

    Private ReadOnly m_dir As String = NewFolder()
    ''' <summary>
    ''' m_ini lies inside m_dir, so m_dir must be declared first: field initializers run in
    ''' declaration order.
    ''' </summary>
    Private ReadOnly m_ini As String = Reset(Path.Combine(m_dir, "AllPrint.ini"))
    Private ReadOnly m_log As String = Path.Combine(m_dir, "print.log")

    Public Sub New()
        ' Every test starts with print and error logging on; a test that rewrites the INI replaces
        ' these lines unless it repeats them.
        WriteSJIS(m_ini, "[LOG]", "出力有無_印刷ログ=YES", "出力有無_エラーログ=YES")
    End Sub

    ''' <summary>The arguments with this test's INI and log, and /NoMsg.</summary>
    Private Function Args(ParamArray values() As String) As String()
        ' For example Args("/p", x) gives "/p", x, "/ini", ini, "/log", log, "/NoMsg", so every
        ' run has its own INI and log and shows no message.
        Return values.Concat({"/ini", Win(m_ini), "/log", Win(m_log), "/NoMsg"}).ToArray
    End Function

    Private Function Print(ParamArray values() As String) As String()
        Return PrintLines(Args(values))
    End Function

    ''' <summary>
    ''' Copies are always 1 in these lines, as no test here sets a count.
    ''' </summary>
    Private Function Line(ByVal program As String, ByVal file As String, ByVal what As String, Optional ByVal printer As String = "OfficePrinter") As String
        Return program & ": " & Win(file) & " " & what & " copies 1 printer " & printer
    End Function

    <Fact>
    Public Sub Word_PrintsThePageRangeAndLogsIt()
        Dim strDoc As String = Doc(m_dir, "a.doc", 4)
        ' /page 2 3 on a four-page document prints pages 2 to 3; the log gets a start line and an
        ' OK line for the file.
        Assert.Equal({Line("Word", strDoc, "pages 2-3")}, Print("/p", Win(strDoc), "/page", "2", "3"))
        Dim strLog As String = ReadSJIS(m_log)
        Assert.Contains("印刷開始：" & Win(strDoc), strLog)
        Assert.Contains("印刷 OK ：" & Win(strDoc), strLog)
    End Sub

    <Fact>
    Public Sub Excel_PrintsEverySheet()
        Dim strBook As String = Doc(m_dir, "b.xlsx", 2)
        ' With no /page the whole book is printed, shown as pages 1-2 for two pages.
        Assert.Equal({Line("Excel", strBook, "pages 1-2")}, Print("/p", Win(strBook)))
    End Sub

    <Fact>
    Public Sub PowerPoint_PrintsOnePage()
        Dim strDeck As String = Doc(m_dir, "c.pptx", 4)
        ' A single /page value prints just that slide, as 3-3.
        Assert.Equal({Line("PowerPoint", strDeck, "slides 3-3")}, Print("/p", Win(strDeck), "/page", "3"))
    End Sub

    <Fact>
    Public Sub Visio_PrintsTheDrawing()
        Dim strDrawing As String = Doc(m_dir, "d.vsd", 2)
        Assert.Equal({Line("Visio", strDrawing, "pages 1-2")}, Print("/p", Win(strDrawing)))
    End Sub

    <Fact>
    Public Sub Pdf_PrintsThroughAcrobatFromAPageToTheEnd()
        Dim strPdf As String = Doc(m_dir, "e.pdf", 3)
        ' An end page of 0 runs to the last page, so 2 0 on three pages gives 2-3.
        Assert.Equal({Line("Acrobat", strPdf, "pages 2-3")}, Print("/p", Win(strPdf), "/page", "2", "0"))
    End Sub

    <Fact>
    Public Sub Pdf_WithoutAcrobatPrintsThroughTheReaderWithPrinterDriverAndPort()
        Dim strPdf As String = Doc(m_dir, "e.pdf", 3)
        Dim strBin As String = NewFolder()
        ' The program folder is copied without AcrobatStub.dll, so the run there has no Acrobat
        ' and prints through the reader instead.
        For Each strFile As String In Directory.GetFiles(AppDir)
            If Path.GetFileName(strFile) <> "AcrobatStub.dll" Then
                File.Copy(strFile, Path.Combine(strBin, Path.GetFileName(strFile)))
            End If
        Next
        ' Mono splits the arguments as a shell does, so each is quoted to keep its \.
        Dim info As New ProcessStartInfo("mono", "AllPrint.exe """ & String.Join(""" """, Args("/p", Win(strPdf))) & """")
        ' A separate process started in the copied folder loads the program from there; reading
        ' its output to the end before WaitForExit keeps a full pipe from blocking it.
        info.WorkingDirectory = strBin
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using objProcess As Process = Process.Start(info)
            Dim strOutput As String = objProcess.StandardOutput.ReadToEnd
            objProcess.WaitForExit()
            ' The reader line names the printer together with its driver and port.
            Assert.Contains("PdfReader: " & Win(strPdf) & " printer OfficePrinter driver Local Raw Printer port ", strOutput)
        End Using
    End Sub

    <Fact>
    Public Sub FolderIsWalkedAndAMissingFileIsSkipped()
        Dim strFolder As String = Path.Combine(m_dir, "docs")
        Directory.CreateDirectory(Path.Combine(strFolder, "sub"))
        Doc(strFolder, "a.doc", 1)
        Doc(Path.Combine(strFolder, "sub"), "c.ppt", 1)
        Dim strMissing As String = Path.Combine(m_dir, "missing.doc")
        ' A folder and a missing file on one command line; the lines are sorted below, as the walk
        ' order is not part of this test.
        Dim lines() As String = Print("/p", Win(strFolder), Win(strMissing))
        ' Mono joins the found names to the folder with /.
        Assert.Equal({"PowerPoint: " & Path.Combine(Win(strFolder), "sub", "c.ppt") & " slides 1-1 copies 1 printer OfficePrinter",
                      "Word: " & Path.Combine(Win(strFolder), "a.doc") & " pages 1-1 copies 1 printer OfficePrinter"}, lines.OrderBy(Function(s) s))
        ' The missing file is logged as a SKIP while the others still print.
        Assert.Contains("印刷SKIP：" & Win(strMissing), ReadSJIS(m_log))
    End Sub

    <Fact>
    Public Sub PrintList_SkipsCommentsAndMissingEntries()
        Dim strDoc As String = Doc(m_dir, "a.doc", 1)
        Dim strList As String = Path.Combine(m_dir, "list.txt")
        ' The list has a comment line starting with ', the same path in quotes, and a missing
        ' file; only the quoted entry prints, without its quotes.
        WriteSJIS(strList, "'" & strDoc, """" & strDoc & """", Path.Combine(m_dir, "none.doc"))
        Assert.Equal({"Word: " & strDoc & " pages 1-1 copies 1 printer OfficePrinter"}, Print("/p", "-l", Win(strList)))
        Assert.Contains("印刷SKIP：" & Path.Combine(m_dir, "none.doc"), ReadSJIS(m_log))
    End Sub

    <Fact>
    Public Sub PageRange_IsCarriedToEachPresentationAndClippedToItsSlides()
        Dim strLong As String = Doc(m_dir, "long.ppt", 12)
        Dim strShort As String = Doc(m_dir, "short.ppt", 8)
        ' The range 10-15 is clipped to the 12 slides of long.ppt, and short.ppt with 8 slides
        ' prints nothing, as the range begins past its end.
        Assert.Equal({Line("PowerPoint", strLong, "slides 10-12")}, Print("/p", Win(strLong), Win(strShort), "/page", "10", "15"))
    End Sub

    <Fact>
    Public Sub ExtensionFilter_SkipsOtherTypes()
        ' The [LOG] print setting is repeated because WriteSJIS replaces what the constructor
        ' wrote.
        WriteSJIS(m_ini, "[全体]", "拡張子フィルタ=doc", "[LOG]", "出力有無_印刷ログ=YES")
        Dim strDoc As String = Doc(m_dir, "a.doc", 1)
        Dim strBook As String = Doc(m_dir, "b.xls", 1)
        Assert.Equal({Line("Word", strDoc, "pages 1-1")}, Print("/p", Win(strDoc), Win(strBook)))
        Assert.Contains("印刷SKIP：" & Win(strBook), ReadSJIS(m_log))
    End Sub

    <Fact>
    Public Sub FailingDocument_DoesNotStopTheRestUnderNoMsg()
        Dim strBroken As String = Path.Combine(m_dir, "broken.doc")
        ' "x" with a null character makes a document that fails; under /NoMsg the failure is
        ' logged as NG and the next file still prints.
        File.WriteAllText(strBroken, "x" & vbNullChar)
        Dim strDoc As String = Doc(m_dir, "a.doc", 1)
        Assert.Equal({Line("Word", strDoc, "pages 1-1")}, Print("/p", Win(strBroken), Win(strDoc)))
        Assert.Contains("印刷 NG ：" & Win(strBroken), ReadSJIS(m_log))
    End Sub

    <Fact>
    Public Sub Printer_IsMadeTheDefaultForTheRunAndAnUnknownOneIsRefused()
        Dim strDoc As String = Doc(m_dir, "a.doc", 1)
        Assert.Equal({Line("Word", strDoc, "pages 1-1", "Second")}, Print("/p", Win(strDoc), "/printer", "Second"))
        ' The first run made Second the default; Reset brings back OfficePrinter and fresh globals
        ' while keeping this INI and so its log settings.
        Reset(m_ini)
        Assert.Empty(Print("/p", Win(strDoc), "/printer", "NoSuch"))
        ' The log holds the message with the unknown printer's name on the next line.
        Assert.Contains("選択しているプリンタがありません。" & vbCrLf & "NoSuch", ReadSJIS(m_log))
    End Sub

    <Fact>
    Public Sub DropPrint_SearchesTheSubfoldersOfAHiddenFolder()
        WriteSJIS(m_ini, "[全体]", "文書毎の確認ダイアログ表示=NO")
        ' Mono reports a folder whose name starts with a dot as hidden as well.
        Dim strFolder As String = Path.Combine(m_dir, ".drop")
        Dim strDoc As String = Doc(Directory.CreateDirectory(Path.Combine(strFolder, "sub")).FullName, "a.doc", 1)
        ' The program's start is not run here, so the globals it would fill are set by hand:
        ' ghtAppExist from f_GetExistApp and a new progress window.
        ghtAppExist = clsPrintCtl.f_GetExistApp()
        pobjPrintForm = New frmPrint
        Dim shown As List(Of String) = Nothing
        ' No replies are queued, so any modal window would be recorded and closed; none is
        ' expected.
        Dim lines() As String = Printed(Sub() shown = Answering({}, Sub() Assert.True(New clsPrintCtl().af_DropPrint(strFolder))))
        Assert.Empty(shown)
        ' The file in the subfolder of the dotted folder is found and printed.
        Assert.Equal({"Word: " & strDoc & " pages 1-1 copies 1 printer OfficePrinter"}, lines)
    End Sub

    <Fact>
    Public Sub ListPrint_StopAfterAFailureEndsEveryPass()
        ' ALL copies with no per-document dialog; f_ListPrint is given two copies.
        WriteSJIS(m_ini, "[全体]", "文書毎の確認ダイアログ表示=NO", "部数印刷=ALL")
        Dim strBroken As String = Path.Combine(m_dir, "broken.doc")
        File.WriteAllText(strBroken, "x" & vbNullChar)
        Dim strDoc As String = Doc(m_dir, "a.doc", 1)
        ghtAppExist = clsPrintCtl.f_GetExistApp()
        Dim shown As List(Of String) = Nothing
        ' The broken document fails first: OK answers its error, then Yes answers whether to end,
        ' and neither pass prints anything.
        Dim lines() As String = Printed(Sub() shown = Answering({Click("OK"), Click("Yes")},
                                                                 Sub() Call New clsPrintCtl().f_ListPrint(New ArrayList({strBroken, strDoc}), 2)))
        pobjPrintForm.umEnd()
        Assert.Equal("印刷を終了しますか？", shown.Last)
        ' Exactly two messages: no second failure and no further question.
        Assert.Equal(2, shown.Count)
        Assert.Empty(lines)
    End Sub

    <Fact>
    Public Sub CloseApp_QuitsAndReleasesTheBrowser()
        WriteSJIS(m_ini, "[全体]", "文書毎の確認ダイアログ表示=NO")
        Dim strHtml As String = Doc(m_dir, "f.htm", 1)
        ghtAppExist = clsPrintCtl.f_GetExistApp()
        Dim objCtl As New clsPrintCtl
        ' f_PrintOut prints the page through IE with one copy.
        Assert.Equal({"IE: " & strHtml & " page copies 1 printer OfficePrinter"}, Printed(Sub() objCtl.f_PrintOut(strHtml, 1, False)))
        objCtl.f_CloseApp()
        ' Closing the applications drops the reference to the browser.
        Assert.Null(objCtl.m_tExistApp.oIE)
    End Sub

    <Fact>
    Public Sub Licence_WarnsFromTheEleventhFile()
        Dim files As New List(Of String)
        For i As Integer = 1 To 10
            files.Add(Win(Doc(m_dir, i & ".doc", 1)))
        Next
        Print({"/p"}.Concat(files).ToArray)
        ' Ten files are within the limit, so the log has no licence message.
        Assert.DoesNotContain("ライセンス", ReadSJIS(m_log))
        files.Add(Win(Doc(m_dir, "11.doc", 1)))
        ' Reset clears the globals of the first run, keeping the same INI and log.
        Reset(m_ini)
        ' All eleven files still print, but the log now holds the licence warning.
        Assert.Equal(11, Print({"/p"}.Concat(files).ToArray).Length)
        Assert.Contains("ライセンスを購入する必要があります", ReadSJIS(m_log))
    End Sub

End Class
