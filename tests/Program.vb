Imports System.Reflection
Imports NPOI.HSSF.UserModel

' Windows Forms wants one window at a time here.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Opens the program's window as its start does, and answers the dialogs that a click opens.</summary>
Friend Module Program

    Function OpenMain() As Main
        Dim app As New Global.Excel自动合并工具.My.MyApplication
        app.GetType.GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim form = CType(app.GetType.GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app), Main)
        form.Show()
        Return form
    End Function

    ''' <summary>Clicks the button; each modal window it opens is handed to answer, then closed if still open.</summary>
    Sub ClickThrough(ByVal button As Button, Optional ByVal answer As Action(Of Form) = Nothing)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each dialog In Application.OpenForms.OfType(Of Form).Where(Function(f) f.Modal).ToList
                                           answer?.Invoke(dialog)
                                           If Not dialog.IsDisposed Then dialog.Close()
                                       Next
                                   End Sub
            timer.Start()
            button.PerformClick()
        End Using
    End Sub

    ''' <summary>选择文件夹, answering its dialog with the folder.</summary>
    Sub ChooseFolder(ByVal main As Main, ByVal folder As String)
        main.FolderBrowserDialog1.SelectedPath = folder
        ClickThrough(main.BtnFindDir)
    End Sub

    Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath, Path.GetRandomFileName)).FullName
    End Function

    ''' <summary>A workbook whose cell in row r (from 1) and column c (from 0) reads "tag r,c", over columns A to D and U.</summary>
    Sub MakeBook(ByVal file As String, ByVal tag As String)
        Dim book As New HSSFWorkbook
        Dim sheet = book.CreateSheet("Sheet1")
        For r = 1 To 8
            Dim row = sheet.CreateRow(r - 1)
            For Each c In {0, 1, 2, 3, 20}
                row.CreateCell(c).SetCellValue(tag & " " & r & "," & c)
            Next
        Next
        Using stream = IO.File.Create(file)
            book.Write(stream)
        End Using
    End Sub

    Function CellText(ByVal file As String, ByVal r As Integer, ByVal c As Integer) As String
        Using stream = IO.File.OpenRead(file)
            Return New HSSFWorkbook(stream).GetSheetAt(0).GetRow(r - 1)?.GetCell(c)?.ToString
        End Using
    End Function

End Module
