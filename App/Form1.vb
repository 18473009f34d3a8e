Imports System.Configuration
Namespace Instala
    ''' <summary>
    ''' Start form. The data folder comes from the setting CarpetaDatos of the program's .config; it
    ''' opens the database there, shows the school screen and stays hidden, so the program ends only
    ''' through the screens' exit paths.
    ''' </summary>
    Public Class Form1
        Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            DALVOMEX.ruta = ConfigurationManager.AppSettings("CarpetaDatos")
            DALVOMEX.ubicreporte = DALVOMEX.ruta & "REPORTES\"
            DALVOMEX.db = New ADODB.Connection
            DALVOMEX.db.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DALVOMEX.ruta & "bd24.25.1.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            DALVOMEX.My.MyProject.Forms.Form2.Show()
        End Sub

        Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
            Me.Hide()
        End Sub
    End Class
End Namespace
