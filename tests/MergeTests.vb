Imports System.ComponentModel

Public Class MergeTests

    ''' <summary>A window with a folder of workbooks a, b and c chosen; the list holds them in the folder's order.</summary>
    Private Shared Function ChooseBooks() As Main
        Dim folder = NewFolder()
        For Each tag In {"a", "b", "c"}
            MakeBook(Path.Combine(folder, tag & ".xls"), tag)
        Next
        Dim main = OpenMain()
        ChooseFolder(main, folder)
        Return main
    End Function

    ''' <summary>
    ''' Test books are named after their tags, so this gives each listed file's tag in list order,
    ''' and the expected texts are built from these.
    ''' </summary>
    Private Shared Function Tags(ByVal main As Main) As String()
        Return main.LBFiles.Items.Cast(Of String).Select(AddressOf Path.GetFileNameWithoutExtension).ToArray
    End Function

    ''' <summary>Merges; the last step, opening the summary, throws under Mono.</summary>
    Private Shared Function Merge(ByVal main As Main) As List(Of String)
        Dim captions As New List(Of String)
        ' Each dialog the merge opens is recorded by its caption, and a merge that stops before
        ' the final step fails the Throws check.
        Assert.Throws(Of Win32Exception)(Sub() ClickThrough(main.BtnTotal, Sub(dialog) captions.Add(dialog.Text)))
        Return captions
    End Function

    <Fact>
    Public Sub ByCellRangeStacksEachFilesBlockBelowTheTemplateRows()
        Using main = ChooseBooks()
            Dim folder = main.TBDir.Text
            main.TB1.Text = "P5"
            Assert.Equal({"完成"}, Merge(main))
            Dim t = Tags(main)
            Dim summary = Path.Combine(folder, "数据汇总结果.xls")
            ' The summary starts as a copy of the first listed file, so rows outside the merged
            ' blocks read t(0).
            Assert.Equal(t(0) & " 3,2", CellText(summary, 3, 2))
            For i = 0 To 2
                ' Each file gives rows 4 and 5, and file i lands at rows 4+2i and 5+2i; for
                ' example, file 2's row 5 becomes summary row 9.
                Assert.Equal(t(i) & " 4,0", CellText(summary, 4 + 2 * i, 0))
                Assert.Equal(t(i) & " 5,3", CellText(summary, 5 + 2 * i, 3))
            Next
            ' Column U (index 20) lies past P, so row 6 keeps the template's text there, although
            ' file 1's block fills columns A to P of that row.
            Assert.Equal(t(0) & " 6,20", CellText(summary, 6, 20))
            Dim log = File.ReadAllLines(Path.Combine(folder, "Log.txt"))
            Assert.Equal(3, log.Count(Function(l) l.StartsWith("√")))
            Assert.False(File.Exists(Path.Combine(folder, "模板.xls")))
        End Using
    End Sub

    <Fact>
    Public Sub ByRowsCopiesTheChosenRowsOverAllColumns()
        Using main = ChooseBooks()
            Dim folder = main.TBDir.Text
            main.RBLine.Checked = True
            main.NC0.Value = 2
            main.NC1.Value = 3
            Merge(main)
            Dim t = Tags(main)
            Dim summary = Path.Combine(folder, "数据汇总结果.xls")
            For i = 0 To 2
                ' Rows 2 to 3 of each file stack from row 2 across every column, column U
                ' included; file 1 lands at rows 4 and 5.
                Assert.Equal(t(i) & " 2,0", CellText(summary, 2 + 2 * i, 0))
                Assert.Equal(t(i) & " 3,20", CellText(summary, 3 + 2 * i, 20))
            Next
            ' Three blocks of two rows fill rows 2 to 7, so row 8 keeps the template's text.
            Assert.Equal(t(0) & " 8,0", CellText(summary, 8, 0))
        End Using
    End Sub

    <Fact>
    Public Sub WithoutTemplateNothingIsMerged()
        Using main = ChooseBooks()
            Dim folder = main.TBDir.Text
            File.Delete(Path.Combine(folder, "模板.xls"))
            Dim captions As New List(Of String)
            ' No Win32Exception is expected here, because without a template the merge stops after
            ' this one message and no summary is written or opened.
            ClickThrough(main.BtnTotal, Sub(dialog) captions.Add(dialog.Text))
            Assert.Equal({"未找到汇总模板文件"}, captions)
            Assert.False(File.Exists(Path.Combine(folder, "数据汇总结果.xls")))
            Assert.False(File.Exists(Path.Combine(folder, "Log.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub AFileThatIsNotAWorkbookIsLoggedAndTheOthersMerged()
        Using main = ChooseBooks()
            Dim folder = main.TBDir.Text
            File.WriteAllText(main.LBFiles.Items(1).ToString, "not a workbook")
            Merge(main)
            Dim t = Tags(main)
            Dim log = File.ReadAllLines(Path.Combine(folder, "Log.txt"))
            ' The unreadable file gets a × line and the next file gets a √ line, each with the
            ' number shown before its path.
            Assert.Contains("×5：" & main.LBFiles.Items(1).ToString, log)
            Assert.Contains("√6：" & main.LBFiles.Items(2).ToString, log)
            ' File 2's row 4 lands at row 6, right after file 0's block, so the failed file takes
            ' up no rows.
            Assert.Equal(t(2) & " 4,0", CellText(Path.Combine(folder, "数据汇总结果.xls"), 6, 0))
        End Using
    End Sub

End Class
