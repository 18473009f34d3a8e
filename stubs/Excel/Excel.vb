' Stand-in for Excel itself (the COM server behind Microsoft.Office.Interop.Excel): the objects
' behind the interfaces of Interfaces.vb. ApplicationClass carries ProgId "Excel.Application", so
' CreateObject("Excel.Application") finds it once this assembly is loaded. Workbooks are kept in
' memory; SaveAs writes one with ClosedXML: each sheet under the name the code gave it, each cell
' as the code set it (text where the number format is "@"), autofitted columns widened to their
' longest text.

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
        Private _cerrado As Boolean

        Friend Sub New()
            _hojas.Lista.Add(New WorksheetClass(Me, "Hoja1"))
        End Sub

        Friend ReadOnly Property Hojas As SheetsClass
            Get
                Return _hojas
            End Get
        End Property

        Public ReadOnly Property Sheets As Sheets Implements _Workbook.Sheets
            Get
                Abierto()
                Return _hojas
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Object Implements _Workbook.ActiveSheet
            Get
                Abierto()
                Return _hojas.Lista(0)
            End Get
        End Property

        Public Sub SaveAs(Filename As Object) Implements _Workbook.SaveAs
            Abierto()
            Dim nombre = If(Filename Is Nothing, "", Convert.ToString(Filename, CultureInfo.InvariantCulture))
            If nombre.Trim() = "" Then Throw ErrorExcel("El nombre de archivo no es válido.")
            Escribe(Ruta(nombre))
        End Sub

        Public Sub Save() Implements _Workbook.Save
            Abierto()
            If _archivo Is Nothing Then Throw ErrorExcel("El libro aún no tiene nombre de archivo: use SaveAs.")
            Escribe(_archivo)
        End Sub

        Public Sub Close() Implements _Workbook.Close
            _cerrado = True
        End Sub

        Private Sub Abierto()
            If _cerrado Then Throw ErrorExcel("El libro está cerrado.")
        End Sub

        Private Sub Escribe(archivo As String)
            Dim carpeta = Path.GetDirectoryName(Path.GetFullPath(archivo))
            If Not Directory.Exists(carpeta) Then
                Throw ErrorExcel("Microsoft Excel no puede obtener acceso al archivo '" & archivo & "': la carpeta no existe.")
            End If
            Dim bytes As Byte()
            Using libro As New XLWorkbook()
                For Each hoja In _hojas.Lista
                    hoja.Vuelca(libro.Worksheets.Add(hoja.Nombre))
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
                If TypeOf Index Is String Then
                    For Each h In Lista
                        If String.Equals(h.Nombre, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return h
                    Next
                ElseIf Index IsNot Nothing AndAlso IsNumeric(Index) Then
                    Dim n = CInt(Index)
                    If n >= 1 AndAlso n <= Lista.Count Then Return Lista(n - 1)
                End If
                Throw New COMException("Índice no válido. (Excepción de HRESULT: 0x8002000B (DISP_E_BADINDEX))", &H8002000B)
            End Get
        End Property
    End Class

    Public Class WorksheetClass
        Implements _Worksheet

        Private ReadOnly _libro As WorkbookClass
        Private _nombre As String
        Friend ReadOnly Valores As New Dictionary(Of Long, Object)
        Friend ReadOnly FormatosCelda As New Dictionary(Of Long, String)
        Friend ReadOnly FormatosColumna As New Dictionary(Of Integer, String)
        Friend ReadOnly Anchos As New Dictionary(Of Integer, Double)
        Friend FormatoHoja As String

        Friend Sub New(libro As WorkbookClass, nombre As String)
            _libro = libro
            _nombre = nombre
        End Sub

        Friend ReadOnly Property Nombre As String
            Get
                Return _nombre
            End Get
        End Property

        Public Property Name As String Implements _Worksheet.Name
            Get
                Return _nombre
            End Get
            Set(value As String)
                Dim n = If(value, "")
                If n = "" OrElse n.Length > 31 OrElse n.IndexOfAny(":\/?*[]".ToCharArray()) >= 0 OrElse n.StartsWith("'") OrElse n.EndsWith("'") Then
                    Throw ErrorExcel("No se puede cambiar el nombre de una hoja a '" & n & "'.")
                End If
                For Each h In _libro.Hojas.Lista
                    If h IsNot Me AndAlso String.Equals(h.Nombre, n, StringComparison.OrdinalIgnoreCase) Then
                        Throw ErrorExcel("Ya existe una hoja llamada '" & n & "'.")
                    End If
                Next
                _nombre = n
            End Set
        End Property

        Public ReadOnly Property Cells As Range Implements _Worksheet.Cells
            Get
                Return New RangeClass(Me, RangeClass.Clase.Celdas, 0, 0, 0)
            End Get
        End Property

        Public ReadOnly Property Columns As Range Implements _Worksheet.Columns
            Get
                Return New RangeClass(Me, RangeClass.Clase.Columnas, 0, 1, MaxColumna)
            End Get
        End Property

        Friend Const MaxFila As Integer = 1048576
        Friend Const MaxColumna As Integer = 16384

        Friend Shared Function Clave(fila As Integer, columna As Integer) As Long
            Return CLng(fila) * (MaxColumna + 1) + columna
        End Function

        Friend Function FormatoDe(fila As Integer, columna As Integer) As String
            Dim f As String = Nothing
            If FormatosCelda.TryGetValue(Clave(fila, columna), f) Then Return f
            If FormatosColumna.TryGetValue(columna, f) Then Return f
            Return FormatoHoja
        End Function

        ''' <summary>Copies this sheet into a ClosedXML worksheet.</summary>
        Friend Sub Vuelca(ws As IXLWorksheet)
            If FormatoHoja IsNot Nothing Then ws.Style.NumberFormat.Format = FormatoHoja
            For Each par In FormatosColumna
                ws.Column(par.Key).Style.NumberFormat.Format = par.Value
            Next
            For Each par In Valores
                Dim fila = CInt(par.Key \ (MaxColumna + 1))
                Dim columna = CInt(par.Key Mod (MaxColumna + 1))
                Dim celda = ws.Cell(fila, columna)
                Dim formato = FormatoDe(fila, columna)
                If formato IsNot Nothing Then celda.Style.NumberFormat.Format = formato
                Dim v = par.Value
                If formato = "@" OrElse TypeOf v Is String OrElse TypeOf v Is Char Then
                    ' A text-formatted cell keeps exactly the text; so does General here for text
                    ' values (Excel would turn numeric-looking text into numbers).
                    If formato = "@" OrElse Not EsNumero(v) Then
                        celda.SetValue(Of String)(Convert.ToString(v, CultureInfo.InvariantCulture))
                        celda.DataType = XLDataType.Text
                    Else
                        celda.SetValue(Of Double)(Double.Parse(CStr(v), CultureInfo.InvariantCulture))
                    End If
                ElseIf TypeOf v Is Boolean Then
                    celda.SetValue(Of Boolean)(CBool(v))
                ElseIf TypeOf v Is DateTime Then
                    celda.SetValue(Of DateTime)(CDate(v))
                Else
                    celda.SetValue(Of Double)(Convert.ToDouble(v, CultureInfo.InvariantCulture))
                End If
            Next
            For Each par In Anchos
                ws.Column(par.Key).Width = par.Value
            Next
        End Sub

        Private Shared Function EsNumero(v As Object) As Boolean
            Dim d As Double
            Return Double.TryParse(CStr(v), NumberStyles.Float, CultureInfo.InvariantCulture, d)
        End Function
    End Class

    ''' <summary>A range: one cell, whole columns, or all the cells of the sheet (Cells).</summary>
    Public Class RangeClass
        Implements Range

        Friend Enum Clase
            Celdas
            Celda
            Columnas
        End Enum

        Private ReadOnly _hoja As WorksheetClass
        Private ReadOnly _clase As Clase
        Private ReadOnly _fila As Integer
        Private ReadOnly _col1 As Integer
        Private ReadOnly _col2 As Integer

        Friend Sub New(hoja As WorksheetClass, clase As Clase, fila As Integer, col1 As Integer, col2 As Integer)
            _hoja = hoja
            _clase = clase
            _fila = fila
            _col1 = col1
            _col2 = col2
        End Sub

        Default Public Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object Implements Range.Item
            Get
                Return Parte(RowIndex, ColumnIndex)
            End Get
            Set(value As Object)
                Parte(RowIndex, ColumnIndex).PonValor(value)
            End Set
        End Property

        Private Function Parte(RowIndex As Object, ColumnIndex As Object) As RangeClass
            Select Case _clase
                Case Clase.Celdas, Clase.Celda
                    If ColumnIndex Is Nothing Then Throw ErrorExcel("Se esperaba Cells(fila, columna).")
                    Dim f = Entero(RowIndex, WorksheetClass.MaxFila) + If(_clase = Clase.Celda, _fila - 1, 0)
                    Dim c = Entero(ColumnIndex, WorksheetClass.MaxColumna) + If(_clase = Clase.Celda, _col1 - 1, 0)
                    Return New RangeClass(_hoja, Clase.Celda, f, c, c)
                Case Else
                    If ColumnIndex IsNot Nothing Then Throw ErrorExcel("Se esperaba Columns(columnas).")
                    Dim c1 As Integer, c2 As Integer
                    If TypeOf RowIndex Is String AndAlso Not IsNumeric(RowIndex) Then
                        Dim partes = CStr(RowIndex).Split(":"c)
                        If partes.Length > 2 Then Throw ErrorExcel("Columnas no válidas: " & CStr(RowIndex))
                        c1 = Letras(partes(0))
                        c2 = Letras(partes(partes.Length - 1))
                        If c2 < c1 Then
                            Dim t = c1
                            c1 = c2
                            c2 = t
                        End If
                    Else
                        c1 = Entero(RowIndex, WorksheetClass.MaxColumna)
                        c2 = c1
                    End If
                    Return New RangeClass(_hoja, Clase.Columnas, 0, _col1 + c1 - 1, _col1 + c2 - 1)
            End Select
        End Function

        Private Sub PonValor(value As Object)
            If _clase <> Clase.Celda Then Throw ErrorExcel("Sólo se asigna el valor de una celda.")
            Dim k = WorksheetClass.Clave(_fila, _col1)
            If value Is Nothing OrElse TypeOf value Is DBNull OrElse (TypeOf value Is String AndAlso CStr(value) = "") Then
                _hoja.Valores.Remove(k)
            Else
                _hoja.Valores(k) = value
            End If
        End Sub

        Public Property NumberFormat As Object Implements Range.NumberFormat
            Get
                Select Case _clase
                    Case Clase.Celda
                        Return If(_hoja.FormatoDe(_fila, _col1), "General")
                    Case Else
                        Dim f As String = Nothing
                        If _hoja.FormatosColumna.TryGetValue(_col1, f) Then Return f
                        Return If(_hoja.FormatoHoja, "General")
                End Select
            End Get
            Set(value As Object)
                Dim f = Convert.ToString(value, CultureInfo.InvariantCulture)
                If _clase = Clase.Celda Then
                    _hoja.FormatosCelda(WorksheetClass.Clave(_fila, _col1)) = f
                ElseIf _clase = Clase.Celdas OrElse (_col1 = 1 AndAlso _col2 = WorksheetClass.MaxColumna) Then
                    ' The whole sheet: every earlier column and cell format is replaced.
                    _hoja.FormatoHoja = f
                    _hoja.FormatosColumna.Clear()
                    _hoja.FormatosCelda.Clear()
                Else
                    For c = _col1 To _col2
                        _hoja.FormatosColumna(c) = f
                    Next
                    Dim desde = _col1, hasta = _col2
                    For Each k In _hoja.FormatosCelda.Keys.Where(Function(x) CInt(x Mod (WorksheetClass.MaxColumna + 1)) >= desde AndAlso
                                                                      CInt(x Mod (WorksheetClass.MaxColumna + 1)) <= hasta).ToList()
                        _hoja.FormatosCelda.Remove(k)
                    Next
                End If
            End Set
        End Property

        Public ReadOnly Property EntireColumn As Range Implements Range.EntireColumn
            Get
                Select Case _clase
                    Case Clase.Celda
                        Return New RangeClass(_hoja, Clase.Columnas, 0, _col1, _col1)
                    Case Clase.Celdas
                        Return New RangeClass(_hoja, Clase.Columnas, 0, 1, WorksheetClass.MaxColumna)
                    Case Else
                        Return Me
                End Select
            End Get
        End Property

        Public Function [Select]() As Object Implements Range.Select
            Return True
        End Function

        ''' <summary>Widens each column to its longest text (about one unit per character).</summary>
        Public Function AutoFit() As Object Implements Range.AutoFit
            If _clase <> Clase.Columnas Then Throw ErrorExcel("No se puede ajustar este rango: use columnas enteras.")
            Dim largos As New Dictionary(Of Integer, Integer)
            For Each par In _hoja.Valores
                Dim c = CInt(par.Key Mod (WorksheetClass.MaxColumna + 1))
                If c >= _col1 AndAlso c <= _col2 Then
                    Dim l = Convert.ToString(par.Value, CultureInfo.InvariantCulture).Length
                    Dim previo As Integer
                    If Not largos.TryGetValue(c, previo) OrElse l > previo Then largos(c) = l
                End If
            Next
            For c = _col1 To Math.Min(_col2, WorksheetClass.MaxColumna)
                Dim l As Integer
                If largos.TryGetValue(c, l) Then
                    _hoja.Anchos(c) = Math.Min(255.0, l + 2.0)
                Else
                    _hoja.Anchos.Remove(c)
                End If
            Next
            Return True
        End Function

        Private Shared Function Entero(v As Object, maximo As Integer) As Integer
            If v Is Nothing OrElse Not IsNumeric(v) Then Throw ErrorExcel("Índice no válido: " & Convert.ToString(v, CultureInfo.InvariantCulture))
            Dim n = CInt(v)
            If n < 1 OrElse n > maximo Then Throw ErrorExcel("Índice fuera del intervalo: " & n.ToString(CultureInfo.InvariantCulture))
            Return n
        End Function

        ''' <summary>Column letters to a number: A = 1, Z = 26, AA = 27.</summary>
        Private Shared Function Letras(s As String) As Integer
            Dim t = s.Trim().ToUpperInvariant()
            If t = "" OrElse t.Length > 3 Then Throw ErrorExcel("Columna no válida: " & s)
            Dim n = 0
            For Each ch In t
                If ch < "A"c OrElse ch > "Z"c Then Throw ErrorExcel("Columna no válida: " & s)
                n = n * 26 + (AscW(ch) - AscW("A"c) + 1)
            Next
            If n > WorksheetClass.MaxColumna Then Throw ErrorExcel("Columna no válida: " & s)
            Return n
        End Function
    End Class

    Friend Module Comun
        ''' <summary>The error Excel raises through COM for a failed call (0x800A03EC).</summary>
        Friend Function ErrorExcel(mensaje As String) As COMException
            Return New COMException(mensaje, &H800A03EC)
        End Function

        ''' <summary>A path with \ and / taken alike, turned into this system's separators.</summary>
        Friend Function Ruta(p As String) As String
            If Path.DirectorySeparatorChar = "/"c Then Return p.Replace("\"c, "/"c)
            Return p.Replace("/"c, "\"c)
        End Function
    End Module

End Namespace
