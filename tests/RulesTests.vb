''' <summary>The rules printing rests on: INI files, the log switches, /NoMsg, command-line parsing.</summary>
Public Class RulesTests

    <Fact>
    Public Sub Ini_MissingFileSectionAndKeyGiveDefaults_ChangedValueIsReadBackWithOtherLinesKept()
        ' Reset gives the INI path, and nothing is written to it yet, so these first reads show
        ' the class defaults: 文書リスト保持 reads SAVE and 拡張子フィルタ reads empty.
        Dim strIni As String = Reset()
        Dim objIni As New clsINI
        Assert.Equal("SAVE", objIni.全体.up文書リスト保持)
        Assert.Equal("", objIni.全体.up拡張子フィルタ)

        ' The file holds a comment line and an unknown key Other, has no [EXCEL] section and no
        ' error-log key, so one file covers a missing section and a missing key inside a present
        ' section.
        WriteSJIS(strIni, "; comment", "[全体]", "拡張子フィルタ=doc", "Other=1", "", "[LOG]", "出力有無_印刷ログ=yes")
        objIni = New clsINI
        ' Values come back upper-cased: "doc" reads "DOC" and "yes" reads "YES".
        Assert.Equal("DOC", objIni.全体.up拡張子フィルタ)
        Assert.Equal("YES", objIni.Log.up出力有無_印刷ログ)
        ' The absent [EXCEL] section gives ALL, and the absent error-log key under [LOG] gives NO.
        Assert.Equal("ALL", objIni.EXCEL.up印刷シート)
        Assert.Equal("NO", objIni.Log.up出力有無_エラーログ)

        ' Mixed-case values are assigned, and after Write the file itself holds them upper-cased
        ' ("pdf" is stored as PDF).
        objIni.全体.up拡張子フィルタ = "pdf"
        objIni.EXCEL.up印刷シート = "ActiveSheet"
        objIni.Write()
        objIni = New clsINI
        Assert.Equal("PDF", objIni.全体.up拡張子フィルタ)
        Assert.Equal("ACTIVESHEET", objIni.EXCEL.up印刷シート)
        ' The raw Shift-JIS lines show that Write changed only the 拡張子フィルタ line in place: the
        ' comment and Other keep their positions, and the 全体 header is not added a second time.
        Dim lines() As String = File.ReadAllLines(strIni, SJIS)
        Assert.Equal({"; comment", "[全体]", "拡張子フィルタ=PDF", "Other=1"}, lines.Take(4))
        Assert.Equal(1, lines.Count(Function(s) s = "[全体]"))
    End Sub

    <Fact>
    Public Sub Log_EachLevelIsWrittenOnlyWhenItsSwitchIsOn()
        Dim strIni As String = Reset()
        ' A fresh folder keeps log lines from earlier tests out of the Contains checks.
        gsLogFile = Path.Combine(NewFolder(), "print.log")
        ' The switches are swapped between calls, so the checks show logWrite follows the INI as
        ' it stands at each call. Info is written with the print switch on, Error is dropped with
        ' the error switch off, and Warning is dropped with the print switch off even though the
        ' error switch is on.
        WriteSJIS(strIni, "[LOG]", "出力有無_印刷ログ=YES", "出力有無_エラーログ=NO")
        clsLib.logWrite("印刷行", clsLib.E_LOGLEVEL.Info)
        clsLib.logWrite("エラー行", clsLib.E_LOGLEVEL.Error)
        WriteSJIS(strIni, "[LOG]", "出力有無_印刷ログ=NO", "出力有無_エラーログ=YES")
        clsLib.logWrite("警告行", clsLib.E_LOGLEVEL.Warning)
        clsLib.logWrite("エラー2行", clsLib.E_LOGLEVEL.Error)
        Dim strLog As String = ReadSJIS(gsLogFile)
        Assert.Contains("印刷行", strLog)
        Assert.DoesNotContain("エラー行", strLog)
        Assert.DoesNotContain("警告行", strLog)
        Assert.Contains("エラー2行", strLog)
    End Sub

    <Fact>
    Public Sub NoMsg_AnswersYesAndOkWithoutABoxAndLogsTheText()
        Dim strIni As String = Reset()
        gsLogFile = Path.Combine(NewFolder(), "print.log")
        WriteSJIS(strIni, "[LOG]", "出力有無_印刷ログ=YES", "出力有無_エラーログ=YES")
        ' The shared pobjCmd is what the message helpers consult, so /NoMsg set here reaches
        ' MsgYesNo and ErrMsg.
        pobjCmd.setCommandLine({"/p", "\tmp\a.doc", "/NoMsg"})
        ' Both log switches are YES so that the question and the error text can each be found in
        ' the log.
        Assert.Equal(MsgBoxResult.Yes, clsLib.MsgYesNo("続けますか？", MsgBoxStyle.YesNo, Nothing))
        Assert.Equal(MsgBoxResult.Ok, clsLib.ErrMsg("開けません"))
        Dim strLog As String = ReadSJIS(gsLogFile)
        Assert.Contains("続けますか？", strLog)
        Assert.Contains("開けません", strLog)
    End Sub

    ''' <summary>
    ''' A new clsCommandLine per case, so no flag from an earlier parse carries over.
    ''' </summary>
    Private Function Parse(ParamArray args() As String) As clsCommandLine
        Dim objCmd As New clsCommandLine
        objCmd.setCommandLine(args)
        Return objCmd
    End Function

    <Fact>
    Public Sub CommandLine_PrintFilesWithEveryOption()
        ' Every path after /p up to the next switch goes into upFile, and /page takes a start and
        ' an end number.
        Dim objCmd As clsCommandLine = Parse("/p", "\d\a.doc", "\d\b.xls", "/printer", "Second", "/page", "2", "3",
                                             "/ini", "\d\x.ini", "/log", "\d\x.log", "/NoMsg")
        Assert.True(objCmd.IsParmPrintFile)
        Assert.False(objCmd.IsParmPrintList)
        Assert.Equal({"\d\a.doc", "\d\b.xls"}, objCmd.upFile)
        Assert.Equal("Second", objCmd.upPrinter)
        Assert.Equal(2, objCmd.upPageStart)
        Assert.Equal(3, objCmd.upPageEnd)
        Assert.Equal("\d\x.ini", objCmd.upIniFile)
        Assert.Equal("\d\x.log", objCmd.upLogFile)
        Assert.True(objCmd.IsParmNoMsg)
    End Sub

    <Fact>
    Public Sub CommandLine_ListsAndPlainFiles()
        ' "-l" after /p turns the next path into a list file to print, kept in upPrintList(0).
        Dim objCmd As clsCommandLine = Parse("/p", "-l", "\d\list.txt")
        Assert.True(objCmd.IsParmPrintList)
        Assert.Equal("\d\list.txt", objCmd.upPrintList(0))

        ' /NoMsg counts only with /p: after /list it leaves IsParmNoMsg False.
        objCmd = Parse("/list", "\d\list.txt", "/NoMsg")
        Assert.True(objCmd.IsParmOpenList)
        Assert.False(objCmd.IsParmNoMsg)

        ' With no leading switch each argument, file or folder, is taken as something to open.
        objCmd = Parse("\d\a.doc", "\d\folder")
        Assert.True(objCmd.IsParmFile)
        Assert.Equal({"\d\a.doc", "\d\folder"}, objCmd.upFile)
    End Sub

    <Fact>
    Public Sub CommandLine_PageRange()
        ' A single number sets both ends (3 gives 3–3). An end of 0 becomes 999 (2, 0 gives
        ' 2–999), and an end below the start is raised to it (3, 2 gives 3–3).
        Dim objCmd As clsCommandLine = Parse("/p", "\d\a.doc", "/page", "3")
        Assert.Equal({3, 3}, {objCmd.upPageStart, objCmd.upPageEnd})
        objCmd = Parse("/p", "\d\a.doc", "/page", "2", "0")
        Assert.Equal({2, 999}, {objCmd.upPageStart, objCmd.upPageEnd})
        objCmd = Parse("/p", "\d\a.doc", "/page", "3", "2")
        Assert.Equal({3, 3}, {objCmd.upPageStart, objCmd.upPageEnd})
    End Sub

End Class
