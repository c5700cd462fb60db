' Stand-in for Excel's automation objects (there is no Excel and no COM here): only the members that
' frmAutomate and frmDownloadTemplete call, doing the cell work on .xlsx/.xlsm files with ClosedXML.

Public Class Application
    Public ReadOnly Property Workbooks As New Workbooks

    ' Excel's macro engine is the host's part and is not rebuilt: this runs nothing.
    Public Function Run(Macro As Object) As Object
        Return Nothing
    End Function

    Public Sub Quit()
    End Sub
End Class

Public Class Workbooks
    Public Function Open(Filename As String) As Workbook
        Filename = Filename.Replace("\"c, IO.Path.DirectorySeparatorChar)
        Return New Workbook(New XLWorkbook(Filename))
    End Function

    ' A new workbook with one sheet named Sheet1, as Excel makes it.
    Public Function Add() As Workbook
        Dim Book As New XLWorkbook()
        Book.Worksheets.Add("Sheet1")
        Return New Workbook(Book)
    End Function
End Class

Public Class Workbook
    Private ReadOnly Book As XLWorkbook

    Friend Sub New(Book As XLWorkbook)
        Me.Book = Book
    End Sub

    ' By name, ignoring case; a missing name throws.
    Public Function Worksheets(Name As String) As Worksheet
        Return New Worksheet(Book.Worksheet(Name))
    End Function

    ' To the path the workbook was opened from.
    Public Sub Save()
        Book.Save()
    End Sub

    Public Sub SaveAs(Filename As String, Optional FileFormat As Object = Nothing, Optional Password As Object = Nothing,
                      Optional WriteResPassword As Object = Nothing, Optional ReadOnlyRecommended As Object = Nothing,
                      Optional CreateBackup As Object = Nothing, Optional AccessMode As Object = Nothing)
        Book.SaveAs(Filename.Replace("\"c, IO.Path.DirectorySeparatorChar))
    End Sub

    ' Closes without saving, whatever SaveChanges says.
    Public Sub Close(Optional SaveChanges As Object = Nothing)
        Book.Dispose()
    End Sub
End Class

Public Class Worksheet
    Private ReadOnly Sheet As IXLWorksheet

    Friend Sub New(Sheet As IXLWorksheet)
        Me.Sheet = Sheet
    End Sub

    Public Function Range(Address As String) As Range
        Return New Range(Sheet.Range(Address.ToUpperInvariant()))
    End Function

    Public ReadOnly Property Cells As Cells
        Get
            Return New Cells(Sheet)
        End Get
    End Property

    Public ReadOnly Property Rows As Rows
        Get
            Return New Rows()
        End Get
    End Property

    ' As in Excel, protecting a protected sheet with its own password is no error; a wrong one throws.
    Public Sub Protect(Optional Password As Object = Nothing)
        Unprotect(Password)
        Sheet.Protect(CStr(Password))
    End Sub

    Public Sub Unprotect(Optional Password As Object = Nothing)
        If Sheet.IsProtected Then
            Sheet.Unprotect(CStr(Password))
        End If
    End Sub
End Class

Public Class Cells
    Private ReadOnly Sheet As IXLWorksheet

    Friend Sub New(Sheet As IXLWorksheet)
        Me.Sheet = Sheet
    End Sub

    Default Public ReadOnly Property Item(RowIndex As Object, ColumnIndex As Object) As Range
        Get
            Return New Range(Sheet.Cell(CInt(RowIndex), CInt(ColumnIndex)).AsRange())
        End Get
    End Property
End Class

Public Class Rows
    Public ReadOnly Property Count As Integer = XLHelper.MaxRowNumber
End Class

Public Class Range
    Private ReadOnly Rng As IXLRange

    Friend Sub New(Rng As IXLRange)
        Me.Rng = Rng
    End Sub

    ' An empty cell reads as Nothing; a number as Double, text as String, a date as Date, a logical value as Boolean.
    Public Property Value As Object
        Get
            Return CellValue(Rng.FirstCell())
        End Get
        Set(value As Object)
            If value Is Nothing Then
                Rng.Clear(XLClearOptions.Contents)
            Else
                Rng.Value = XLCellValue.FromObject(value, Globalization.CultureInfo.CurrentCulture)
            End If
        End Set
    End Property

    Public WriteOnly Property MergeCells As Boolean
        Set(value As Boolean)
            If value Then Rng.Merge() Else Rng.Unmerge()
        End Set
    End Property

    Public WriteOnly Property ColumnWidth As Double
        Set(value As Double)
            Rng.Worksheet.Columns(Rng.RangeAddress.FirstAddress.ColumnNumber, Rng.RangeAddress.LastAddress.ColumnNumber).Width = value
        End Set
    End Property

    Public WriteOnly Property HorizontalAlignment As XlHAlign
        Set(value As XlHAlign)
            If value = XlHAlign.xlHAlignCenter Then Rng.Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Center
        End Set
    End Property

    Public WriteOnly Property VerticalAlignment As XlVAlign
        Set(value As XlVAlign)
            If value = XlVAlign.xlVAlignCenter Then Rng.Style.Alignment.Vertical = XLAlignmentVerticalValues.Center
        End Set
    End Property

    Public WriteOnly Property WrapText As Boolean
        Set(value As Boolean)
            Rng.Style.Alignment.WrapText = value
        End Set
    End Property

    Public ReadOnly Property Font As Font
        Get
            Return New Font(Rng.Style.Font)
        End Get
    End Property

    Public ReadOnly Property Borders As Borders
        Get
            Return New Borders(Rng.Style.Border)
        End Get
    End Property

    ' xlUp: the nearest non-empty cell at or above this one in its column, else row 1.
    Public Function [End](Direction As XlDirection) As Range
        Dim Start As IXLCell = Rng.FirstCell()
        Dim Above = Rng.Worksheet.Column(Start.Address.ColumnNumber).CellsUsed(Function(c) c.Address.RowNumber <= Start.Address.RowNumber)
        Dim Found As Integer = If(Above.Any(), Above.Max(Function(c) c.Address.RowNumber), 1)
        Return New Range(Rng.Worksheet.Cell(Found, Start.Address.ColumnNumber).AsRange())
    End Function

    Public ReadOnly Property Row As Integer
        Get
            Return Rng.RangeAddress.FirstAddress.RowNumber
        End Get
    End Property

    Public ReadOnly Property EntireRow As Range
        Get
            Return New Range(Rng.Worksheet.Range(Row, 1, Rng.RangeAddress.LastAddress.RowNumber, XLHelper.MaxColumnNumber))
        End Get
    End Property

    ' The rows below move up.
    Public Sub Delete()
        Rng.Delete(XLShiftDeletedCells.ShiftCellsUp)
    End Sub

    ' The first cell, top to bottom, whose whole value reads as What does, ignoring case; else Nothing.
    Public Function Find(What As Object, Optional LookIn As Object = Nothing, Optional LookAt As Object = Nothing,
                         Optional SearchOrder As Object = Nothing, Optional SearchDirection As Object = Nothing) As Range
        Dim Text As String = CStr(What)
        Dim Hit As IXLCell = Rng.CellsUsed(Function(c) String.Equals(CStr(CellValue(c)), Text, StringComparison.OrdinalIgnoreCase)).
            OrderBy(Function(c) c.Address.RowNumber).ThenBy(Function(c) c.Address.ColumnNumber).FirstOrDefault()
        Return If(Hit Is Nothing, Nothing, New Range(Hit.AsRange()))
    End Function

    Private Shared Function CellValue(Cell As IXLCell) As Object
        If Cell.IsEmpty() Then Return Nothing
        Select Case Cell.DataType
            Case XLDataType.Number
                Return Cell.GetDouble()
            Case XLDataType.Text
                Return Cell.GetString()
            Case XLDataType.DateTime
                Return Cell.GetDateTime()
            Case XLDataType.Boolean
                Return Cell.GetBoolean()
            Case Else
                Return Cell.Value.ToString()
        End Select
    End Function
End Class

Public Class Font
    Private ReadOnly Style As IXLFont

    Friend Sub New(Style As IXLFont)
        Me.Style = Style
    End Sub

    Public WriteOnly Property Bold As Boolean
        Set(value As Boolean)
            Style.Bold = value
        End Set
    End Property

    Public WriteOnly Property Size As Double
        Set(value As Double)
            Style.FontSize = value
        End Set
    End Property

    Public WriteOnly Property Name As String
        Set(value As String)
            Style.FontName = value
        End Set
    End Property
End Class

Public Class Borders
    Private ReadOnly Style As IXLBorder

    Friend Sub New(Style As IXLBorder)
        Me.Style = Style
    End Sub

    ' xlContinuous: thin lines on every cell's edges.
    Public WriteOnly Property LineStyle As XlLineStyle
        Set(value As XlLineStyle)
            If value = XlLineStyle.xlContinuous Then
                Style.OutsideBorder = XLBorderStyleValues.Thin
                Style.InsideBorder = XLBorderStyleValues.Thin
            End If
        End Set
    End Property
End Class
