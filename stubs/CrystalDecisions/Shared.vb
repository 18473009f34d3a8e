' Stand-in for the CrystalDecisions.Shared namespace of the Crystal Reports runtime (the logon and
' export option types). Only the members that Form16.vb, Form17.vb and Form20.vb use are here;
' the report itself is rendered by ReportDocument (Engine.vb) in this same assembly.

Namespace CrystalDecisions.Shared

    ''' <summary>
    ''' Where and how a report logs on to its database. For an Access report ServerName is the
    ''' path of the .mdb file; here that file is an SQLite database.
    ''' </summary>
    Public Class ConnectionInfo
        Public Property ServerName As String = ""
        Public Property UserID As String = ""
        Public Property Password As String = ""

        Friend Function Copia() As ConnectionInfo
            Return New ConnectionInfo With {.ServerName = ServerName, .UserID = UserID, .Password = Password}
        End Function
    End Class

    ''' <summary>The logon of one table of a report.</summary>
    Public Class TableLogOnInfo
        Public Property ConnectionInfo As ConnectionInfo = New ConnectionInfo
    End Class

    ''' <summary>A list of table logons: the programs only create one and never use it.</summary>
    Public Class TableLogOnInfos
    End Class

    Public Enum ExportDestinationType
        DiskFile = 1
    End Enum

    Public Enum ExportFormatType
        PortableDocFormat = 1
    End Enum

    ''' <summary>Names the file an export is written to.</summary>
    Public Class DiskFileDestinationOptions
        Public Property DiskFileName As String = ""
    End Class

    ''' <summary>Destination, format and destination options of ReportDocument.Export.</summary>
    Public Class ExportOptions
        Public Property ExportDestinationType As ExportDestinationType
        Public Property ExportFormatType As ExportFormatType
        Public Property DestinationOptions As Object
    End Class

End Namespace
