''' <summary>The main window as the program's start opens it.</summary>
Public Class StartTests

    <Fact>
    Public Sub Start_ListsPrintersWithDefaultAndRestoresSavedListThenSavesItOnClose()
        Dim strDir As String = NewFolder()
        Dim strDoc As String = Doc(strDir, "a.doc", 1)
        Dim strAdded As String = Path.Combine(strDir, "b.xls")
        ' The saved list holds one existing document, so start should restore exactly that list.
        Reset()
        WriteSJIS(SavedList, strDoc)
        Try
            RunMain({}, Sub(frm)
                            ' Both printers are listed, and the default one is selected.
                            Assert.Equal({"OfficePrinter", "Second"}, frm.cboPrinter.Items.Cast(Of String))
                            Assert.Equal("OfficePrinter", frm.cboPrinter.SelectedItem)
                            Assert.Equal({strDoc}, frm.lstFile.Items.Cast(Of String))
                            ' An item added while the window is open is written back on close,
                            ' after the restored one.
                            frm.lstFile.Items.Add(strAdded)
                        End Sub)
            Assert.Equal({strDoc, strAdded}, File.ReadAllLines(SavedList, SJIS))
        Finally
            ' Finally removes the saved list, so later start tests don't inherit it.
            File.Delete(SavedList)
        End Try
    End Sub

    <Fact>
    Public Sub Start_WithListSkipsCommentLinesAndTakesQuotedPaths()
        Dim strDir As String = NewFolder()
        Dim strDoc As String = Doc(strDir, "a.doc", 1)
        Dim strBook As String = Doc(strDir, "b b.xls", 1)
        Dim strList As String = Path.Combine(strDir, "list.txt")
        ' A line starting with ' is a comment and skipped, and a quoted path with a space is taken
        ' without its quotes. File order is kept: B, then A.
        WriteSJIS(strList, "' " & strDoc, """" & strBook & """", strDoc)
        Reset()
        RunMain({"/list", Win(strList)}, Sub(frm) Assert.Equal({strBook, strDoc}, frm.lstFile.Items.Cast(Of String)))
    End Sub

End Class
