''' <summary>
''' Checks that picking a folder shows its path, lists its workbooks but not the template or an
''' earlier summary, copies the first listed file over the template and enables merging; that an
''' empty folder clears the list and disables merging; and that each mode enables only its own
''' inputs.
''' </summary>
Public Class FolderTests

    <Fact>
    Public Sub ChoosingAFolderListsItsWorkbooksAndCopiesTheFirstAsTemplate()
        Dim folder = NewFolder()
        MakeBook(Path.Combine(folder, "a.xls"), "a")
        MakeBook(Path.Combine(folder, "b.xls"), "b")
        ' A template and a summary left by an earlier run stay out of the list.
        MakeBook(Path.Combine(folder, "模板.xls"), "old")
        MakeBook(Path.Combine(folder, "数据汇总结果.xls"), "old")
        Using main = OpenMain()
            ChooseFolder(main, folder)
            Assert.Equal(folder, main.TBDir.Text)
            Assert.Equal({"a.xls", "b.xls"}, main.LBFiles.Items.Cast(Of String).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
            ' The template now holds the first listed file's bytes, not the old one made above.
            Assert.Equal(File.ReadAllBytes(main.LBFiles.Items(0).ToString), File.ReadAllBytes(Path.Combine(folder, "模板.xls")))
            Assert.True(main.BtnTotal.Enabled)

            ChooseFolder(main, NewFolder())
            Assert.Empty(main.LBFiles.Items)
            Assert.False(main.BtnTotal.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub OnlyTheChosenModesInputsAreEditable()
        Using main = OpenMain()
            main.RBLine.Checked = True
            Assert.True(main.NC0.Enabled And main.NC1.Enabled)
            Assert.False(main.TB0.Enabled Or main.TB1.Enabled)
            main.RBCell.Checked = True
            Assert.True(main.TB0.Enabled And main.TB1.Enabled)
            Assert.False(main.NC0.Enabled Or main.NC1.Enabled)
        End Using
    End Sub

End Class
