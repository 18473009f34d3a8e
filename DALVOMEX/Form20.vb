Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
''' <summary>
''' Report preview that Form17 opens for its VISTA PREVIA output. It loads the report and the
''' selection that Form17's printer and PDF outputs use: for NREPORTE 1 the students' report of
''' the grade, or of the group in SELGRUPO; for NREPORTE 2 the school report of the learning field
''' whose name SELGRUPO holds.
''' </summary>
Public Class Form20
    Dim myReportDocument As New ReportDocument

    Private Sub Form20_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myConnectionInfo As New ConnectionInfo
        Dim myTableLogonInfo As TableLogOnInfo
        Dim formula As String
        formula = "{alumnos.CCT} = '" & datos(0) & "' and " &
                  "{alumnos.TURNO} = '" & datos(6) & "' and " &
                  "{alumnos.NIVEL} = '" & datos(7) & "' and " &
                  "{alumnos.GRADO} = '" & datos(5) & "'"
        If NREPORTE = 1 Then
            If datos(8) = "6" And datos(5) = "3" Then
                myReportDocument.Load(ubicreporte & "res_est_f" & datos(8) & "a.rpt")
            Else
                myReportDocument.Load(ubicreporte & "res_est_f" & datos(8) & ".rpt")
            End If
            If SELGRUPO <> "" Then formula = formula & " and {alumnos.GRUPO} = '" & SELGRUPO & "'"
        Else
            Dim campo As String = ""
            Select Case SELGRUPO
                Case "DE LO HUMANO Y LO COMUNITARIO"
                    campo = "hyc"
                Case "ÉTICA, NATURALEZA Y SOCIEDADES"
                    campo = "ens"
                Case "LENGUAJES"
                    campo = "len"
                Case "SABERES Y PENSAMIENTO CIENTÍFICO"
                    campo = "spc"
            End Select
            myReportDocument.Load(ubicreporte & "res_esc_" & campo & ".rpt")
            formula = Replace(formula, "{alumnos.", "{graficas.") & " and {Graficas.C_FORMATIVO} = '" & UCase(campo) & "'"
        End If

        With myConnectionInfo
            .ServerName = ruta & "bd24.25.1.mdb"
            .UserID = "Admin"
            .Password = "<DB_PASSWORD>"
        End With
        For Each myTable As Table In myReportDocument.Database.Tables
            myTableLogonInfo = myTable.LogOnInfo()
            myTableLogonInfo.ConnectionInfo = myConnectionInfo
            myTable.ApplyLogOnInfo(myTableLogonInfo)
        Next
        myReportDocument.RecordSelectionFormula = formula
        CrystalReportViewer1.ReportSource = myReportDocument
    End Sub
End Class
