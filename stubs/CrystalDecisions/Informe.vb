' Part of the stand-in for the Crystal Reports runtime: the plain rendering that ReportDocument,
' its Export and PrintToPrinter, and the CrystalReportViewer share. A report renders as its name,
' its selection formula, and the rows of the formula's table that the formula selects, read from
' the logged-on database file (an SQLite file standing in for the Access .mdb, opened with
' Mono.Data.Sqlite). PDFs are written with iTextSharp.LGPLv2.Core and its built-in Courier font,
' so no font file is needed.

Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Text
Imports CrystalDecisions.Shared
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Mono.Data.Sqlite

Namespace CrystalDecisions.CrystalReports.Engine

    Friend Module Informe

        ''' <summary>Setting (appSettings) naming the folder that stands in for the printer.</summary>
        Friend Const AjusteImpresora As String = "CarpetaImpresora"

        Private Const AnchoLinea As Integer = 110
        Private Const LineasPorPagina As Integer = 66
        Private _trabajos As Integer

        ''' <summary>A path with \ and / taken alike, turned into this system's separators.</summary>
        Friend Function Ruta(p As String) As String
            If p Is Nothing Then Return Nothing
            If Path.DirectorySeparatorChar = "/"c Then Return p.Replace("\"c, "/"c)
            Return p.Replace("/"c, "\"c)
        End Function

        ''' <summary>File name of a path written with \ or /.</summary>
        Friend Function NombreDeArchivo(p As String) As String
            If p Is Nothing Then Return ""
            Dim i = p.LastIndexOfAny({"\"c, "/"c})
            Return p.Substring(i + 1)
        End Function

        ''' <summary>
        ''' The tables a report is taken to read, from its file name (the .rpt designs are not
        ''' here): the school reports res_esc_*.rpt read the chart tables, the others alumnos.
        ''' </summary>
        Friend Function TablasDelReporte(nombre As String) As String()
            If nombre.StartsWith("res_esc", StringComparison.OrdinalIgnoreCase) Then
                Return {"Graficas", "Graficas2"}
            End If
            Return {"alumnos"}
        End Function

        Friend Function CarpetaImpresora() As String
            Dim carpeta = ConfigurationManager.AppSettings(AjusteImpresora)
            If String.IsNullOrWhiteSpace(carpeta) Then
                Throw New InvalidOperationException("No hay impresora: falta el ajuste " & AjusteImpresora & " en la configuración del programa.")
            End If
            Return Ruta(carpeta.Trim())
        End Function

        ''' <summary>A new file name for one print job in the printer folder.</summary>
        Friend Function NombreTrabajo(carpeta As String, reporte As String) As String
            Dim baseNombre = Path.GetFileNameWithoutExtension(reporte)
            If baseNombre = "" Then baseNombre = "reporte"
            Do
                Dim n = Threading.Interlocked.Increment(_trabajos)
                Dim archivo = Path.Combine(carpeta, DateTime.Now.ToString("yyyyMMdd-HHmmss-fff", CultureInfo.InvariantCulture) &
                                           "_" & n.ToString("000", CultureInfo.InvariantCulture) & "_" & baseNombre & ".pdf")
                If Not File.Exists(archivo) Then Return archivo
            Loop
        End Function

        ' ---- rendering ----------------------------------------------------------------------

        Friend Function Renderiza(nombre As String, formula As String, tablas As Tables) As List(Of String)
            Dim lineas As New List(Of String)
            lineas.Add("Reporte: " & nombre)
            lineas.Add("Fórmula de selección: " & If(formula = "", "(ninguna)", formula))

            Dim tabla As String = Nothing
            Dim where = TraduceFormula(formula, tabla)
            Dim listaTablas = tablas.ToList()
            If tabla Is Nothing Then
                If listaTablas.Count = 0 Then Throw New InvalidOperationException("El reporte no tiene tablas.")
                tabla = listaTablas(0).Nombre
            End If

            ' The logon of the formula's table, else of any table of the report.
            Dim conexion As ConnectionInfo = Nothing
            For Each t In listaTablas
                If t.Conexion IsNot Nothing AndAlso String.Equals(t.Nombre, tabla, StringComparison.OrdinalIgnoreCase) Then conexion = t.Conexion
            Next
            If conexion Is Nothing Then
                conexion = listaTablas.Where(Function(t) t.Conexion IsNot Nothing).Select(Function(t) t.Conexion).FirstOrDefault()
            End If
            If conexion Is Nothing OrElse String.IsNullOrWhiteSpace(conexion.ServerName) Then
                Throw New InvalidOperationException("Error al iniciar sesión: no se aplicó ninguna conexión a las tablas del reporte " & nombre & ".")
            End If
            Dim archivoBd = Ruta(conexion.ServerName)
            If Not File.Exists(archivoBd) Then
                Throw New InvalidOperationException("Error al iniciar sesión: no se encuentra la base de datos " & conexion.ServerName & ".")
            End If

            Dim filas = LeeFilas(archivoBd, tabla, where)
            lineas.Add("Tabla: " & tabla & " - " & filas.Count.ToString(CultureInfo.InvariantCulture) & " registro(s)")
            lineas.Add("")
            Dim n = 0
            For Each fila In filas
                n += 1
                lineas.Add(n.ToString(CultureInfo.InvariantCulture) & ". " & String.Join(" | ", fila))
            Next
            Return lineas
        End Function

        ''' <summary>Rows as "COLUMN: value" texts, in the table's order.</summary>
        Private Function LeeFilas(archivoBd As String, tabla As String, where As String) As List(Of List(Of String))
            Dim cs As New SqliteConnectionStringBuilder With {.DataSource = archivoBd, .ReadOnly = True, .FailIfMissing = True}
            Dim sql = "SELECT * FROM " & Identificador(tabla) & If(where = "", "", " WHERE " & where)
            Dim filas As New List(Of List(Of String))
            Using cn As New SqliteConnection(cs.ConnectionString)
                cn.Open()
                Dim lector As SqliteDataReader
                Dim cmd As New SqliteCommand(sql & " ORDER BY rowid", cn)
                Try
                    lector = cmd.ExecuteReader()
                Catch ex As SqliteException
                    ' A table without rowid: keep SQLite's own order.
                    cmd = New SqliteCommand(sql, cn)
                    lector = cmd.ExecuteReader()
                End Try
                Using lector
                    While lector.Read()
                        Dim fila As New List(Of String)
                        For i = 0 To lector.FieldCount - 1
                            fila.Add(lector.GetName(i) & ": " & Texto(lector.GetValue(i)))
                        Next
                        filas.Add(fila)
                    End While
                End Using
            End Using
            Return filas
        End Function

        Private Function Texto(v As Object) As String
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            Dim s = Convert.ToString(v, CultureInfo.InvariantCulture)
            Return s.Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")
        End Function

        Private Function Identificador(nombre As String) As String
            Return """" & nombre.Replace("""", """""") & """"
        End Function

        ''' <summary>
        ''' Turns a Crystal record-selection formula into an SQL WHERE clause. Understood: fields
        ''' {table.FIELD}, 'text' and "text" literals, numbers, = &lt;&gt; &lt; &gt; &lt;= &gt;=, and, or,
        ''' not, true, false and parentheses. Text compares without regard to case, as Jet does.
        ''' tabla gets the table the fields name (Nothing when the formula names none).
        ''' </summary>
        Friend Function TraduceFormula(formula As String, ByRef tabla As String) As String
            tabla = Nothing
            If String.IsNullOrWhiteSpace(formula) Then Return ""
            Dim sb As New StringBuilder
            Dim i = 0
            Dim f = formula
            While i < f.Length
                Dim c = f(i)
                If Char.IsWhiteSpace(c) Then
                    i += 1
                    Continue While
                End If
                Select Case c
                    Case "{"c
                        Dim fin = f.IndexOf("}"c, i)
                        If fin < 0 Then Throw ErrorFormula(formula, "falta '}'")
                        Dim campo = f.Substring(i + 1, fin - i - 1).Trim()
                        Dim punto = campo.IndexOf("."c)
                        If punto <= 0 OrElse punto = campo.Length - 1 Then Throw ErrorFormula(formula, "campo no válido {" & campo & "}")
                        Dim t = campo.Substring(0, punto).Trim()
                        If tabla Is Nothing Then
                            tabla = t
                        ElseIf Not String.Equals(tabla, t, StringComparison.OrdinalIgnoreCase) Then
                            Throw ErrorFormula(formula, "nombra más de una tabla")
                        End If
                        Agrega(sb, Identificador(campo.Substring(punto + 1).Trim()))
                        i = fin + 1
                    Case "'"c, """"c
                        Dim valor As New StringBuilder
                        Dim j = i + 1
                        Dim cerrada = False
                        While j < f.Length
                            If f(j) = c Then
                                If j + 1 < f.Length AndAlso f(j + 1) = c Then
                                    valor.Append(c)
                                    j += 2
                                    Continue While
                                End If
                                cerrada = True
                                Exit While
                            End If
                            valor.Append(f(j))
                            j += 1
                        End While
                        If Not cerrada Then Throw ErrorFormula(formula, "texto sin cerrar")
                        Agrega(sb, "'" & valor.ToString().Replace("'", "''") & "' COLLATE NOCASE")
                        i = j + 1
                    Case "("c, ")"c, "="c
                        Agrega(sb, c.ToString())
                        i += 1
                    Case "<"c
                        If i + 1 < f.Length AndAlso (f(i + 1) = ">"c OrElse f(i + 1) = "="c) Then
                            Agrega(sb, f.Substring(i, 2))
                            i += 2
                        Else
                            Agrega(sb, "<")
                            i += 1
                        End If
                    Case ">"c
                        If i + 1 < f.Length AndAlso f(i + 1) = "="c Then
                            Agrega(sb, ">=")
                            i += 2
                        Else
                            Agrega(sb, ">")
                            i += 1
                        End If
                    Case Else
                        If Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < f.Length AndAlso Char.IsDigit(f(i + 1))) Then
                            Dim j = i
                            While j < f.Length AndAlso (Char.IsDigit(f(j)) OrElse f(j) = "."c)
                                j += 1
                            End While
                            Agrega(sb, f.Substring(i, j - i))
                            i = j
                        ElseIf Char.IsLetter(c) Then
                            Dim j = i
                            While j < f.Length AndAlso (Char.IsLetterOrDigit(f(j)) OrElse f(j) = "_"c)
                                j += 1
                            End While
                            Dim palabra = f.Substring(i, j - i).ToLowerInvariant()
                            Select Case palabra
                                Case "and", "or", "not"
                                    Agrega(sb, palabra.ToUpperInvariant())
                                Case "true"
                                    Agrega(sb, "1")
                                Case "false"
                                    Agrega(sb, "0")
                                Case Else
                                    Throw ErrorFormula(formula, "no se entiende '" & f.Substring(i, j - i) & "'")
                            End Select
                            i = j
                        Else
                            Throw ErrorFormula(formula, "no se entiende '" & c & "'")
                        End If
                End Select
            End While
            Return sb.ToString()
        End Function

        Private Sub Agrega(sb As StringBuilder, parte As String)
            If sb.Length > 0 Then sb.Append(" "c)
            sb.Append(parte)
        End Sub

        Private Function ErrorFormula(formula As String, motivo As String) As Exception
            Return New InvalidOperationException("Error en la fórmula de selección (" & motivo & "): " & formula)
        End Function

        ' ---- PDF ----------------------------------------------------------------------------

        ''' <summary>Lines cut to the page width, at a space where one is near.</summary>
        Friend Function Ajusta(lineas As IEnumerable(Of String)) As List(Of String)
            Dim salida As New List(Of String)
            For Each l In lineas
                Dim resto = If(l, "")
                Dim primera = True
                Do
                    Dim ancho = If(primera, AnchoLinea, AnchoLinea - 4)
                    Dim prefijo = If(primera, "", "    ")
                    If resto.Length <= ancho Then
                        salida.Add(prefijo & resto)
                        Exit Do
                    End If
                    ' Between two fields if possible, else at a space, else anywhere.
                    Dim corte = resto.LastIndexOf(" | ", ancho - 2, StringComparison.Ordinal)
                    If corte >= ancho \ 2 Then
                        salida.Add(prefijo & resto.Substring(0, corte) & " |")
                        resto = resto.Substring(corte + 3)
                    Else
                        corte = resto.LastIndexOf(" "c, ancho)
                        If corte < ancho \ 2 Then corte = ancho
                        salida.Add(prefijo & resto.Substring(0, corte).TrimEnd())
                        resto = resto.Substring(corte).TrimStart()
                    End If
                    primera = False
                Loop While resto.Length > 0
            Next
            Return salida
        End Function

        ''' <summary>
        ''' Writes the lines as a PDF (Letter, Courier 8): copias times the pages desde to hasta
        ''' (0 and 0: all pages). Nothing is written when the range holds no page.
        ''' </summary>
        Friend Sub EscribePdf(archivo As String, titulo As String, lineas As List(Of String), copias As Integer, desde As Integer, hasta As Integer)
            Dim ajustadas = Ajusta(lineas)
            Dim paginas As New List(Of List(Of String))
            For k = 0 To ajustadas.Count - 1 Step LineasPorPagina
                paginas.Add(ajustadas.GetRange(k, Math.Min(LineasPorPagina, ajustadas.Count - k)))
            Next
            If paginas.Count = 0 Then paginas.Add(New List(Of String))
            Dim total = paginas.Count
            Dim primera = If(desde <= 0, 1, desde)
            Dim ultima = If(hasta <= 0, total, Math.Min(hasta, total))
            If primera > ultima Then Return

            Dim bytes As Byte()
            Using ms As New MemoryStream()
                Dim doc As New Document(PageSize.LETTER, 36, 36, 36, 36)
                Dim writer = PdfWriter.GetInstance(doc, ms)
                doc.AddTitle(titulo)
                doc.AddCreator("SiCRER")
                doc.Open()
                Dim fuente = BaseFont.CreateFont(BaseFont.COURIER, BaseFont.CP1252, BaseFont.NOT_EMBEDDED)
                Dim cb = writer.DirectContent
                Dim alto = PageSize.LETTER.Height
                Dim nueva = False
                For copia = 1 To copias
                    For p = primera To ultima
                        If nueva Then doc.NewPage()
                        nueva = True
                        cb.BeginText()
                        cb.SetFontAndSize(fuente, 8)
                        Dim y = alto - 40
                        For Each linea In paginas(p - 1)
                            cb.SetTextMatrix(36, y)
                            cb.ShowText(linea)
                            y -= 10.5F
                        Next
                        cb.SetTextMatrix(36, 24)
                        cb.ShowText(titulo & " - Página " & p.ToString(CultureInfo.InvariantCulture) & " de " & total.ToString(CultureInfo.InvariantCulture))
                        cb.EndText()
                    Next
                Next
                doc.Close()
                bytes = ms.ToArray()
            End Using
            File.WriteAllBytes(archivo, bytes)
        End Sub

    End Module

End Namespace
