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
Imports System.Text.RegularExpressions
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
            If Path.DirectorySeparatorChar = "/"c Then Return p.Replace("\"c, "/"c)
            Return p.Replace("/"c, "\"c)
        End Function

        ''' <summary>File name of a path written with \ or /.</summary>
        Friend Function NombreDeArchivo(p As String) As String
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
            Do
                Dim n = Threading.Interlocked.Increment(_trabajos)
                Dim archivo = Path.Combine(carpeta, DateTime.Now.ToString("yyyyMMdd-HHmmss-fff", CultureInfo.InvariantCulture) &
                                           "_" & n.ToString("000", CultureInfo.InvariantCulture) & "_" & baseNombre & ".pdf")
                If Not File.Exists(archivo) Then Return archivo
            Loop
        End Function

        ' ---- rendering ----------------------------------------------------------------------

        ''' <summary>
        ''' One condition of a record-selection formula as the callers write it: {table.FIELD} =
        ''' 'text', the conditions joined by and.
        ''' </summary>
        Private ReadOnly Condicion As New Regex("\{(\w+)\.(\w+)\}\s*=\s*'([^']*)'")

        Friend Function Renderiza(nombre As String, formula As String, tablas As Tables) As List(Of String)
            Dim lineas As New List(Of String)
            lineas.Add("Reporte: " & nombre)
            lineas.Add("Fórmula de selección: " & formula)

            Dim condiciones = Condicion.Matches(formula).Cast(Of Match)().ToList()
            Dim tabla = condiciones(0).Groups(1).Value
            Dim conexion = tablas.First(Function(t) String.Equals(t.Nombre, tabla, StringComparison.OrdinalIgnoreCase)).Conexion

            Dim filas = LeeFilas(Ruta(conexion.ServerName), tabla, condiciones)
            lineas.Add("Tabla: " & tabla & " - " & filas.Count.ToString(CultureInfo.InvariantCulture) & " registro(s)")
            lineas.Add("")
            Dim n = 0
            For Each fila In filas
                n += 1
                lineas.Add(n.ToString(CultureInfo.InvariantCulture) & ". " & String.Join(" | ", fila))
            Next
            Return lineas
        End Function

        ''' <summary>
        ''' Rows as "COLUMN: value" texts, in the table's order. Text compares without regard to
        ''' case, as Jet does.
        ''' </summary>
        Private Function LeeFilas(archivoBd As String, tabla As String, condiciones As List(Of Match)) As List(Of List(Of String))
            Dim cs As New SqliteConnectionStringBuilder With {.DataSource = archivoBd, .ReadOnly = True, .FailIfMissing = True}
            Dim filas As New List(Of List(Of String))
            Using cn As New SqliteConnection(cs.ConnectionString)
                cn.Open()
                Dim cmd As New SqliteCommand(cn)
                Dim where As New List(Of String)
                For k = 0 To condiciones.Count - 1
                    where.Add("""" & condiciones(k).Groups(2).Value & """ = @p" & k & " COLLATE NOCASE")
                    cmd.Parameters.AddWithValue("@p" & k, condiciones(k).Groups(3).Value)
                Next
                cmd.CommandText = "SELECT * FROM """ & tabla & """ WHERE " & String.Join(" AND ", where) & " ORDER BY rowid"
                Using lector = cmd.ExecuteReader()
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

        ''' <summary>Writes the lines as a PDF (Letter, Courier 8).</summary>
        Friend Sub EscribePdf(archivo As String, titulo As String, lineas As List(Of String))
            Dim ajustadas = Ajusta(lineas)
            Dim paginas As New List(Of List(Of String))
            For k = 0 To ajustadas.Count - 1 Step LineasPorPagina
                paginas.Add(ajustadas.GetRange(k, Math.Min(LineasPorPagina, ajustadas.Count - k)))
            Next
            Dim total = paginas.Count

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
                For p = 1 To total
                    If p > 1 Then doc.NewPage()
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
                doc.Close()
                bytes = ms.ToArray()
            End Using
            File.WriteAllBytes(archivo, bytes)
        End Sub

    End Module

End Namespace
