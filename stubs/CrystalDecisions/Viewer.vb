' Stand-in for CrystalDecisions.Windows.Forms.CrystalReportViewer, the Crystal Reports preview
' control (used by the preview form Form20). It shows, as text, the same plain rendering of its
' ReportSource that ReportDocument.Export writes to PDF (see Informe.vb).

Imports System.Drawing
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    ''' <summary>
    ''' A control showing its ReportSource (a loaded ReportDocument) as read-only text. If the
    ''' report cannot be rendered (no logon, missing database, bad formula) the text says so.
    ''' </summary>
    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly _texto As TextBox
        Private _reportSource As Object

        Public Sub New()
            _texto = New TextBox With {
                .Name = "Texto",
                .Multiline = True,
                .ReadOnly = True,
                .WordWrap = False,
                .ScrollBars = ScrollBars.Both,
                .Dock = DockStyle.Fill,
                .TabStop = False,
                .BackColor = SystemColors.Window,
                .Font = New Font(FontFamily.GenericMonospace, 9.0F)
            }
            Controls.Add(_texto)
        End Sub

        ''' <summary>The report shown; setting it renders it at once (and again when shown).</summary>
        Public Property ReportSource As Object
            Get
                Return _reportSource
            End Get
            Set(value As Object)
                _reportSource = value
                Muestra()
            End Set
        End Property

        ''' <summary>Renders again when first shown, in case the report changed after it was set.</summary>
        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            If _reportSource IsNot Nothing Then Muestra()
        End Sub

        Private Sub Muestra()
            _texto.Text = Renderiza(_reportSource)
            _texto.Select(0, 0)
        End Sub

        Private Shared Function Renderiza(fuente As Object) As String
            If fuente Is Nothing Then Return ""
            Dim reporte = TryCast(fuente, ReportDocument)
            If reporte Is Nothing Then Return "Origen de reporte no admitido: " & fuente.ToString()
            Try
                Return String.Join(Environment.NewLine, reporte.Renderiza())
            Catch ex As Exception
                Return "Reporte: " & reporte.NombreReporte & Environment.NewLine & "Error: " & ex.Message
            End Try
        End Function
    End Class

End Namespace
