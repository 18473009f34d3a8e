' Stand-in for System.IO.DriveInfo, compiled into the DALVOMEX project: a type in the compiled
' sources takes precedence over the framework's. USB drives (Form22's search for removable
' drives) do not exist here: GetDrives lists the folder(s) named by the setting UnidadesUSB
' (appSettings, separated by ";") as removable drives, ready while the folder exists. Only the
' members the program uses: GetDrives, DriveType, IsReady, Name and VolumeLabel.
'
' Name ends with "\" as on Windows ("E:\"): the program splits it at the first "\" to get the
' drive and appends "\" again (Split(Name, "\")(0) & "\"), and may append "[label]" first, so a
' folder /media/usb becomes the Name "/media/usb\" and the drive root the code rebuilds is again
' "/media/usb\". VolumeLabel is the folder's own name ("usb").

Imports System.Configuration

Namespace Global.System.IO

    Friend NotInheritable Class DriveInfo

        ''' <summary>Setting (appSettings) naming the folders that stand in for USB drives.</summary>
        Friend Const AjusteUnidades As String = "UnidadesUSB"

        Private ReadOnly _carpeta As String

        Private Sub New(carpeta As String)
            _carpeta = carpeta
        End Sub

        ''' <summary>One removable drive per folder named by the setting UnidadesUSB, in its order.</summary>
        Public Shared Function GetDrives() As DriveInfo()
            Dim lista As New Global.System.Collections.Generic.List(Of DriveInfo)
            Dim valor = ConfigurationManager.AppSettings(AjusteUnidades)
            If Not String.IsNullOrWhiteSpace(valor) Then
                For Each parte In valor.Split(";"c)
                    Dim carpeta = parte.Trim()
                    If carpeta = "" Then Continue For
                    ' \ and / alike; no trailing separator (the root "/" stays as it is).
                    If Path.DirectorySeparatorChar = "/"c Then carpeta = carpeta.Replace("\"c, "/"c)
                    Dim sinFinal = carpeta.TrimEnd("/"c, "\"c)
                    If sinFinal <> "" Then carpeta = sinFinal
                    lista.Add(New DriveInfo(carpeta))
                Next
            End If
            Return lista.ToArray()
        End Function

        Public ReadOnly Property DriveType As Global.System.IO.DriveType
            Get
                Return Global.System.IO.DriveType.Removable
            End Get
        End Property

        ''' <summary>True while the folder exists (a drive with its medium in).</summary>
        Public ReadOnly Property IsReady As Boolean
            Get
                Return Directory.Exists(_carpeta)
            End Get
        End Property

        ''' <summary>The folder followed by "\", like "E:\".</summary>
        Public ReadOnly Property Name As String
            Get
                Return _carpeta & "\"
            End Get
        End Property

        ''' <summary>The folder's own name.</summary>
        Public ReadOnly Property VolumeLabel As String
            Get
                Return Path.GetFileName(_carpeta)
            End Get
        End Property

    End Class

End Namespace
