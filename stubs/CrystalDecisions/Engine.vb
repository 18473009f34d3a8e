' Stand-in for the CrystalDecisions.CrystalReports.Engine namespace of the Crystal Reports runtime
' (ReportDocument and its database tables). The .rpt designs are not in the repository and no
' report renderer is rebuilt: a ReportDocument keeps what Load, ApplyLogOnInfo and
' RecordSelectionFormula give it and renders it plainly (Informe.vb): the report's name, its
' selection formula and the rows of the formula's table that the formula selects, read from the
' logged-on .mdb, which is an SQLite file here. Export writes that rendering as a PDF file;
' PrintToPrinter hands it to the printer stand-in, a folder named by the setting
' CarpetaImpresora. Only the members that Form16.vb, Form17.vb and Form20.vb use are here.

Imports System.IO
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    ''' <summary>A report: the .rpt it was loaded from, its tables' logons and its formula.</summary>
    Public Class ReportDocument
        Private _ruta As String
        Private _database As Database
        Private _formula As String = ""
        Private _exportOptions As New ExportOptions

        ''' <summary>
        ''' Takes the .rpt path (with \ or /; the file need not exist). Loading again replaces the
        ''' report: its tables get new, empty logons and the formula is cleared.
        ''' </summary>
        Public Sub Load(filename As String)
            _ruta = filename
            _formula = ""
            _database = New Database(Informe.TablasDelReporte(Informe.NombreDeArchivo(filename)))
        End Sub

        Public ReadOnly Property Database As Database
            Get
                Return _database
            End Get
        End Property

        ''' <summary>Crystal formula, e.g. {alumnos.CCT} = 'X' and {alumnos.GRADO} = '3'.</summary>
        Public Property RecordSelectionFormula As String
            Get
                Return _formula
            End Get
            Set(value As String)
                _formula = value
            End Set
        End Property

        Public ReadOnly Property ExportOptions As ExportOptions
            Get
                Return _exportOptions
            End Get
        End Property

        ''' <summary>
        ''' Writes the rendering as a PDF to ExportOptions.DestinationOptions.DiskFileName (a
        ''' DiskFileDestinationOptions).
        ''' </summary>
        Public Sub Export()
            Dim opciones As DiskFileDestinationOptions = _exportOptions.DestinationOptions
            Informe.EscribePdf(Informe.Ruta(opciones.DiskFileName), NombreReporte, Renderiza())
        End Sub

        ''' <summary>
        ''' Printer stand-in: writes the rendering (the callers print one copy of all pages) as one
        ''' PDF print job into the folder named by the setting CarpetaImpresora, created if missing.
        ''' Job files are named yyyyMMdd-HHmmss-fff_NNN_«report».pdf, so they sort in printing order.
        ''' </summary>
        Public Sub PrintToPrinter(nCopies As Integer, collated As Boolean, startPageN As Integer, endPageN As Integer)
            Dim carpeta = Informe.CarpetaImpresora()
            Directory.CreateDirectory(carpeta)
            Informe.EscribePdf(Informe.NombreTrabajo(carpeta, NombreReporte), NombreReporte, Renderiza())
        End Sub

        ''' <summary>Releases the loaded report: its tables and formula, until the next Load.</summary>
        Public Sub Close()
            _ruta = Nothing
            _formula = ""
            _database = Nothing
        End Sub

        ' ---- used by the viewer and by Export/PrintToPrinter -------------------------------

        Friend ReadOnly Property NombreReporte As String
            Get
                Return Informe.NombreDeArchivo(_ruta)
            End Get
        End Property

        ''' <summary>The plain rendering, one string per line.</summary>
        Friend Function Renderiza() As List(Of String)
            Return Informe.Renderiza(NombreReporte, _formula, _database.Tables)
        End Function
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
            _logOnInfo = logonInfo
            Conexion = logonInfo.ConnectionInfo.Copia()
        End Sub
    End Class

End Namespace
