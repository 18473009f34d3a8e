' Stand-in for Excel itself (the COM server behind Microsoft.Office.Interop.Excel): the objects
' behind the interfaces of Interfaces.vb. ApplicationClass carries ProgId "Excel.Application", so
' CreateObject("Excel.Application") finds it once this assembly is loaded. Workbooks are kept in
' memory; SaveAs writes one with ClosedXML: each sheet under the name the code gave it, each cell
' as text (EXPORTA_EXCEL sets the whole sheet to "@" before writing any), autofitted columns widened
' to their longest text.

Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Runtime.InteropServices
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    <ProgId("Excel.Application")>
    <ComVisible(True)>
    Public Class ApplicationClass
        Implements _Application

        Private ReadOnly _workbooks As New WorkbooksClass()

        Public ReadOnly Property Workbooks As Workbooks Implements _Application.Workbooks
            Get
                Return _workbooks
            End Get
        End Property

        Public Property DisplayAlerts As Boolean = True Implements _Application.DisplayAlerts

        ''' <summary>No Excel process stands behind this class, so quitting leaves nothing running.</summary>
        Public Sub Quit() Implements _Application.Quit
        End Sub
    End Class

    Public Class WorkbooksClass
        Implements Workbooks

        Friend Sub New()
        End Sub

        Public Function Add(Optional Template As Object = Nothing) As _Workbook Implements Workbooks.Add
            Return New WorkbookClass()
        End Function
    End Class

    Public Class WorkbookClass
        Implements _Workbook

        Private ReadOnly _hojas As New SheetsClass()
        Private _archivo As String

        Friend Sub New()
            _hojas.Lista.Add(New WorksheetClass())
        End Sub

        Public ReadOnly Property Sheets As Sheets Implements _Workbook.Sheets
            Get
                Return _hojas
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Object Implements _Workbook.ActiveSheet
            Get
                Return _hojas.Lista(0)
            End Get
        End Property

        Public Sub SaveAs(Filename As Object) Implements _Workbook.SaveAs
            Escribe(Ruta(CStr(Filename)))
        End Sub

        Public Sub Save() Implements _Workbook.Save
            Escribe(_archivo)
        End Sub

        Public Sub Close() Implements _Workbook.Close
        End Sub

        Private Sub Escribe(archivo As String)
            Dim bytes As Byte()
            Using libro As New XLWorkbook()
                For Each hoja In _hojas.Lista
                    hoja.Vuelca(libro.Worksheets.Add(hoja.Name))
                Next
                Using ms As New MemoryStream()
                    ' Saved to a stream: ClosedXML refuses a file name ending in .xls, and Excel
                    ' writes its default format under whatever name it is given.
                    libro.SaveAs(ms)
                    bytes = ms.ToArray()
                End Using
            End Using
            File.WriteAllBytes(archivo, bytes)
            _archivo = archivo
        End Sub
    End Class

    Public Class SheetsClass
        Implements Sheets

        Friend ReadOnly Lista As New List(Of WorksheetClass)

        Friend Sub New()
        End Sub

        Default Public ReadOnly Property Item(Index As Object) As Object Implements Sheets.Item
            Get
                Return Lista.First(Function(h) String.Equals(h.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class WorksheetClass
        Implements _Worksheet

        Friend ReadOnly Valores As New Dictionary(Of Tuple(Of Integer, Integer), String)
        Friend ReadOnly Anchos As New Dictionary(Of Integer, Double)
        Friend FormatoHoja As String

        Friend Sub New()
        End Sub

        Public Property Name As String = "Hoja1" Implements _Worksheet.Name

        Public ReadOnly Property Cells As Range Implements _Worksheet.Cells
            Get
                Return New RangeClass(Me, 0, 0)
            End Get
        End Property

        Public ReadOnly Property Columns As Range Implements _Worksheet.Columns
            Get
                Return New RangeClass(Me, 0, 0)
            End Get
        End Property

        ''' <summary>Copies this sheet into a ClosedXML worksheet.</summary>
        Friend Sub Vuelca(ws As IXLWorksheet)
            If FormatoHoja IsNot Nothing Then ws.Style.NumberFormat.Format = FormatoHoja
            For Each par In Valores
                Dim celda = ws.Cell(par.Key.Item1, par.Key.Item2)
                celda.SetValue(Of String)(par.Value)
                celda.DataType = XLDataType.Text
            Next
            For Each par In Anchos
                ws.Column(par.Key).Width = par.Value
            Next
        End Sub
    End Class

    ''' <summary>
    ''' The whole sheet (Cells, Columns: row and column 0), one cell (Cells(row, column)) or one
    ''' column (Columns("H:H"): row 0).
    ''' </summary>
    Public Class RangeClass
        Implements Range

        Private ReadOnly _hoja As WorksheetClass
        Private ReadOnly _fila As Integer
        Private ReadOnly _columna As Integer

        Friend Sub New(hoja As WorksheetClass, fila As Integer, columna As Integer)
            _hoja = hoja
            _fila = fila
            _columna = columna
        End Sub

        Default Public Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object Implements Range.Item
            Get
                If ColumnIndex Is Nothing Then Return New RangeClass(_hoja, 0, Letras(CStr(RowIndex).Split(":"c)(0)))
                Return New RangeClass(_hoja, CInt(RowIndex), CInt(ColumnIndex))
            End Get
            Set(value As Object)
                Dim texto = Convert.ToString(value, CultureInfo.InvariantCulture)
                If texto <> "" Then _hoja.Valores(Tuple.Create(CInt(RowIndex), CInt(ColumnIndex))) = texto
            End Set
        End Property

        ''' <summary>Set on the whole sheet.</summary>
        Public WriteOnly Property NumberFormat As Object Implements Range.NumberFormat
            Set(value As Object)
                _hoja.FormatoHoja = CStr(value)
            End Set
        End Property

        Public ReadOnly Property EntireColumn As Range Implements Range.EntireColumn
            Get
                Return Me
            End Get
        End Property

        Public Function [Select]() As Object Implements Range.Select
            Return True
        End Function

        ''' <summary>Widens the column to its longest text (about one unit per character).</summary>
        Public Function AutoFit() As Object Implements Range.AutoFit
            Dim largos = _hoja.Valores.Where(Function(par) par.Key.Item2 = _columna).Select(Function(par) par.Value.Length).ToList()
            If largos.Count > 0 Then _hoja.Anchos(_columna) = Math.Min(255.0, largos.Max() + 2.0)
            Return True
        End Function

        ''' <summary>Column letters to a number: A = 1, Z = 26, AA = 27.</summary>
        Private Shared Function Letras(s As String) As Integer
            Dim n = 0
            For Each ch In s
                n = n * 26 + (AscW(ch) - AscW("A"c) + 1)
            Next
            Return n
        End Function
    End Class

    Friend Module Comun
        ''' <summary>A path with \ and / taken alike, turned into this system's separators.</summary>
        Friend Function Ruta(p As String) As String
            If Path.DirectorySeparatorChar = "/"c Then Return p.Replace("\"c, "/"c)
            Return p.Replace("/"c, "\"c)
        End Function
    End Module

End Namespace
