' Stand-in for the FarPoint Spread grid, which can't be had here. FpSpread shows a DataTable (its
' DataSource); SaveExcel hands on to NPOI for a real .xls; Save writes the sheet as XML and SaveHtml as
' an HTML table; PrintSheet renders the sheet's pages as images in a print preview, as there is no
' printer here.
Imports System.IO
Imports NPOI.HSSF.UserModel

Namespace FarPoint.Excel
    Public Enum ExcelSaveFlags
        SaveAsFiltered
    End Enum
End Namespace

Namespace FarPoint.Win.Spread

    Public Class FpSpread
        Inherits DataGridView

        Public ReadOnly ActiveSheet As SheetView

        Public Sub New()
            ActiveSheet = New SheetView(Me)
            Me.ReadOnly = True
            AllowUserToAddRows = False
        End Sub

        Friend ReadOnly Property Table() As DataTable
            Get
                Return If(TryCast(DataSource, DataTable), New DataTable("Sheet1"))
            End Get
        End Property

        Public Function SaveExcel(ByVal fileName As String, ByVal flags As FarPoint.Excel.ExcelSaveFlags) As Boolean
            Dim book As New HSSFWorkbook
            Dim sheet = book.CreateSheet("Sheet1")
            Dim header = sheet.CreateRow(0)
            For c As Integer = 0 To Table.Columns.Count - 1
                header.CreateCell(c).SetCellValue(Table.Columns(c).ColumnName)
            Next
            For r As Integer = 0 To Table.Rows.Count - 1
                Dim row = sheet.CreateRow(r + 1)
                For c As Integer = 0 To Table.Columns.Count - 1
                    Dim value As Object = Table.Rows(r)(c)
                    If IsNumeric(value) AndAlso Not TypeOf value Is String Then
                        row.CreateCell(c).SetCellValue(CDbl(value))
                    Else
                        row.CreateCell(c).SetCellValue(Convert.ToString(value))
                    End If
                Next
            Next
            Using stream As New FileStream(fileName, FileMode.Create)
                book.Write(stream)
            End Using
            Return True
        End Function

        ''' <summary>Writes the sheet as XML: with dataOnly the rows alone, else with their schema.</summary>
        Public Function Save(ByVal fileName As String, ByVal dataOnly As Boolean) As Boolean
            If Table.TableName = "" Then Table.TableName = "Sheet1"
            Table.WriteXml(fileName, IIf(dataOnly, XmlWriteMode.IgnoreSchema, XmlWriteMode.WriteSchema))
            Return True
        End Function

        ''' <summary>
        ''' Renders the sheet's rows as page images (letter size at 100 dpi, the column names atop each
        ''' page) and shows them in a print preview; there is no printer here.
        ''' </summary>
        Public Sub PrintSheet(ByVal sheet As Integer)
            Dim pages As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True}
            Dim nextRow As Integer = 0
            Do
                Dim page As New Bitmap(850, 1100)
                Using g As Graphics = Graphics.FromImage(page)
                    g.Clear(Color.White)
                    Dim y As Single = 100
                    For Each line As String() In {ActiveSheet.RowText(-1)}.Concat(Enumerable.Range(nextRow, Table.Rows.Count - nextRow).Select(Function(r) ActiveSheet.RowText(r)))
                        If y > 1000 Then Exit For
                        For c As Integer = 0 To line.Length - 1
                            g.DrawString(line(c), Font, Brushes.Black, 100 + 130 * c, y)
                        Next
                        If y > 100 Then nextRow += 1
                        y += Font.GetHeight(g) + 4
                    Next
                End Using
                pages.Controls.Add(New PictureBox With {.Image = page, .SizeMode = PictureBoxSizeMode.AutoSize})
            Loop While nextRow < Table.Rows.Count
            Using preview As New Form With {.Text = "Print preview", .Size = New Size(900, 700)}
                preview.Controls.Add(pages)
                preview.ShowDialog()
            End Using
        End Sub

    End Class

    Public Class SheetView

        Private ReadOnly Spread As FpSpread

        Friend Sub New(ByVal spreadParam As FpSpread)
            Spread = spreadParam
        End Sub

        ''' <summary>The cells of row index (-1: the column names) as text.</summary>
        Friend Function RowText(ByVal index As Integer) As String()
            Dim table As DataTable = Spread.Table
            Dim cells(table.Columns.Count - 1) As String
            For c As Integer = 0 To cells.Length - 1
                cells(c) = If(index < 0, table.Columns(c).ColumnName, Convert.ToString(table.Rows(index)(c)))
            Next
            Return cells
        End Function

        ''' <summary>Writes the sheet as an HTML table: the column names, then the rows.</summary>
        Public Function SaveHtml(ByVal fileName As String) As Boolean
            Dim rows As New List(Of String)
            For r As Integer = -1 To Spread.Table.Rows.Count - 1
                Dim tag As String = IIf(r < 0, "th", "td")
                rows.Add("<tr>" & String.Concat(RowText(r).Select(Function(cell) "<" & tag & ">" & Net.WebUtility.HtmlEncode(cell) & "</" & tag & ">")) & "</tr>")
            Next
            File.WriteAllText(fileName, "<html><body><table border=""1"">" & vbCrLf & String.Join(vbCrLf, rows) & vbCrLf & "</table></body></html>")
            Return True
        End Function

        ''' <summary>Copies the cells to the clipboard as tab-separated text, one line a row.</summary>
        Public Sub ClipboardCopy()
            Dim lines As New List(Of String)
            For r As Integer = 0 To Spread.Table.Rows.Count - 1
                lines.Add(String.Join(vbTab, RowText(r)))
            Next
            Clipboard.SetText(String.Join(vbCrLf, lines))
        End Sub

    End Class

End Namespace
