' Print, Excel, XML, HTML and copy of the result grid.
Imports System.IO
Imports NPOI.HSSF.UserModel

''' <summary>
''' Each test fills the active editor's grid through MainWithRows, runs an output command, and
''' checks the preview, file or clipboard text it produced. Output file paths go through the Dialogs
''' queue into the save dialogs; since Answer records a dialog's description before its file name
''' box text, odd Seen positions hold the names the dialogs proposed. TempFile puts each file in its
''' own new folder, so no earlier file is there.
''' </summary>
Public Class OutputTests

    Private Shared Function MainWithRows(ByVal sql As String) As frmMain
        Dim main As frmMain = StartProgram("LocalClient")
        main.setsql(sql)
        main.ToolViewRunSQL.PerformClick()
        Return main
    End Function

    Private Shared Function TempFile(ByVal name As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(folder)
        Return Path.Combine(folder, name)
    End Function

    Public Sub PrintRendersTheRowsAsPagesInAPreview()
        ' The recursive query yields the numbers 1 to 100 as one column of 100 rows.
        Dim main As frmMain = MainWithRows("WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 100) SELECT i FROM n")
        Using dialogs As New Dialogs()
            main.ToolOutputPrint.PerformClick()
            ' Describe adds "page" for each PictureBox, so the preview caption followed by two
            ' "page" lines means 100 rows print as two pages.
            Check(dialogs.SeenText = "Print preview" & vbLf & "page" & vbLf & "page", "two pages for 100 rows: " & dialogs.SeenText)
        End Using
    End Sub

    Public Sub ExcelWritesTheColumnNamesAndEveryRow()
        Dim main As frmMain = MainWithRows("SELECT ORDER_ID, AMOUNT FROM ORDERS")
        Dim file As String = TempFile("orders.xls")
        Using dialogs As New Dialogs(file)
            main.mnuOutputXL.PerformClick()
            Check(dialogs.Seen(1) = "Untitled - 1.xls", "proposes the title + .xls: " & dialogs.SeenText)
        End Using
        Using stream As New FileStream(file, FileMode.Open)
            Dim sheet = New HSSFWorkbook(stream).GetSheetAt(0)
            Check(sheet.GetRow(0).GetCell(0).StringCellValue = "ORDER_ID" AndAlso sheet.GetRow(0).GetCell(1).StringCellValue = "AMOUNT", "column names")
            ' Row 0 holds the names, so LastRowNum 3 means three data rows in rows 1 to 3; numbers
            ' are written as numeric cells, not text.
            Check(sheet.LastRowNum = 3 AndAlso sheet.GetRow(3).GetCell(0).NumericCellValue = 12 AndAlso sheet.GetRow(1).GetCell(1).NumericCellValue = 250.5, "every row")
        End Using
        ' The export answers with the same path while lock holds it with FileShare.None, so
        ' writing fails and the last message box is expected to name the file.
        Using lock As New FileStream(file, FileMode.Open, FileAccess.Read, FileShare.None), dialogs As New Dialogs(file)
            main.mnuOutputXL.PerformClick()
            Check(dialogs.Seen.Last().StartsWith("Serduct SQL") AndAlso dialogs.Seen.Last().Contains(file), "a locked file: the error is shown: " & dialogs.SeenText)
        End Using
    End Sub

    Public Sub XmlAndHtmlExportsWriteTheRows()
        Dim main As frmMain = MainWithRows("SELECT NAME FROM CUSTOMER")
        Dim xml As String = TempFile("customers.xml"), htm As String = TempFile("customers.htm")
        Using dialogs As New Dialogs(xml, htm)
            main.mnuOutputXml.PerformClick()
            ' Runs the HTML export by its menu key; the second queued path answers its dialog,
            ' whose proposed name is Seen(3).
            main.MainMenuItemClick("FP_HTML_EXPORT")
            Check(dialogs.Seen(1) = "Untitled - 1.xml" AndAlso dialogs.Seen(3) = "Untitled - 1.htm", "proposed names: " & dialogs.SeenText)
        End Using
        Dim data As New DataSet
        data.ReadXml(xml)
        ' The XML file reads back into a DataSet whose first table has a NAME column holding the
        ' three customers in order.
        Check(String.Join(",", data.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r("NAME"))) = "Acme,Brill,Corda", "the rows as XML")
        Check(IO.File.ReadAllText(htm).Contains("<tr><th>NAME</th></tr>") AndAlso IO.File.ReadAllText(htm).Contains("<tr><td>Brill</td></tr>"), "the rows as an HTML table")
    End Sub

    Public Sub CopyPutsTheCellsOnTheClipboardTabSeparated()
        Dim main As frmMain = MainWithRows("SELECT ITEM_ID, DESCRIPTION FROM ITEM")
        main.MainMenuItemClick("FP_COPY")
        ' Cells within a row are separated by a tab and rows by CrLf, with no line break after the
        ' last row.
        Check(Clipboard.GetText() = "100" & vbTab & "Bolt" & vbCrLf & "101" & vbTab & "Nut", Clipboard.GetText())
    End Sub

End Class
