' Stand-in for the FarPoint Spread grid, which can't be had here. FpSpread shows a DataTable (its
' DataSource); SaveExcel hands on to NPOI for a real .xls; Save writes the sheet as XML; PrintSheet
' renders the sheet's pages to a print preview, as there is no printer here.
Imports System.Drawing.Printing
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
                Return IIf(TypeOf DataSource Is DataTable, DataSource, New DataTable("Sheet1"))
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

        ''' <summary>Renders the sheet's rows as pages in a print preview.</summary>
        Public Sub PrintSheet(ByVal sheet As Integer)
            Dim doc As New PrintDocument
            Dim nextRow As Integer = 0
            AddHandler doc.PrintPage, Sub(sender As Object, e As PrintPageEventArgs)
                                          Dim y As Single = e.MarginBounds.Top
                                          Dim lineHeight As Single = Font.GetHeight(e.Graphics)
                                          e.Graphics.DrawString(String.Join(vbTab, ActiveSheet.RowText(-1)), Font, Brushes.Black, e.MarginBounds.Left, y)
                                          While nextRow < Table.Rows.Count AndAlso y + 2 * lineHeight < e.MarginBounds.Bottom
                                              y += lineHeight
                                              e.Graphics.DrawString(String.Join(vbTab, ActiveSheet.RowText(nextRow)), Font, Brushes.Black, e.MarginBounds.Left, y)
                                              nextRow += 1
                                          End While
                                          e.HasMorePages = nextRow < Table.Rows.Count
                                      End Sub
            Using preview As New PrintPreviewDialog
                preview.Document = doc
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
                cells(c) = IIf(index < 0, table.Columns(c).ColumnName, Convert.ToString(table.Rows(index)(c)))
            Next
            Return cells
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
