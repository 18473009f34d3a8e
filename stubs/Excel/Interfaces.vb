' Stand-in for the Microsoft.Office.Interop.Excel interop assembly: the interfaces that
' Form18.Exporta_Excel.vb (EXPORTA_EXCEL) uses, with only the members it calls. The objects
' behind them are in Excel.vb: an application class with ProgId "Excel.Application" (found by
' CreateObject("Excel.Application")) whose workbooks SaveAs writes as real .xlsx content.
' EXPORTA_EXCEL runs with Option Strict Off: the objects that Range's default property and Sheets
' return are used late bound (.Select(), .entirecolumn.autofit).

Namespace Microsoft.Office.Interop.Excel

    Public Interface _Application
        ReadOnly Property Workbooks As Workbooks
        ''' <summary>False: SaveAs replaces an existing file without asking.</summary>
        Property DisplayAlerts As Boolean
        Sub Quit()
    End Interface

    Public Interface Workbooks
        ''' <summary>A new workbook with one sheet, "Hoja1" (as Spanish Excel names it).</summary>
        Function Add(Optional Template As Object = Nothing) As _Workbook
    End Interface

    Public Interface _Workbook
        ReadOnly Property Sheets As Sheets
        ReadOnly Property ActiveSheet As Object
        ''' <summary>Writes the workbook to exactly this file name (xlsx content whatever the extension).</summary>
        Sub SaveAs(Filename As Object)
        Sub Save()
        Sub Close()
    End Interface

    Public Interface Sheets
        ''' <summary>A sheet by name (without regard to case).</summary>
        Default ReadOnly Property Item(Index As Object) As Object
    End Interface

    Public Interface _Worksheet
        Property Name As String
        ReadOnly Property Cells As Range
        ReadOnly Property Columns As Range
    End Interface

    Public Interface Range
        ''' <summary>
        ''' On Cells: Cells(row, column), get (a one-cell Range) or set (the cell's value). On
        ''' Columns: Columns("H:H"), one whole column.
        ''' </summary>
        Default Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object
        ''' <summary>Excel number format, "@" being text.</summary>
        WriteOnly Property NumberFormat As Object
        ReadOnly Property EntireColumn As Range
        Function [Select]() As Object
        Function AutoFit() As Object
    End Interface

End Namespace
