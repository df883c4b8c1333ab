' Builds a summary workbook through Excel automation by copying the same block of rows from every
' .xls workbook in a chosen folder into one sheet, stacking each file's block below the one
' before. Choosing a folder lists the source files and copies the first of them as the template.
' Merging opens that template in one hidden Excel instance and each source in turn in a second,
' copies the block's values across, logs each file to a text file in the folder, saves the summary
' and deletes the template. The radio buttons choose between a typed cell range and a pair of row
' numbers, and the merge reads whichever mode is checked.
Imports Microsoft.Office.Interop
Imports System.IO

Public Class Main
    Private Sub BtnFindDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFindDir.Click
        '程序支持用户选择某个文件夹，然后搜索该目录下的所有模板xls文件存储到LBFiles中，如果搜索到的Items大于0，则BtnTotal.Enabled = True。
        FolderBrowserDialog1.ShowDialog(Me)
        LBFiles.Items.Clear()

        If (Not String.IsNullOrEmpty(FolderBrowserDialog1.SelectedPath)) Then
            TBDir.Text = FolderBrowserDialog1.SelectedPath
            Dim strFiles As String()
            strFiles = Directory.GetFiles(TBDir.Text, "*.xls")
            LBFiles.Items.AddRange(strFiles)
            ' GetFiles returns full paths in this folder, so the same combined paths match and
            ' remove the template and any earlier summary; Remove does nothing when an item is
            ' absent.
            LBFiles.Items.Remove(Path.Combine(TBDir.Text, "模板.xls"))
            LBFiles.Items.Remove(Path.Combine(TBDir.Text, "数据汇总结果.xls"))
            If LBFiles.Items.Count > 0 Then
                ' The first workbook listed is copied as the template, overwriting any older copy,
                ' so the summary keeps the sources' layout.
                File.Copy(LBFiles.Items(0).ToString, TBDir.Text & "\模板.xls", True)
            End If
        End If

        ' The merge button follows the list count, so an empty folder or an unset path leaves it
        ' disabled.
        If LBFiles.Items.Count > 0 Then
            BtnTotal.Enabled = True
        Else
            BtnTotal.Enabled = False
        End If

    End Sub

    Private Sub BtnTotal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTotal.Click
        ' xlsApp holds the template the summary is built in, while xlsApp1 opens each source
        ' workbook one at a time.
        Dim xlsApp As New Excel.Application
        Dim xlsApp1 As New Excel.Application


        Dim iFile As Integer
        Dim iRowsPerFile As Integer
        Dim iMerged As Integer
        Dim strStartCol As String, strEndCol As String

        Dim strStartRow As String, strEndRow As String
        Dim strLogFile As String = TBDir.Text & "\Log.txt"
        Dim Fi As New IO.FileInfo(strLogFile)


        xlsApp.Visible = False
        xlsApp1.Visible = False

        ' Without a template both instances are shut down before anything is logged or read.
        If File.Exists(TBDir.Text & "\模板.xls") Then
            xlsApp.Workbooks.Open(TBDir.Text & "\模板.xls")
        Else
            MsgBox("未找到""模板.xls""文件，应用程序未能成功自动创建""模板.xls""文件，请将手动创建模板文件数据合并文件夹。", MsgBoxStyle.OkOnly, "未找到汇总模板文件")
            xlsApp.Quit()
            xlsApp1.Quit()
            xlsApp = Nothing
            xlsApp1 = Nothing
            Return
        End If

        ' The bar's value is set to the zero-based file index, so the last file fills it.
        ToolStripProgressBar1.Maximum = LBFiles.Items.Count - 1

        Dim sWText As IO.StreamWriter
        sWText = Fi.AppendText
        sWText.WriteLine("----------------------------------------------")
        sWText.WriteLine("合并：" & Now.ToString)

        '开始确定要合并的数据在表中的行列号
        If RBCell.Checked Then
            ' Only digits are kept, so "A4" yields row "4". The letters left over become the
            ' column in strStartCol.
            strStartRow = System.Text.RegularExpressions.Regex.Replace(TB0.Text, "\D", "")
            strEndRow = System.Text.RegularExpressions.Regex.Replace(TB1.Text, "\D", "")
            strStartCol = Strings.Left(TB0.Text, TB0.Text.Length - strStartRow.Length)
            strEndCol = Strings.Left(TB1.Text, TB1.Text.Length - strEndRow.Length)
            ' For example, "A4" to "F6" gives columns A to F, rows 4 to 6, and 3 rows per file.
            iRowsPerFile = CInt(strEndRow) - CInt(strStartRow) + 1
        Else
            strStartRow = CStr(CInt(NC0.Value))
            strEndRow = CStr(CInt(NC1.Value))
            ' Columns A to IV cover the full 256-column width of an .xls sheet, so whole rows are
            ' copied.
            strStartCol = "a"
            strEndCol = "iv"
            iRowsPerFile = CInt(NC1.Value - NC0.Value) + 1
        End If

        LBFiles.SelectedIndex = 0
        For iFile = 0 To LBFiles.Items.Count - 1
            If File.Exists(LBFiles.Items(iFile).ToString) Then
                Try
                    xlsApp1.Workbooks.Open(LBFiles.Items(iFile).ToString)
                    xlsApp1.Worksheets(1).Activate()

                    If RBCell.Checked Then
                        ' File i lands at its start and end rows plus i times the rows per file:
                        ' with rows 4 to 6, file 2 fills rows 10 to 12. Assigning value copies
                        ' values, not formatting.
                        xlsApp.ActiveSheet.range(strStartCol & (CInt(strStartRow) + iFile * iRowsPerFile).ToString & ":" & strEndCol & (CInt(strEndRow) + iFile * iRowsPerFile).ToString).value = xlsApp1.ActiveSheet.range(TB0.Text & ":" & TB1.Text).value
                    Else
                        xlsApp.ActiveSheet.range(strStartCol & (CInt(strStartRow) + iFile * iRowsPerFile).ToString & ":" & strEndCol & (CInt(strEndRow) + iFile * iRowsPerFile).ToString).value = xlsApp1.ActiveSheet.range(strStartCol & strStartRow & ":" & strEndCol & strEndRow).value
                    End If
                    ' Closing the source workbook before the next file is opened keeps only one
                    ' source open at a time.
                    xlsApp1.Workbooks.Close()
                    xlsApp1.DisplayAlerts = False
                    ' A tick line is written on success and a cross line when opening or copying
                    ' throws; files that no longer exist get no line.
                    sWText.WriteLine("√" & (4 + iFile).ToString & "：" & LBFiles.Items(iFile).ToString)
                    iMerged += 1
                    LBFiles.SelectedIndex = iFile
                Catch ex As Exception
                    Beep()
                    sWText.WriteLine("×" & (4 + iFile).ToString & "：" & LBFiles.Items(iFile).ToString)
                End Try
            End If
            ' The bar advances for every file, including ones skipped as missing.
            ToolStripProgressBar1.Value = iFile
        Next

        sWText.WriteLine("==============================================")
        sWText.Close()

        xlsApp1.Quit()
        xlsApp1 = Nothing
        xlsApp.DisplayAlerts = False
        ' With alerts off, an existing summary file is replaced without a prompt.
        xlsApp.ActiveWorkbook.SaveAs(TBDir.Text & "\数据汇总结果.xls")

        ' The count reported is files merged times rows per file, so 5 merged files of 3 rows
        ' report 15.
        MsgBox("操作完成，本目录下共有 " & LBFiles.Items.Count.ToString & " 个文件，合并记录数 " & (iMerged * iRowsPerFile).ToString & " 条" & "（每文件仅复制" + iRowsPerFile.ToString + "条有效数据）！", MsgBoxStyle.OkOnly, "完成")

        xlsApp.Visible = True
        xlsApp.Workbooks.Close()
        xlsApp.Quit()
        xlsApp = Nothing

        ToolStripProgressBar1.Value = 0

        ' The template is only needed during the merge; the saved summary is then opened with its
        ' default program.
        File.Delete(TBDir.Text & "\模板.xls")
        Process.Start(TBDir.Text & "\数据汇总结果.xls")

    End Sub

    ''' <summary>
    ''' End stops the whole application at once instead of closing the form normally.
    ''' </summary>
    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        End
    End Sub
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Opens a fixed web address with the system's default handler.
        System.Diagnostics.Process.Start("http://contact.example/msgrd?V=1&Uin=10000000&Site=contact.example/10000000&Menu=yes")
    End Sub

    Private Sub BtnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAbout.Click
        Dim about As New About
        about.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when closed, so it is disposed here.
        about.Dispose()
    End Sub

    ''' <summary>
    ''' One handler serves both buttons and enables only the inputs for the checked mode.
    ''' </summary>
    Private Sub RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBCell.CheckedChanged, RBLine.CheckedChanged
        NC0.Enabled = RBLine.Checked
        NC1.Enabled = RBLine.Checked
        TB0.Enabled = RBCell.Checked
        TB1.Enabled = RBCell.Checked
    End Sub

End Class
