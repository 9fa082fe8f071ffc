<Assembly: Apartment(System.Threading.ApartmentState.STA)>

''' <summary>
''' Shared by all tests: makes the main form as the program's start makes it, beside a given
''' settings.ini, drives its private parts and closes every window after each test.
''' </summary>
Public MustInherit Class Ayuda
    Public Shared ReadOnly Carpeta As String = AppDomain.CurrentDomain.BaseDirectory
    Private Shared iniOriginal As String
    Private Const Todos As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public

    <SetUp> Public Sub IniEnviado()
        If iniOriginal Is Nothing Then iniOriginal = File.ReadAllText(Carpeta & "shipped.ini")
        File.WriteAllText(Carpeta & "settings.ini", iniOriginal)
    End Sub

    <TearDown> Public Sub Cierra()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Close()
            f.Dispose()
        Next
    End Sub

    ''' <summary>The shipped settings with each "key=value" of cambios in place of its key.</summary>
    Public Shared Function Ini(ByVal ParamArray cambios() As String) As String
        Dim claves As List(Of String) = iniOriginal.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries).Skip(1).ToList
        For Each cambio As String In cambios
            claves.RemoveAll(Function(c) c.Split("="c)(0) = cambio.Split("="c)(0))
            claves.Add(cambio)
        Next
        Return "[General Settings]" & vbLf & String.Join(vbLf, claves)
    End Function

    ''' <summary>Writes settings.ini when ini is given, then makes and shows Form1, whose Load runs.</summary>
    Public Shared Function Abre(Optional ByVal ini As String = Nothing) As Form1
        If ini IsNot Nothing Then File.WriteAllText(Carpeta & "settings.ini", ini)
        Dim f As New Form1
        f.Show()
        Return f
    End Function

    Public Shared Function Campo(ByVal f As Form1, ByVal nombre As String) As Object
        Return GetType(Form1).GetField(nombre, Todos).GetValue(f)
    End Function

    Public Shared Function Tabla(ByVal f As Form1) As DataTable
        Return CType(Campo(f, "dt"), DataTable)
    End Function

    ''' <summary>Each row as its cells joined by "|".</summary>
    Public Shared Function Filas(ByVal f As Form1) As String()
        Return Tabla(f).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray
    End Function

    Public Shared Function Cabeceras(ByVal f As Form1) As String()
        Return f.DataGrid1.TableStyles(0).GridColumnStyles.Cast(Of DataGridColumnStyle).Select(Function(c) c.HeaderText).ToArray
    End Function

    ''' <summary>The column the fourth style is bound to, which Mono's DataGrid needs to draw it.</summary>
    Public Shared Function EstiloDuplicados(ByVal f As Form1) As String
        Return f.DataGrid1.TableStyles(0).GridColumnStyles(3).PropertyDescriptor?.Name
    End Function

    ''' <summary>Text from the reader, handed on as PuertoLector_DataReceived does.</summary>
    Public Shared Sub Lee(ByVal f As Form1, ByVal texto As String)
        GetType(Form1).GetMethod("EscribirAux", Todos).Invoke(f, New Object() {texto})
    End Sub

    ''' <summary>One CR LF ended line from the reader for each code, all of the 30-character layout.</summary>
    Public Shared Sub LeeCodigos(ByVal f As Form1, ByVal ParamArray codigos() As String)
        Lee(f, String.Concat(codigos.Select(Function(c) Linea(30, "FDXB", c) & vbCrLf)))
    End Sub

    ''' <summary>A click as the mouse gives it.</summary>
    Public Shared Sub Clic(ByVal c As Control)
        c.GetType().GetMethod("OnClick", Todos).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>A line of the given length holding the technology and code at the layout's places.</summary>
    Public Shared Function Linea(ByVal largo As Integer, ByVal tecnologia As String, ByVal codigo As String) As String
        Select Case largo
            Case 30, 31, 39
                Return ("00" & tecnologia.PadRight(7) & codigo).PadRight(largo)
            Case 45
                Return ("0001  " & tecnologia.PadRight(8) & codigo).PadRight(largo)
            Case Else
                Return ("00001  " & tecnologia.PadRight(8) & codigo).PadRight(largo)
        End Select
    End Function
End Class

''' <summary>
''' Answers the dialogs that open while it lives, as a user would: a message box with the next
''' button of its list (else OK), the save dialog by typing Archivo as the file name and pressing Save.
''' </summary>
Public Class Dialogos
    Implements IDisposable
    Public ReadOnly Mensajes As New List(Of String)
    Public Archivo As String
    Public Guardados As Integer
    Private ReadOnly botones As Queue(Of String)
    Private WithEvents reloj As New Timer With {.Interval = 50}

    Public Sub New(ByVal ParamArray botones() As String)
        Me.botones = New Queue(Of String)(botones)
        reloj.Start()
    End Sub

    Private Sub reloj_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles reloj.Tick
        For Each f As Form In Application.OpenForms
            If f.GetType().Name = "MessageBoxForm" Then
                Mensajes.Add(f.Text & ": " & CStr(f.GetType().GetProperty("UIAMessage", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f, Nothing)))
                Pulsa(f, If(botones.Count > 0, botones.Dequeue(), "OK"))
                Return
            ElseIf f.Text = "Save As" Then
                Guardados += 1
                Dim etiqueta As Label = f.Controls.OfType(Of Label).First(Function(c) c.Text = "File name:")
                f.Controls.OfType(Of ComboBox).First(Function(c) c.Top = etiqueta.Top).Text = Archivo
                Pulsa(f, "Save")
                Return
            End If
        Next
    End Sub

    Private Shared Sub Pulsa(ByVal f As Form, ByVal texto As String)
        f.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = texto).PerformClick()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        reloj.Dispose()
    End Sub
End Class
