' Stand-in for CrystalDecisions.Windows.Forms.CrystalReportViewer, the Crystal Reports preview
' control (used by the preview form Form20). It shows, as text, the same plain rendering of its
' ReportSource that ReportDocument.Export writes to PDF (see Informe.vb).

Imports System.Drawing
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    ''' <summary>A control showing its ReportSource (a loaded ReportDocument) as read-only text.</summary>
    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly _texto As TextBox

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

        ''' <summary>The report shown: Form20 sets it last, once the report is ready.</summary>
        Public WriteOnly Property ReportSource As Object
            Set(value As Object)
                _texto.Text = String.Join(Environment.NewLine, CType(value, ReportDocument).Renderiza())
                _texto.Select(0, 0)
            End Set
        End Property
    End Class

End Namespace
