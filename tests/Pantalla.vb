Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite

''' <summary>
''' Test harness. The forms' default instances belong to the thread that makes them, so a test
''' runs on one thread and the tests run one at a time. Each test gets a new data folder whose database is made from
''' schema.sql. The message boxes and modal forms that the handlers open are answered by a timer:
''' a message box's text is recorded and it is answered with Respuesta; a modal form runs the
''' action that Dialogos names for it, or is closed.
''' </summary>
Module Pantalla
    ''' <summary>
    ''' The data folder that the settings name (App.config), and the folder that holds it and the
    ''' other folders the settings name (printer, drives); it is emptied before each test.
    ''' </summary>
    Public ReadOnly CarpetaDatos As String = Configuration.ConfigurationManager.AppSettings("CarpetaDatos")
    Public ReadOnly Carpeta As String = Path.GetDirectoryName(CarpetaDatos.TrimEnd("/"c)) & "/"
    Public Mensajes As New List(Of String)
    Public Respuesta As DialogResult = DialogResult.Yes
    Public Dialogos As New Dictionary(Of String, Action(Of Form))
    Public Abiertos As New List(Of String)

    ''' <summary>
    ''' The program's default form instances, as its own code reaches them (Form2, Form4...).
    ''' </summary>
    Public ReadOnly Property F As DALVOMEX.My.MyProject.MyForms
        Get
            Return DALVOMEX.My.MyProject.Forms
        End Get
    End Property

    Private WithEvents reloj As System.Windows.Forms.Timer
    Private vistos As New HashSet(Of Form)

    ''' <summary>
    ''' Runs a test on a new data folder and closes every form it left open.
    ''' </summary>
    Public Sub Ejecuta(ByVal prueba As Action)
        reloj = New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
        Dim fallo As Exception = Nothing
        Dim atrapa As Threading.ThreadExceptionEventHandler = Sub(s, e) If fallo Is Nothing Then fallo = e.Exception
        ' An exception that a handler leaves unhandled would stop the test host: the test fails with it.
        AddHandler Application.ThreadException, atrapa
        Try
            Prepara()
            prueba()
            If fallo IsNot Nothing Then Throw New InvalidOperationException(fallo.Message, fallo)
        Catch ex As Exception
            Throw New Exception(ex.Message & vbNewLine & String.Join(vbNewLine, Mensajes), ex)
        Finally
            Limpia()
            RemoveHandler Application.ThreadException, atrapa
            reloj.Dispose()
        End Try
    End Sub

    Private Sub Prepara()
        Mensajes.Clear()
        Abiertos.Clear()
        Dialogos.Clear()
        Respuesta = DialogResult.Yes
        If Directory.Exists(Carpeta) Then Directory.Delete(Carpeta, True)
        Directory.CreateDirectory(CarpetaDatos & "REPORTES")
        Using cn As New SqliteConnection("Data Source=" & CarpetaDatos & "bd24.25.1.mdb")
            cn.Open()
            Using cmd As New SqliteCommand(File.ReadAllText(Esquema()), cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Array.Clear(datos, 0, datos.Length)
        SELGRUPO = ""
        entrada = 0
    End Sub

    Private Function Esquema() As String
        Dim d As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(d, "DALVOMEX/schema.sql"))
            d = Path.GetDirectoryName(d.TrimEnd("/"c))
        Loop
        Return Path.Combine(d, "DALVOMEX/schema.sql")
    End Function

    Private Sub Limpia()
        ' Closing a screen may show another (Form17 shows Form4), and a main screen closed while
        ' escapar is set ends the program.
        For i As Integer = 1 To 20
            If Application.OpenForms.Count = 0 Then Exit For
            escapar = False
            Application.OpenForms(0).Dispose()
        Next
        vistos.Clear()
        If db IsNot Nothing Then db.Close()
        db = Nothing
    End Sub

    ''' <summary>
    ''' Starts the program as its start form does: opens the database and shows the school screen.
    ''' </summary>
    Public Function Arranca() As Form
        Dim f As New Instala.Form1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Starts the program and goes, as the user does, through the school screen (key and shift) and
    ''' the level and grade screen to the grade menu.
    ''' </summary>
    Public Sub AlMenu(ByVal cct As String, ByVal turno As String, ByVal nivel As String, ByVal grado As String)
        Arranca()
        F.Form2.TextBox1.Text = cct
        F.Form2.ComboBox1.Text = turno
        Clic(F.Form2.PictureBox12)
        If F.Form3.ComboBox1.Enabled Then F.Form3.ComboBox1.Text = nivel
        F.Form3.ComboBox2.Text = grado
        F.Form3.Button1.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs the SQL on the test's database and returns the first column of the first row.
    ''' </summary>
    Public Function Consulta(ByVal sql As String) As Object
        Using cn As New SqliteConnection("Data Source=" & CarpetaDatos & "bd24.25.1.mdb")
            cn.Open()
            Using cmd As New SqliteCommand(sql, cn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' A click of the mouse on a control, as the user makes it: MouseDown, MouseUp and Click.
    ''' </summary>
    Public Sub Clic(ByVal c As Control)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)
        Protegido(c, "OnMouseDown", e)
        Protegido(c, "OnMouseUp", e)
        Protegido(c, "OnClick", EventArgs.Empty)
        Application.DoEvents()
    End Sub

    Public Sub Protegido(ByVal c As Control, ByVal metodo As String, ByVal e As EventArgs)
        c.GetType().GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Type() {e.GetType()}, Nothing).Invoke(c, New Object() {e})
    End Sub

    Private Sub reloj_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles reloj.Tick
        ' A modal form closed and shown again is answered again.
        vistos.RemoveWhere(Function(v) v.IsDisposed OrElse Not v.Visible)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse vistos.Contains(f) OrElse Not f.Visible Then Continue For
            vistos.Add(f)
            If f.GetType().Name = "MessageBoxForm" Then
                Mensajes.Add(Texto(f))
                Dim botones = f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Where(Function(c) c.FieldType Is GetType(MessageBoxButtons))
                Dim clase As MessageBoxButtons = botones.First().GetValue(f)
                f.DialogResult = If(clase = MessageBoxButtons.YesNo OrElse clase = MessageBoxButtons.YesNoCancel, Respuesta, DialogResult.OK)
            Else
                Abiertos.Add(f.Name)
                ' Posted, not run inside this Tick: Mono does not tick a timer again while its Tick
                ' runs, and the action may open message boxes and forms that must be answered too.
                Dim d As Form = f
                d.BeginInvoke(New MethodInvoker(Sub()
                                                    If Dialogos.ContainsKey(d.Name) Then Dialogos(d.Name)(d)
                                                    If Not d.IsDisposed AndAlso d.Visible Then d.Close()
                                                End Sub))
            End If
        Next
    End Sub

    Private Function Texto(ByVal f As Form) As String
        For Each c As FieldInfo In f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
            If c.FieldType Is GetType(String) AndAlso c.Name.ToLower().Contains("text") Then Return CStr(c.GetValue(f))
        Next
        Return f.Text
    End Function
End Module
