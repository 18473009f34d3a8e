' Stand-in for the CrystalDecisions.CrystalReports.Engine namespace of the Crystal Reports runtime
' (ReportDocument and its database tables). The .rpt designs are not in the repository and no
' report renderer is rebuilt: a ReportDocument keeps what Load, ApplyLogOnInfo and
' RecordSelectionFormula give it and renders it plainly (Informe.vb): the report's name, its
' selection formula and the rows of the formula's table that the formula selects, read from the
' logged-on .mdb, which is an SQLite file here. Export writes that rendering as a PDF file;
' PrintToPrinter hands it to the printer stand-in, a folder named by the setting
' CarpetaImpresora. Only the members that Form16.vb, Form17.vb and Form18.3.vb use are here, plus
' Close and Dispose for the preview form.

Imports System.IO
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    ''' <summary>A report: the .rpt it was loaded from, its tables' logons and its formula.</summary>
    Public Class ReportDocument
        Implements IDisposable

        Private _ruta As String
        Private _database As Database
        Private _formula As String = ""
        Private _exportOptions As New ExportOptions

        ''' <summary>
        ''' Takes the .rpt path (with \ or /; the file need not exist). Loading again replaces the
        ''' report: its tables get new, empty logons and the formula is cleared.
        ''' </summary>
        Public Sub Load(filename As String)
            If String.IsNullOrWhiteSpace(filename) Then
                Throw New ArgumentException("Ruta de reporte no válida.", NameOf(filename))
            End If
            _ruta = filename
            _formula = ""
            _exportOptions = New ExportOptions
            _database = New Database(Informe.TablasDelReporte(Informe.NombreDeArchivo(filename)))
        End Sub

        Public ReadOnly Property Database As Database
            Get
                Cargado()
                Return _database
            End Get
        End Property

        ''' <summary>Crystal formula, e.g. {alumnos.CCT} = 'X' and {alumnos.GRADO} = '3'.</summary>
        Public Property RecordSelectionFormula As String
            Get
                Return _formula
            End Get
            Set(value As String)
                Cargado()
                _formula = If(value, "")
            End Set
        End Property

        Public ReadOnly Property ExportOptions As ExportOptions
            Get
                Return _exportOptions
            End Get
        End Property

        ''' <summary>
        ''' Writes the rendering as a PDF to ExportOptions.DestinationOptions.DiskFileName (a
        ''' DiskFileDestinationOptions); destination must be DiskFile and format PortableDocFormat.
        ''' </summary>
        Public Sub Export()
            Cargado()
            If _exportOptions.ExportDestinationType <> ExportDestinationType.DiskFile Then
                Throw New NotSupportedException("Sólo se exporta a un archivo en disco (ExportDestinationType.DiskFile).")
            End If
            If _exportOptions.ExportFormatType <> ExportFormatType.PortableDocFormat Then
                Throw New NotSupportedException("Sólo se exporta en PDF (ExportFormatType.PortableDocFormat).")
            End If
            Dim opciones = TryCast(_exportOptions.DestinationOptions, DiskFileDestinationOptions)
            If opciones Is Nothing OrElse String.IsNullOrWhiteSpace(opciones.DiskFileName) Then
                Throw New InvalidOperationException("Falta el nombre del archivo de destino (DiskFileDestinationOptions.DiskFileName).")
            End If
            Dim lineas = Renderiza()
            Informe.EscribePdf(Informe.Ruta(opciones.DiskFileName), NombreReporte, lineas, 1, 0, 0)
        End Sub

        ''' <summary>
        ''' Printer stand-in: writes the rendering (nCopies times, pages startPageN to endPageN, 0
        ''' and 0 meaning all) as one PDF print job into the folder named by the setting
        ''' CarpetaImpresora, created if missing. Job files are named
        ''' yyyyMMdd-HHmmss-fff_NNN_«report».pdf, so they sort in printing order.
        ''' </summary>
        Public Sub PrintToPrinter(nCopies As Integer, collated As Boolean, startPageN As Integer, endPageN As Integer)
            Cargado()
            Dim lineas = Renderiza()
            Dim carpeta = Informe.CarpetaImpresora()
            Directory.CreateDirectory(carpeta)
            Dim archivo = Informe.NombreTrabajo(carpeta, NombreReporte)
            Informe.EscribePdf(archivo, NombreReporte, lineas, Math.Max(1, nCopies), startPageN, endPageN)
        End Sub

        Public Sub Close()
            _ruta = Nothing
            _database = Nothing
            _formula = ""
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ' ---- used by the viewer and by Export/PrintToPrinter -------------------------------

        Friend ReadOnly Property NombreReporte As String
            Get
                Return Informe.NombreDeArchivo(_ruta)
            End Get
        End Property

        ''' <summary>The plain rendering, one string per line.</summary>
        Friend Function Renderiza() As List(Of String)
            Cargado()
            Return Informe.Renderiza(NombreReporte, _formula, _database.Tables)
        End Function

        Private Sub Cargado()
            If _database Is Nothing Then
                Throw New InvalidOperationException("No se ha cargado ningún reporte (ReportDocument.Load).")
            End If
        End Sub
    End Class

    ''' <summary>The database of a report: its tables.</summary>
    Public Class Database
        Private ReadOnly _tables As Tables

        Friend Sub New(nombres As IEnumerable(Of String))
            _tables = New Tables(nombres)
        End Sub

        Public ReadOnly Property Tables As Tables
            Get
                Return _tables
            End Get
        End Property
    End Class

    ''' <summary>The tables a report reads.</summary>
    Public Class Tables
        Implements IEnumerable(Of Table)

        Private ReadOnly _lista As New List(Of Table)

        Friend Sub New(nombres As IEnumerable(Of String))
            For Each n In nombres
                _lista.Add(New Table(n))
            Next
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of Table) Implements IEnumerable(Of Table).GetEnumerator
            Return _lista.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _lista.GetEnumerator()
        End Function
    End Class

    ''' <summary>One table of a report and the logon applied to it.</summary>
    Public Class Table
        Private _logOnInfo As New TableLogOnInfo

        Friend Sub New(nombre As String)
            Me.Nombre = nombre
        End Sub

        Friend ReadOnly Property Nombre As String

        ''' <summary>The connection given by the last ApplyLogOnInfo (a copy), or Nothing.</summary>
        Friend Property Conexion As ConnectionInfo

        Public ReadOnly Property LogOnInfo As TableLogOnInfo
            Get
                Return _logOnInfo
            End Get
        End Property

        ''' <summary>Takes the logon; its ConnectionInfo.ServerName is the database file.</summary>
        Public Sub ApplyLogOnInfo(logonInfo As TableLogOnInfo)
            If logonInfo Is Nothing Then Throw New ArgumentNullException(NameOf(logonInfo))
            _logOnInfo = logonInfo
            Conexion = If(logonInfo.ConnectionInfo Is Nothing, New ConnectionInfo, logonInfo.ConnectionInfo.Copia())
        End Sub
    End Class

End Namespace
