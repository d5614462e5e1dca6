' Stands in for the Infragistics WinForms controls: the grid's Excel exporter (writes the workbook with NPOI).
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.XSSF.UserModel

Namespace Infragistics.Documents.Excel
    ''' <summary>
    ''' Only two formats exist here. The Infragistics enum also has the macro-enabled and template
    ''' variants of the 2007 format.
    ''' </summary>
    Public Enum WorkbookFormat
        Excel97To2003
        Excel2007
    End Enum
End Namespace

Namespace Infragistics.Win.UltraWinGrid.ExcelExport
    Public Class ExportStartedEventArgs
        Inherits CancelEventArgs
        Friend Sub New(layout As UltraGridLayout, rows As RowsCollection)
            Me.Layout = layout
            Me.Rows = rows
        End Sub
        ''' <summary>A copy of the grid's layout used for the export only.</summary>
        Public ReadOnly Property Layout As UltraGridLayout
        Public ReadOnly Property Rows As RowsCollection
    End Class

    Public Class ExportEndedEventArgs
        Inherits EventArgs
        Friend Sub New(canceled As Boolean)
            Me.Canceled = canceled
        End Sub
        Public ReadOnly Property Canceled As Boolean
    End Class

    Public Class UltraGridExcelExporter
        Inherits Component
        Public Event ExportStarted As EventHandler(Of ExportStartedEventArgs)
        Public Event ExportEnded As EventHandler(Of ExportEndedEventArgs)
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub

        ''' <summary>Writes the grid's rows, one sheet column per visible column of the export layout, headed by captions.</summary>
        Public Sub Export(grid As UltraGrid, fileName As String, format As Infragistics.Documents.Excel.WorkbookFormat)
            ' Only band 0 is written, as flat rows of raw cell values with one fixed date format.
            ' The Infragistics exporter also writes child bands and carries the grid's formats and
            ' appearance into the sheet.
            Dim started As New ExportStartedEventArgs(grid.DisplayLayout.Clone(), grid.Rows)
            RaiseEvent ExportStarted(Me, started)
            If started.Cancel Then
                RaiseEvent ExportEnded(Me, New ExportEndedEventArgs(True))
                Return
            End If
            Dim cols = started.Layout.Bands(0).Columns.InDisplayOrder().FindAll(Function(c) Not c.Hidden)
            Dim book As IWorkbook = If(format = Infragistics.Documents.Excel.WorkbookFormat.Excel97To2003, New HSSFWorkbook(), CType(New XSSFWorkbook(), IWorkbook))
            Dim sheet = book.CreateSheet("Sheet1")
            Dim dateStyle = book.CreateCellStyle()
            dateStyle.DataFormat = book.CreateDataFormat().GetFormat("yyyy-mm-dd")
            Dim head = sheet.CreateRow(0)
            For c = 0 To cols.Count - 1
                head.CreateCell(c).SetCellValue(cols(c).Header.Caption)
            Next
            For r = 0 To grid.Rows.Count - 1
                Dim line = sheet.CreateRow(r + 1)
                For c = 0 To cols.Count - 1
                    Dim v = grid.Rows(r).Cells(cols(c).Key).Value
                    If v Is Nothing OrElse IsDBNull(v) Then Continue For
                    Dim cell = line.CreateCell(c)
                    If TypeOf v Is Boolean Then
                        cell.SetCellValue(CBool(v))
                    ElseIf TypeOf v Is Date Then
                        cell.SetCellValue(CDate(v))
                        cell.CellStyle = dateStyle
                    ElseIf TypeOf v Is Decimal OrElse TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Short Then
                        cell.SetCellValue(CDbl(v))
                    Else
                        cell.SetCellValue(v.ToString())
                    End If
                Next
            Next
            Using fs = File.Create(fileName)
                book.Write(fs)
            End Using
            RaiseEvent ExportEnded(Me, New ExportEndedEventArgs(False))
        End Sub
    End Class
End Namespace
