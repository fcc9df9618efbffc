Imports System.Text

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared set-up: a fresh program state, temporary folders, Shift_JIS files, and running the
''' program's own start (basStartUp.main) with a check on the main window once it is idle.
''' </summary>
Friend Module Helpers

    ''' <summary>The folder of AllPrint.exe, where the program keeps its INI and saved list.</summary>
    Friend ReadOnly AppDir As String = Path.GetDirectoryName(GetType(basStartUp).Assembly.Location)
    Friend ReadOnly SavedList As String = Path.Combine(AppDir, "_PrintList.$$$")
    Friend ReadOnly SJIS As Encoding = Encoding.GetEncoding("Shift_JIS")

    Friend Function NewFolder() As String
        Dim strDir As String = Path.Combine(Path.GetTempPath, "allprint-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(strDir)
        Return strDir
    End Function

    ''' <summary>A path as it is written on the command line, with \, as the program takes / for an option mark.</summary>
    Friend Function Win(ByVal path As String) As String
        Return path.Replace("/", "\")
    End Function

    Friend Sub WriteSJIS(ByVal path As String, ParamArray lines() As String)
        File.WriteAllLines(path, lines, SJIS)
    End Sub

    Friend Function ReadSJIS(ByVal path As String) As String
        Return If(File.Exists(path), File.ReadAllText(path, SJIS), "")
    End Function

    ''' <summary>Fresh globals as at a program start, with the INI file given (a new one in a temp folder by default).</summary>
    Friend Function Reset(Optional ByVal ini As String = Nothing) As String
        ' Mono's PrintDocument keeps the printer it was made with, so a run that changed the default
        ' doesn't restore it: each test starts from OfficePrinter.
        Process.Start("lpoptions", "-d OfficePrinter").WaitForExit()
        File.Delete(SavedList)
        pobjCmd = New clsCommandLine
        gstrIniFileName = If(ini, Path.Combine(NewFolder(), "AllPrint.ini"))
        gsLogFile = ""
        gbDocListOpen = False
        gbCancelFlg = False
        pstrOpenPrinter = Nothing
        gstrPDF_AppName = ""
        gbPDFPrintAction = False
        pb次の文書に印刷ページを引き継ぐ = False
        Return gstrIniFileName
    End Function

    ''' <summary>
    ''' Runs the program's start with args; once the main window is idle, check gets it and the
    ''' window is closed, as a user would close it.
    ''' </summary>
    Friend Sub RunMain(ByVal args() As String, ByVal check As Action(Of frmDocPrint))
        Dim failure As Exception = Nothing
        Dim done As Boolean = False
        Dim onIdle As EventHandler =
            Sub(sender, e)
                Dim frm As frmDocPrint = Application.OpenForms.OfType(Of frmDocPrint).FirstOrDefault
                If done OrElse frm Is Nothing OrElse Not frm.Visible Then Return
                done = True
                Try
                    check(frm)
                Catch ex As Exception
                    failure = ex
                End Try
                frm.Close()
            End Sub
        AddHandler Application.Idle, onIdle
        Try
            basStartUp.main(args)
        Finally
            RemoveHandler Application.Idle, onIdle
        End Try
        Assert.True(done, "the main window did not open")
        If failure IsNot Nothing Then Throw failure
    End Sub

    ''' <summary>Runs the program's start with args and returns the lines the stand-ins printed.</summary>
    Friend Function PrintLines(ParamArray args() As String) As String()
        Return Printed(Sub() basStartUp.main(args))
    End Function

    ''' <summary>Runs action and returns the lines the stand-ins printed.</summary>
    Friend Function Printed(ByVal action As Action) As String()
        Dim writer As New StringWriter
        Dim original As TextWriter = Console.Out
        Console.SetOut(writer)
        Try
            action()
        Finally
            Console.SetOut(original)
        End Try
        Return writer.ToString.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>A document of the stand-ins' plain model: text pages split by form feeds.</summary>
    Friend Function Doc(ByVal folder As String, ByVal name As String, Optional ByVal pages As Integer = 3) As String
        Dim strPath As String = Path.Combine(folder, name)
        File.WriteAllText(strPath, String.Join(vbFormFeed, Enumerable.Range(1, pages)))
        Return strPath
    End Function

    ''' <summary>
    ''' Runs action while the modal windows it opens get the replies in turn; a window with no reply
    ''' left is closed. Returns the windows' texts (a message box's message).
    ''' </summary>
    Friend Function Answering(ByVal replies() As Action(Of Form), ByVal action As Action) As List(Of String)
        Dim shown As New List(Of String)
        Dim queue As New Queue(Of Action(Of Form))(replies)
        Dim answered As New HashSet(Of Form)
        Dim objTimer As New Timer With {.Interval = 100}
        AddHandler objTimer.Tick,
            Sub(sender, e)
                For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray
                    If frm.Modal AndAlso frm.Visible AndAlso answered.Add(frm) Then
                        Dim field As Reflection.FieldInfo = frm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        shown.Add(If(field Is Nothing, frm.Text, CStr(field.GetValue(frm))))
                        Try
                            queue.Dequeue()(frm)
                        Catch ex As Exception
                            shown.Add("no reply: " & ex.Message)
                            frm.Close()
                        End Try
                    End If
                Next
            End Sub
        objTimer.Start()
        Try
            action()
        Finally
            objTimer.Dispose()
        End Try
        Return shown
    End Function

    ''' <summary>A reply that clicks the window's button of that text (a message box's OK, Yes, No, Cancel).</summary>
    Friend Function Click(ByVal text As String) As Action(Of Form)
        Return Sub(frm) frm.Controls.OfType(Of Button).First(Function(b) b.Text = text).PerformClick()
    End Function

    ''' <summary>Calls a private member of the window, as its own events do.</summary>
    Friend Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType.GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, args)
    End Function

    <System.Runtime.InteropServices.DllImport("libc")>
    Private Function dup(ByVal fd As Integer) As Integer
    End Function
    <System.Runtime.InteropServices.DllImport("libc")>
    Private Function dup2(ByVal oldfd As Integer, ByVal newfd As Integer) As Integer
    End Function

    ''' <summary>
    ''' Runs action with the process's standard output (file descriptor 1, where native code and
    ''' started programs write) sent to a file; returns what was written once the programs had time.
    ''' </summary>
    Friend Function NativeOutput(ByVal action As Action) As String
        Dim strFile As String = Path.Combine(NewFolder(), "out.txt")
        Using stream As New FileStream(strFile, FileMode.Create)
            Dim saved As Integer = dup(1)
            dup2(stream.SafeFileHandle.DangerousGetHandle.ToInt32, 1)
            Try
                action()
                Threading.Thread.Sleep(1000)
            Finally
                dup2(saved, 1)
            End Try
        End Using
        Return File.ReadAllText(strFile)
    End Function

End Module
