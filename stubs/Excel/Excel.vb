' Stand-in for the Excel automation types (Microsoft.Office.Interop.Excel) that the export
' buttons drive through CreateObject("Excel.Application"). It hands the work on to ClosedXML,
' so the saved file is a real .xlsx. Only the members the export code calls are here.
Imports System.Runtime.InteropServices
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    <ComVisible(True), ProgId("Excel.Application")>
    Public Class Application
        Public Visible As Boolean
        Public ReadOnly Workbooks As New Workbooks(Me)
        Friend ActiveSheet As Worksheet

        ''' <summary>A cell of the active sheet; setting it sets the cell's value.</summary>
        Public Property Cells(ByVal row As Integer, ByVal col As Integer) As Object
            Get
                Return ActiveSheet.Cells(row, col)
            End Get
            Set(ByVal value As Object)
                ActiveSheet.Cells(row, col) = value
            End Set
        End Property

        ''' <summary>The block of the active sheet between two cells, given as ranges or as "a1" names.</summary>
        Public Function Range(ByVal cell1 As Object, ByVal cell2 As Object) As Range
            Dim sheet As IXLWorksheet = ActiveSheet.Sheet
            Return New Range(sheet.Range(CellOf(sheet, cell1), CellOf(sheet, cell2)))
        End Function

        Private Shared Function CellOf(ByVal sheet As IXLWorksheet, ByVal cell As Object) As IXLCell
            If TypeOf cell Is Range Then Return CType(cell, Range).XL.FirstCell()
            Return sheet.Cell(CStr(cell).ToUpperInvariant())
        End Function

        ''' <summary>Ends the automation session; each workbook is closed on its own.</summary>
        Public Sub Quit()
            ActiveSheet = Nothing
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly app As Application
        Friend Sub New(ByVal owner As Application)
            app = owner
        End Sub
        Public Function Open(ByVal fileName As String) As Workbook
            Dim book As New Workbook(New XLWorkbook(fileName))
            app.ActiveSheet = New Worksheet(book.XL.Worksheet(1))
            Return book
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly XL As XLWorkbook
        Friend Sub New(ByVal book As XLWorkbook)
            XL = book
        End Sub
        ''' <summary>A sheet by its name, whatever its case.</summary>
        Public ReadOnly Property Worksheets(ByVal name As String) As Worksheet
            Get
                For Each sheet As IXLWorksheet In XL.Worksheets
                    If String.Equals(sheet.Name, name, StringComparison.OrdinalIgnoreCase) Then Return New Worksheet(sheet)
                Next
                Throw New COMException("Worksheet not found: " & name)
            End Get
        End Property
        Public Sub Close(ByVal saveChanges As Boolean)
            If saveChanges Then XL.Save()
            XL.Dispose()
        End Sub
    End Class

    Public Class Worksheet
        Friend ReadOnly Sheet As IXLWorksheet
        Friend Sub New(ByVal ws As IXLWorksheet)
            Sheet = ws
        End Sub
        ''' <summary>Reads as the cell's range. Text is set as text, without the leading ' that marks
        ''' text in Excel; other values keep their type.</summary>
        Public Property Cells(ByVal row As Integer, ByVal col As Integer) As Object
            Get
                Return New Range(Sheet.Cell(row, col).AsRange())
            End Get
            Set(ByVal value As Object)
                Dim text As String = TryCast(value, String)
                If text IsNot Nothing Then
                    Sheet.Cell(row, col).SetValue(If(text.StartsWith("'"), text.Substring(1), text))
                Else
                    Sheet.Cell(row, col).Value = value
                End If
            End Set
        End Property
    End Class

    Public Class Range
        Friend ReadOnly XL As IXLRange
        Public ReadOnly Font As Font
        Public ReadOnly Borders As Borders
        Friend Sub New(ByVal r As IXLRange)
            XL = r
            Font = New Font(r)
            Borders = New Borders(r)
        End Sub
        Public WriteOnly Property ColumnWidth As Double
            Set(ByVal value As Double)
                XL.Worksheet.Columns(XL.FirstColumn().ColumnNumber(), XL.LastColumn().ColumnNumber()).Width = value
            End Set
        End Property
        ''' <summary>Excel's numbers: 1 general, 2 left, 3 centre, 4 right.</summary>
        Public WriteOnly Property HorizontalAlignment As Integer
            Set(ByVal value As Integer)
                Dim align() As XLAlignmentHorizontalValues = {XLAlignmentHorizontalValues.General, XLAlignmentHorizontalValues.Left, XLAlignmentHorizontalValues.Center, XLAlignmentHorizontalValues.Right}
                XL.Style.Alignment.Horizontal = align(value - 1)
            End Set
        End Property
    End Class

    Public Class Font
        Private ReadOnly r As IXLRange
        Friend Sub New(ByVal range As IXLRange)
            r = range
        End Sub
        Public WriteOnly Property Bold As Boolean
            Set(ByVal value As Boolean)
                r.Style.Font.Bold = value
            End Set
        End Property
        Public WriteOnly Property Size As Double
            Set(ByVal value As Double)
                r.Style.Font.FontSize = value
            End Set
        End Property
    End Class

    Public Class Borders
        Private ReadOnly r As IXLRange
        Friend Sub New(ByVal range As IXLRange)
            r = range
        End Sub
        ''' <summary>1 (continuous) draws a thin line round every cell of the range; other values clear it.</summary>
        Public WriteOnly Property LineStyle As Integer
            Set(ByVal value As Integer)
                Dim style As XLBorderStyleValues = If(value = 1, XLBorderStyleValues.Thin, XLBorderStyleValues.None)
                r.Style.Border.OutsideBorder = style
                r.Style.Border.InsideBorder = style
            End Set
        End Property
    End Class
End Namespace
