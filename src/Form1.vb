' Reads text from a serial port, cuts it into lines and turns each line of a known length into a
' row of a DataTable shown in a DataGrid, with export to a text file or an Excel workbook.
' Received text goes from PuertoLector_DataReceived through Invoke to EscribirAux, which appends
' it to texto_aux and calls extrae_rs232. extrae_rs232 scans from linea_grid, picks a parser by
' line length, and each parser slices out a code and technology and hands them to escribe_grid.
' inicializa must run before any row arrives: it creates the table columns and the four grid
' column styles that the grid_* routines address by index, and it loads settings.ini, which
' b_guarda_conf_Click writes. dt, linea_grid, idioma and puertos_validos are shared by most
' routines, and busca_duplicados adds a fourth Duplicates column that the exports and the delete
' routine rely on.
Imports Lybra.Forms
Imports System.Timers

Public Class Form1
    ''' <summary>
    ''' Its CommEvent handler feeds received text into the same texto_aux buffer and scan as the
    ''' serial port path.
    ''' </summary>
    Private WithEvents moRS232 As Rs232
    ''' <summary>
    ''' Created fresh by abrir_puerto_listado on each call to test whether a port can be opened.
    ''' </summary>
    Private WithEvents moRS232_listado As Rs232
    ''' <summary>
    ''' Index in texto_aux.Lines of the first line not yet turned into a row. inicializa resets it
    ''' to 0 only on the load call.
    ''' </summary>
    Private linea_grid As Long
    ''' <summary>
    ''' The table name must equal the MappingName of the table style built in inicializa, or the
    ''' grid ignores the styles. Columns are 0 code, 1 technology, 2 position and, after
    ''' busca_duplicados, 3 duplicates.
    ''' </summary>
    Private dt As New DataTable("mitabla")
    ''' <summary>
    ''' Scratch row reused by escribe_grid and inicializa.
    ''' </summary>
    Private dr As DataRow
    ''' <summary>
    ''' Set by busca_duplicados. The text export writes column 3 only once it is True, because
    ''' before that the column may not exist.
    ''' </summary>
    Private muestra_duplicados As Boolean
    ''' <summary>
    ''' A VB bound of 16 gives slots 0 to 16. listado_puertos writes from slot 1, and the port
    ''' buttons treat the first zero slot as the end of the list.
    ''' </summary>
    Private puertos_validos(16) As Integer
    ''' <summary>
    ''' One of "espa", "eng" or "fr". Every Select Case on it has no Case Else, so any other value
    ''' shows no message and sets no caption.
    ''' </summary>
    Dim idioma As String = ""
    ''' <summary>
    ''' Mirrors b_23digitos. It is saved as key most23 and read back in inicializa.
    ''' </summary>
    Dim mostrar23 As Boolean

    ''' <summary>
    ''' Clears rows and resets the counter but leaves linea_grid alone, so lines already read are
    ''' not parsed again. It has no Handles clause; the button's clicks go to
    ''' b_abrir_puerto_Click_1.
    ''' </summary>
    Private Sub b_abrir_puerto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dt.Clear()
        cont_chips.Text = "0"

    End Sub
    ''' <summary>
    ''' Bit 1 of Mask selects whether input text is appended. The scan runs on every event either
    ''' way.
    ''' </summary>
    Private Sub moRS232_CommEvent(ByVal source As Rs232, ByVal Mask As Rs232.EventMasks) Handles moRS232.CommEvent
        MsgBox("llega al comm_event")
        If (Mask And 1) > 0 Then
            texto_aux.AppendText(source.InputStreamString)
        End If
        extrae_rs232()
    End Sub
    ''' <summary>
    ''' The guard runs while i is still 0, so it needs at least three lines in the box. The loop
    ''' stops at Length - 2, so the last line, which may still be growing, is never parsed.
    ''' </summary>
    Private Sub extrae_rs232()
        Dim i As Integer
        If texto_aux.Lines.Length - 2 > i Then
            For i = linea_grid To texto_aux.Lines.Length - 2
                ' The line length alone picks the layout: 30 and 31 are plain reads, 36 and 37
                ' carry memory fields, and 39 and 45 are the caballos forms. Lines of any other
                ' length are skipped without moving linea_grid, so a later call scans them again. So are
                ' 37, 39 and 45 lines that limpia leaves too short for their slices.
                ' Only the 30 and 31 cases reject a leading Chr(170).
                If (texto_aux.Lines(i).Length = 30) And Not texto_aux.Lines(i).StartsWith(Chr(170)) Then
                    escribe_grid_simple(texto_aux.Lines(i))
                    ' A later match moves linea_grid past any unmatched line before it. Only
                    ' unmatched lines after the last match are scanned again on the next call.
                    linea_grid = i + 1
                    ' The count is kept only as the label text, so it must always hold a number.
                    ' b_abrir_puerto_Click resets it to "0".
                    cont_chips.Text = (CLng(cont_chips.Text) + 1).ToString
                ElseIf (texto_aux.Lines(i).Length = 31) And Not texto_aux.Lines(i).StartsWith(Chr(170)) Then
                    escribe_grid_simple_hdx(texto_aux.Lines(i))
                    linea_grid = i + 1
                    cont_chips.Text = (CLng(cont_chips.Text) + 1).ToString
                ElseIf texto_aux.Lines(i).Length = 36 Then
                    escribe_grid_memoria(texto_aux.Lines(i))
                    linea_grid = i + 1
                    cont_chips.Text = (CLng(cont_chips.Text) + 1).ToString
                ElseIf texto_aux.Lines(i).Length = 37 AndAlso limpia(texto_aux.Lines(i)).Length >= 31 Then
                    escribe_grid_memoria_hdx(texto_aux.Lines(i))
                    linea_grid = i + 1
                    cont_chips.Text = (CLng(cont_chips.Text) + 1).ToString
                ElseIf texto_aux.Lines(i).Length = 39 AndAlso limpia(texto_aux.Lines(i)).Length >= 34 Then
                    escribe_grid_simple_caballos(texto_aux.Lines(i))
                    linea_grid = i + 1
                    cont_chips.Text = (CLng(cont_chips.Text) + 1).ToString
                ElseIf texto_aux.Lines(i).Length = 45 AndAlso limpia(texto_aux.Lines(i)).Length >= 39 Then
                    escribe_grid_memoria_caballos(texto_aux.Lines(i))
                    linea_grid = i + 1
                    cont_chips.Text = (CLng(cont_chips.Text) + 1).ToString
                End If
                ' This runs for every scanned line, matched or not, so the grid stays on the
                ' newest row once there is one.
                If dt.Rows.Count > 0 Then DataGrid1.CurrentRowIndex = dt.Rows.Count - 1
            Next
        End If
    End Sub
    ''' <summary>
    ''' Fixed slices: technology is characters 2 to 8 and the code is characters 9 to 24, with inner
    ''' spaces removed. For example, a code field of "12 34 56" becomes "123456".
    ''' </summary>
    Private Sub escribe_grid_simple(ByVal cadena As String)
        Dim codigo As String
        Dim tecnologia As String
        tecnologia = cadena.Substring(2, 7).Trim
        codigo = cadena.Substring(9, 16).Trim
        codigo = codigo.Replace(" ", "")
        escribe_grid(codigo, tecnologia)
    End Sub
    ''' <summary>
    ''' Same layout as the 30-character form, but the code slice is 17 characters (9 to 25), which
    ''' fits the one-character-longer line.
    ''' </summary>
    Private Sub escribe_grid_simple_hdx(ByVal cadena As String)
        Dim codigo As String
        Dim tecnologia As String
        tecnologia = cadena.Substring(2, 7).Trim
        codigo = cadena.Substring(9, 17).Trim
        codigo = codigo.Replace(" ", "")
        escribe_grid(codigo, tecnologia)
    End Sub

    ''' <summary>
    ''' Works on the limpia output, not the raw line. The code slice 9 to 33 needs a cleaned length
    ''' of at least 34, which extrae_rs232 checks before calling.
    ''' </summary>
    Private Sub escribe_grid_simple_caballos(ByVal cadena As String)
        cadena = limpia(cadena)
        Dim codigo As String
        Dim tecnologia As String
        tecnologia = cadena.Substring(2, 7).Trim
        codigo = cadena.Substring(9, 25).Trim
        codigo = codigo.Replace(" ", "")
        escribe_grid(codigo, tecnologia)
    End Sub
    ''' <summary>
    ''' Technology is characters 7 to 14 and the code is 15 to 30. Trim(" "c) strips spaces only,
    ''' while the parameterless Trim in the simple forms strips all whitespace.
    ''' </summary>
    Private Sub escribe_grid_memoria(ByVal cadena As String)
        Dim codigo As String
        Dim tecnologia As String
        Dim memoria As String
        memoria = cadena.Substring(2, 3)
        tecnologia = cadena.Substring(7, 8).Trim(" "c)
        codigo = cadena.Substring(15, 16).Trim(" "c)
        codigo = codigo.Replace(" ", "")
        escribe_grid(codigo, tecnologia)
    End Sub

    ''' <summary>
    ''' Cleans first and then uses the same slices as the 36-character form. Those reach index 30,
    ''' so the cleaned line must have at least 31 characters.
    ''' </summary>
    Private Sub escribe_grid_memoria_hdx(ByVal cadena As String)
        cadena = limpia(cadena)
        Dim codigo As String
        Dim tecnologia As String
        Dim memoria As String
        memoria = cadena.Substring(2, 3)
        tecnologia = cadena.Substring(7, 8).Trim(" "c)
        codigo = cadena.Substring(15, 16).Trim(" "c)
        codigo = codigo.Replace(" ", "")
        escribe_grid(codigo, tecnologia)
    End Sub

    ''' <summary>
    ''' Offsets sit one to the left of the other memory forms because of the cleaning. The code
    ''' slice 14 to 38 needs a cleaned length of 39.
    ''' </summary>
    Private Sub escribe_grid_memoria_caballos(ByVal cadena As String)
        cadena = limpia(cadena)
        Dim codigo As String
        Dim tecnologia As String
        Dim memoria As String
        memoria = cadena.Substring(1, 3)
        tecnologia = cadena.Substring(6, 8).Trim(" "c)
        codigo = cadena.Substring(14, 25).Trim(" "c)
        codigo = codigo.Replace(" ", "")
        ' A 23-character code becomes 15 characters here (23 - 8). escribe_grid then sees 15 and
        ' leaves it unchanged, so the cut never happens twice.
        If codigo.Length = 23 And Not b_23digitos.Selected Then
            codigo = codigo.Substring(8)
        End If
        escribe_grid(codigo, tecnologia)
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        PuertoLector.Close()

    End Sub

    ''' <summary>
    ''' The empty argument selects the first-run path: columns are created, linea_grid is reset and
    ''' the language comes from the INI file.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        inicializa("")

    End Sub

    ''' <summary>
    ''' Every parser ends here, so the 23-to-15 rule applies to all line layouts. With b_23digitos
    ''' off, the first 8 characters are dropped.
    ''' </summary>
    Private Sub escribe_grid(ByVal codigo As String, ByVal tecnologia As String)
        If codigo.Length = 23 And Not b_23digitos.Selected Then
            codigo = codigo.Substring(8)
        End If
        dr = dt.NewRow
        dr.Item(0) = codigo
        dr.Item(1) = tecnologia
        ' Position is the row count before the add plus one, so rows are numbered 1, 2, 3 in
        ' arrival order. With 4 rows, the new row gets 5. b__ver_tabla_duplicados_Click renumbers
        ' after it deletes rows.
        dr.Item(2) = dt.Rows.Count + 1
        dt.Rows.Add(dr)
    End Sub

    ''' <summary>
    ''' Only marks duplicates. Deleting them is done by b__ver_tabla_duplicados_Click.
    ''' </summary>
    Private Sub b_duplicados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_duplicados.Click
        busca_duplicados()
    End Sub

    ''' <summary>
    ''' The Return in Catch ends a failed Open, so the button is disabled and relabelled only
    ''' when Open succeeded.
    ''' </summary>
    Private Sub abrir_puerto(ByVal num_puerto As Integer)
        Try

            ' The number is taken as given, for example 3 becomes "COM3". It is not checked
            ' against puertos_validos here.
            PuertoLector.PortName = "COM" & num_puerto.ToString
            PuertoLector.Open()

        Catch ex As Exception
            Select Case idioma
                Case "espa"
                    MessageBox.Show(ex.Message, "Error en la conexión", MessageBoxButtons.OK)
                Case "eng"
                    MessageBox.Show(ex.Message, "Conection Error", MessageBoxButtons.OK)
                Case "fr"
                    MessageBox.Show(ex.Message, "Erreur de conexion", MessageBoxButtons.OK)
            End Select
            Return
        End Try
        ' The open port is shown by disabling the button. The up and down arrows are hidden so the
        ' port number cannot be changed while the port is open.
        b_abrir_puerto.Enabled = False
        b_abrir_puerto.BackColor2 = Color.FromArgb(254, 244, 204)
        b_abrir_puerto.BackColor1 = Color.FromArgb(255, 211, 142)
        b_abrir_puerto.BorderNormalColor = Color.Red
        Select Case idioma
            Case "espa"
                b_abrir_puerto.Text = "        Puerto abierto"
            Case "eng"
                b_abrir_puerto.Text = "        Port opened"
            Case "fr"
                b_abrir_puerto.Text = "        Port ouvert"
        End Select
        b_sube_puerto.Visible = False
        b_baja_puerto.Visible = False
    End Sub

    ''' <summary>
    ''' Declared without As, so it returns a boxed Boolean. True means Open did not throw with 9600
    ''' baud, 8 data bits, 1 stop bit and no parity, and the port is closed again before returning.
    ''' </summary>
    Private Function abrir_puerto_listado(ByVal num_puerto As Integer)
        moRS232_listado = New Rs232
        Try

            With moRS232_listado
                .Port = num_puerto
                .BaudRate = 9600
                .DataBit = 8
                .StopBit = Rs232.DataStopBit.StopBit_1
                .Parity = Rs232.DataParity.Parity_None
                .Timeout = 500
            End With
            moRS232_listado.Open()

        Catch ex As Exception
            Return False
        Finally
        End Try
        moRS232_listado.Close()
        Return True
    End Function

    ''' <summary>
    ''' Fills puertos_validos from slot 1 in the order the system lists the ports. Slot 0 is never
    ''' written, and the first zero slot marks the end. Names must have the form COMn, since the
    ''' number is parsed with CInt: other names are left out. At most 16 ports fit.
    ''' </summary>
    Private Sub listado_puertos()
        Dim i, cont As Integer
        Dim sTmp As String
        Dim alPorts As New ArrayList
        For i = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            sTmp = My.Computer.Ports.SerialPortNames(i)
            ' Like "COM#*" requires "COM" followed by at least one digit. Anything after the digit
            ' is allowed by the pattern, but CInt must still parse what is left once "COM" is
            ' removed.
            If sTmp Like "COM#*" Then alPorts.Add(sTmp)
        Next
        cont = 1
        For i = 0 To alPorts.Count - 1
            puertos_validos(cont) = CInt(alPorts.Item(i).ToString.Replace("COM", ""))
            cont = cont + 1
        Next
    End Sub

    ''' <summary>
    ''' Moves to the next listed port. From the last one, or from a port not listed, it wraps to the
    ''' first.
    ''' </summary>
    Private Sub b_sube_puerto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_sube_puerto.Click
        Dim i As Integer
        For i = 1 To 16
            If puertos_validos(i) = CLng(t_puerto.Text) Then
                Exit For
            End If
        Next
        ' With no match the For leaves i at 17. The i < 16 test also keeps i + 1 within the 0 to
        ' 16 bounds. With ports {3, 5, 7}, from 7 the next slot is 0, so the box wraps to 3.
        If i < 16 AndAlso puertos_validos(i + 1) <> 0 Then
            t_puerto.Text = puertos_validos(i + 1)
        Else
            t_puerto.Text = puertos_validos(1)
        End If
    End Sub

    ''' <summary>
    ''' Moves to the previous listed port. From the first one, or from a port not listed, it wraps to
    ''' the last nonzero slot.
    ''' </summary>
    Private Sub b_baja_puerto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_baja_puerto.Click
        Dim i As Integer
        For i = 1 To 16
            If puertos_validos(i) = CLng(t_puerto.Text) Then
                Exit For
            End If
        Next
        ' i is 1 for the first port and 17 when nothing matched. Both cases search for the last
        ' nonzero slot. With {3, 5, 7}, from 3 the search stops at j = 3, whose next slot is 0,
        ' and shows 7.
        If i > 1 AndAlso i <= 16 Then
            t_puerto.Text = puertos_validos(i - 1)
        Else
            Dim j As Integer
            For j = 1 To 16
                If puertos_validos(j + 1) = 0 Then
                    t_puerto.Text = puertos_validos(j)
                    Exit For
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Writes every option as "0" or "1" under "General Settings" in settings.ini beside the
    ''' executable. These are the keys inicializa reads back.
    ''' </summary>
    Private Sub b_guarda_conf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_guarda_conf.Click
        Dim ruta, bool_converted As String
        ruta = AppDomain.CurrentDomain.BaseDirectory() + "settings.ini"
        If b_autoopen.Selected Then
            bool_converted = "1"
        Else
            bool_converted = "0"
        End If

        iniaccess.INIWrite(ruta, "General Settings", "autoopen", bool_converted)
        iniaccess.INIWrite(ruta, "General Settings", "port", t_puerto.Text)

        If b_tech.Selected Then
            bool_converted = "1"
        Else
            bool_converted = "0"
        End If
        iniaccess.INIWrite(ruta, "General Settings", "tech", bool_converted)
        If b_mem.Selected Then
            bool_converted = "1"
        Else
            bool_converted = "0"
        End If
        iniaccess.INIWrite(ruta, "General Settings", "memory", bool_converted)
        If b_dupli.Selected Then
            bool_converted = "1"
        Else
            bool_converted = "0"
        End If
        iniaccess.INIWrite(ruta, "General Settings", "saveduplicates", bool_converted)
        mostrar23 = b_23digitos.Selected
        iniaccess.INIWrite(ruta, "General Settings", "most23", mostrar23)
        ' Each selected language overwrites the same key, so if more than one is selected the last
        ' write, Spanish, stands.
        If b_ingles.Selected Then
            iniaccess.INIWrite(ruta, "General Settings", "language", "eng")
        End If
        If b_frances.Selected Then
            iniaccess.INIWrite(ruta, "General Settings", "language", "fr")
        End If
        If b_espanol.Selected Then
            iniaccess.INIWrite(ruta, "General Settings", "language", "espa")
        End If
    End Sub

    Private Sub b_save_txt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_save_txt.Click
        Dim filetosave As String
        filetosave = "C:\test.txt"
        Dim count As Long
        Dim duplicado As Boolean = False
        count = dt.Rows.Count
        If count = 0 Then
            Return
        End If
        ' Runs the duplicate search first, so column 3 exists and is filled before the loop reads
        ' it.
        If b_dupli.Selected Then
            busca_duplicados()
        End If
        Try
            With SaveFileDialog1
                .FileName = "test.txt"
                Select Case idioma
                    Case "espa"
                        .Filter = "Texto (*.txt)|*.txt|Todos|*.*"
                    Case "eng"
                        .Filter = "Text files (*.txt)|*.txt|All files|*.*"
                    Case "fr"
                        .Filter = "Texte (*.txt)|*.txt|Toutes|*.*"
                End Select

                If .ShowDialog = DialogResult.OK Then
                    filetosave = .FileName
                    Dim file As New System.IO.StreamWriter(filetosave)

                    Dim i As Long
                    For i = 0 To dt.Rows.Count - 1
                        ' duplicado is set True for every row, so every row is written.
                        duplicado = True

                        If duplicado Then
                            file.Write(dt.Rows(i)(0))
                            If b_tech.Selected Then
                                ' Fields are separated by tabs, and each line ends with CR LF.
                                file.Write(Chr(9))
                                file.Write(dt.Rows(i)(1))
                            End If
                            If b_mem.Selected Then
                                file.Write(Chr(9))
                                file.Write(dt.Rows(i)(2))
                            End If
                            ' Column 3 is written only when the duplicates option is on and a
                            ' search has run, which the call above ensures.
                            If muestra_duplicados Then
                                If b_dupli.Selected Then
                                    file.Write(Chr(9))
                                    file.Write(dt.Rows(i)(3))
                                End If
                            End If
                            file.Write(Chr(13))
                            file.Write(Chr(10))
                        End If

                    Next
                    file.Close()
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally

        End Try


    End Sub
    ''' <summary>
    ''' Each pair of rows is compared once. Any row whose code equals an earlier row's code is
    ''' marked, and the first occurrence stays blank. Codes A, B, A, A mark rows 3 and 4.
    ''' </summary>
    Private Sub busca_duplicados()
        barra_progreso.Visible = True
        muestra_duplicados = True
        Dim codigo As String
        Dim i, j As Long
        ' The Duplicates column is added anew on every run, after its style is mapped: the grid
        ' binds a style to its column only when the table's columns change.
        If dt.Columns.Count = 4 Then dt.Columns.RemoveAt(3)
        grid_con_duplicados()
        dt.Columns.Add(New DataColumn("Duplicates", GetType(System.String)))
        Dim iteraciones As Long
        iteraciones = 0
        barra_progreso.Value = 0

        Dim total_iteraciones As Long
        ' There are n(n-1)/2 pairs, slightly fewer than n*n/2, so the bar stays short of 100 until
        ' it is forced to the maximum at the end. For n = 4, total is 8 and there are 6 pairs, so
        ' the bar peaks at 75.
        total_iteraciones = dt.Rows.Count * dt.Rows.Count / 2
        For i = 0 To dt.Rows.Count - 1
            ' The new column starts as DBNull. Blanking every row lets
            ' b__ver_tabla_duplicados_Click compare each cell with "".
            dt.Rows(i)(3) = ""
        Next
        barra_progreso.Maximum = 100
        For i = 0 To dt.Rows.Count - 1
            codigo = dt.Rows(i)(0)
            For j = i + 1 To dt.Rows.Count - 1
                iteraciones = iteraciones + 1
                barra_progreso.Value = iteraciones / total_iteraciones * 100
                If codigo = dt.Rows(j)(0) Then
                    ' The marker text follows idioma. For any other value nothing is written, so
                    ' no row counts as a duplicate.
                    If idioma = "eng" Then
                        dt.Rows(j)(3) = "Duplicated"
                    End If
                    If idioma = "espa" Then
                        dt.Rows(j)(3) = "Duplicados"
                    End If
                    If idioma = "fr" Then
                        dt.Rows(j)(3) = "Doublon"
                    End If
                End If
            Next
        Next
        barra_progreso.Value = barra_progreso.Maximum
        barra_progreso.Visible = False
        barra_progreso.Value = 0
    End Sub

    ''' <summary>
    ''' Keeps digits (48 to 57), '@' and capital letters (64 to 90), '*', space and CR, and drops
    ''' everything else, including lowercase letters and LF. For example, "ab12*" becomes "12*".
    ''' </summary>
    Private Function limpia(ByVal cadena As String) As String
        Dim salida As String = ""
        Dim i As Integer
        For i = 0 To cadena.Length - 1
            If (Asc(cadena.Chars(i)) > 47 And Asc(cadena.Chars(i)) < 58) Or (Asc(cadena.Chars(i)) > 63 And Asc(cadena.Chars(i)) < 91) Or cadena.Chars(i) = "*" Or cadena.Chars(i) = " " Or cadena.Chars(i) = ChrW(13) Then
                salida = salida + cadena.Chars(i)

            End If
        Next
        Return salida

    End Function

    ''' <summary>
    ''' Builds one two-dimensional array and writes it to the sheet in a single assignment. Column 0
    ''' is the code, followed by whichever of technology, position and duplicates are turned on,
    ''' packed to the left.
    ''' </summary>
    Private Sub b_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_excel.Click
        Dim count As Long
        count = dt.Rows.Count
        Dim primer_dato As String = ""
        Dim segundo_dato As String = ""
        Dim tercer_dato As String = ""
        Dim nom_salida As String
        Dim c1, c2, c3 As Object
        Dim duplicado As Boolean = False
        Dim columnas_aponer As Integer = 3
        If count = 0 Then
            Return
        End If
        If b_dupli.Selected Then
            busca_duplicados()
        End If
        ' Worked case: technology off, position and duplicates on gives columnas_aponer 2,
        ' primer_dato "memoria" and segundo_dato "duplicados". The sheet columns are then code,
        ' position and duplicates.
        If Not b_tech.Selected Then
            columnas_aponer = columnas_aponer - 1
        Else
            primer_dato = "tecnologia"
        End If
        If Not b_mem.Selected Then
            columnas_aponer = columnas_aponer - 1
        ElseIf primer_dato = "" Then
            primer_dato = "memoria"
        Else
            segundo_dato = "memoria"
        End If
        If Not b_dupli.Selected Then
            columnas_aponer = columnas_aponer - 1
        Else
            If primer_dato = "" Then
                primer_dato = "duplicados"
            ElseIf segundo_dato = "" Then
                segundo_dato = "duplicados"
            Else
                tercer_dato = "duplicados"
            End If
        End If


        SaveFileDialog1.FileName = "test.xls"
        Select Case idioma
            Case "espa"
                SaveFileDialog1.Filter = "Hoja de cálculo (*.xls)|*.xls"
            Case "eng"
                SaveFileDialog1.Filter = "Calc sheet (*.xls)|*.xls"
            Case "fr"
                SaveFileDialog1.Filter = "feuille de calcul (*.xls)|*.xls"
        End Select

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            nom_salida = SaveFileDialog1.FileName
            Try
                ' Late-bound COM automation. Excel must be installed, and a failure here ends the
                ' export after a message.
                c2 = CreateObject("Excel.Application")
                c1 = c2.Workbooks.Add
            Catch ex As Exception
                Select Case idioma
                    Case "espa"
                        MsgBox("Error en excel")
                    Case "eng"
                        MsgBox("Excel error")
                    Case "fr"
                        MsgBox("Erreur dans Excel")
                End Select
                Return
            End Try

            ' VB bounds are inclusive, so this gives count rows and columnas_aponer + 1 columns,
            ' matching the Resize below.
            Dim arr_ordenadas(count - 1, columnas_aponer) As Object
            Dim m, l As Integer
            m = 0
            l = 0
            While (l <= (count - 1))
                duplicado = True
                If Not duplicado Then
                    l = l + 1
                End If
                If duplicado Then
                    ' The leading apostrophe makes Excel store the code as text, which keeps
                    ' leading zeros and long digit strings intact.
                    arr_ordenadas(m, 0) = "'" & dt.Rows(l).Item(0)
                    If primer_dato = "tecnologia" Then
                        arr_ordenadas(m, 1) = dt.Rows(l).Item(1)
                    End If
                    If primer_dato = "memoria" Then
                        arr_ordenadas(m, 1) = dt.Rows(l).Item(2)
                    End If
                    If primer_dato = "duplicados" Then
                        arr_ordenadas(m, 1) = dt.Rows(l).Item(3)
                    End If
                    If segundo_dato <> "" Then
                        If segundo_dato = "memoria" Then
                            arr_ordenadas(m, 2) = dt.Rows(l).Item(2)
                        End If
                        If segundo_dato = "duplicados" Then
                            arr_ordenadas(m, 2) = dt.Rows(l).Item(3)
                        End If
                    End If
                    If tercer_dato = "duplicados" Then
                        arr_ordenadas(m, 3) = dt.Rows(l).Item(3)
                    End If
                    m = m + 1
                    l = l + 1
                End If
            End While
            c3 = c1.Worksheets(1)
            c3.Range("A1").Resize(count, columnas_aponer + 1).Value = arr_ordenadas
            Try
                c1.SaveAs(nom_salida)
            Catch ex As Exception
                ' The overwrite case is recognised by the start of the Spanish exception text. Any
                ' other message falls through to the general error.
                If ex.Message.StartsWith("No se puede obtener acceso a") Then
                    MsgBox("No se puede sobreescribir el fichero '" & nom_salida.Substring(nom_salida.LastIndexOf("\") + 1) & "'." & Chr(13) & Chr(10) & "El fichero está siendo utilizado o está protegido", MsgBoxStyle.Critical, "ERROR")
                Else
                    MsgBox("Error al guardar fichero de Excel", MsgBoxStyle.Critical, "ERROR")
                End If
            End Try
            ' Closes the workbook without saving again and quits Excel. Dropping the references
            ' and forcing a collection lets the runtime release the COM objects.
            c3 = Nothing
            c1.Close(False)
            c1 = Nothing
            c2.Quit()
            c2 = Nothing
            GC.Collect()
        End If
    End Sub

    Private Sub b_abrir_puerto_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_abrir_puerto.Click
        ' The text is converted to Integer implicitly, so a non-numeric port box throws here.
        abrir_puerto(t_puerto.Text)
    End Sub

    ''' <summary>
    ''' Reads a fixed path and shows the text before the first tab on each line. codigo is not
    ''' cleared between lines, so each message also holds the codes of earlier lines. It has no
    ''' Handles clause.
    ''' </summary>
    Private Sub b_open_txt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim linea As String
        Dim codigo As String = ""
        Dim i As Integer
        Dim objReader As System.IO.StreamReader
        objReader = System.IO.File.OpenText("C:\test.txt")
        Do While objReader.Peek <> -1
            linea = objReader.ReadLine()
            For i = 0 To linea.Length - 1
                If linea.Chars(i) = Chr(9) Then
                    Exit For
                Else
                    codigo += linea.Chars(i)
                End If
            Next
            MsgBox(codigo)
        Loop
        objReader.Close()
    End Sub

    ''' <summary>
    ''' Deletes from the last row to the first. Deleting a newly added row removes it from the
    ''' collection at once, so a forward loop would skip the row after each deletion.
    ''' </summary>
    Private Sub b__ver_tabla_duplicados_Click()
        busca_duplicados()
        Dim i As Long = dt.Rows.Count - 1
        Do While i >= 0
            If dt.Rows(i).Item(3) <> "" Then
                grid_sin_duplicados()
                dt.Rows(i).Delete()
            End If
            i = i - 1
        Loop
        ' Renumbers the position column 1 to n after the gaps left by deletion.
        For i = 0 To dt.Rows.Count - 1
            dt.Rows(i).Item(2) = i + 1
        Next
        ' The column is dropped; the next busca_duplicados adds it again.
        dt.Columns.RemoveAt(3)
        ' The counter is set from the remaining rows, while linea_grid is unchanged, so deleted
        ' lines are not read again.
        cont_chips.Text = dt.Rows.Count.ToString
    End Sub
    ''' <summary>
    ''' Computes the SHA-1 digest of the UTF-8 bytes of the text and then clears the provider. The
    ''' digest is held only in a local variable.
    ''' </summary>
    Private Sub HashText(ByVal TextToHash As String)
        Dim myHash As System.Security.Cryptography.SHA1
        myHash = New System.Security.Cryptography.SHA1CryptoServiceProvider()
        Dim HashResult() As Byte, bytestohash() As Byte
        bytestohash = System.Text.Encoding.UTF8.GetBytes(TextToHash)
        HashResult = myHash.ComputeHash(bytestohash)
        myHash.Clear()
    End Sub

    Private Sub b__ver_tabla_duplicados_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b__ver_tabla_duplicados.Click
        b__ver_tabla_duplicados_Click()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim w As about

        'this will show the second form anew
        w = New about()
        w.Show()


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Indexes four column styles of TableStyles(0), so it needs the style inicializa builds.
        ' It has no Handles clause.
        Dim dg As DataGridTextBoxColumn = CType(DataGrid1.TableStyles(0).GridColumnStyles(0), DataGridTextBoxColumn)
        If Not (dg Is Nothing) Then
            dg.Width = 100
        End If
        dg = CType(DataGrid1.TableStyles(0).GridColumnStyles(1), DataGridTextBoxColumn)
        If Not (dg Is Nothing) Then
            dg.Width = 80
        End If
        dg = CType(DataGrid1.TableStyles(0).GridColumnStyles(2), DataGridTextBoxColumn)
        If Not (dg Is Nothing) Then
            dg.Width = 80
        End If
        dg = CType(DataGrid1.TableStyles(0).GridColumnStyles(3), DataGridTextBoxColumn)
        If Not (dg Is Nothing) Then
            dg.Width = 80
        End If
    End Sub

    ''' <summary>
    ''' Maps the fourth style to the Duplicates column and shows it. The widths add up to 193 + 3 ×
    ''' 80 = 433, the same total as grid_sin_duplicados, so the grid width stays the same.
    ''' </summary>
    Private Sub grid_con_duplicados()
        Dim dg As DataGridTextBoxColumn = CType(DataGrid1.TableStyles(0).GridColumnStyles(3), DataGridTextBoxColumn)
        If Not (dg Is Nothing) Then
            dg.MappingName = "Duplicates"
            dg.Width = 80
        End If
        dg = CType(DataGrid1.TableStyles(0).GridColumnStyles(2), DataGridTextBoxColumn)
        If Not (dg Is Nothing) Then
            dg.Width = 80
        End If
        dg = CType(DataGrid1.TableStyles(0).GridColumnStyles(1), DataGridTextBoxColumn)
        If Not (dg Is Nothing) Then
            dg.Width = 80
        End If
        dg = CType(DataGrid1.TableStyles(0).GridColumnStyles(0), DataGridTextBoxColumn)
        If Not (dg Is Nothing) Then
            dg.Width = 193
        End If
    End Sub
    Private Sub grid_sin_duplicados()

        ' Unmapping and zero width hide the fourth style, while the other widths return to the
        ' values inicializa uses (201 + 116 + 116 = 433).
        Dim dg As DataGridTextBoxColumn = CType(DataGrid1.TableStyles(0).GridColumnStyles(3), DataGridTextBoxColumn)
        If Not (dg Is Nothing) Then
            dg.MappingName = ""
            dg.Width = 0
        End If
        dg = CType(DataGrid1.TableStyles(0).GridColumnStyles(2), DataGridTextBoxColumn)
        If Not (dg Is Nothing) Then
            dg.Width = 116
        End If
        dg = CType(DataGrid1.TableStyles(0).GridColumnStyles(1), DataGridTextBoxColumn)
        If Not (dg Is Nothing) Then
            dg.Width = 116
        End If
        dg = CType(DataGrid1.TableStyles(0).GridColumnStyles(0), DataGridTextBoxColumn)
        If Not (dg Is Nothing) Then
            dg.Width = 201
        End If
    End Sub

    ''' <summary>
    ''' Spanish captions for the form controls. The grid headers are set separately in inicializa.
    ''' </summary>
    Private Sub espa()
        Label5.Text = "Puerto"
        Label3.Text = "Operaciones básicas"
        b_abrir_puerto.Text = "        Abrir puerto"
        b_duplicados.Text = "        Buscar duplicados"
        b__ver_tabla_duplicados.Text = "        Borrar duplicados"
        Label4.Text = "Exportar"
        b_excel.Text = "        Fichero excel"
        b_save_txt.Text = "        Fichero .txt"
        Label6.Text = "Configuración"

        b_autoopen.Text = "        Abrir puerto auto."
        b_tech.Text = "        Guardar tecnología"
        b_mem.Text = "        Guardar posición"
        b_dupli.Text = "        Guardar duplicados"
        b_guarda_conf.Text = "        Guardar configuración"

        Label1.Text = "Total"
        LinkLabel1.Text = "Acerca de"
        b_23digitos.Text = "        Mostrar 23 dígitos"
    End Sub
    Private Sub frances()
        Label5.Text = "Port"
        Label3.Text = "Opérations de base"
        b_abrir_puerto.Text = "        Ouvrir le port"
        b_duplicados.Text = "        Rechercher doublons"
        b__ver_tabla_duplicados.Text = "        Effacer les doublons"
        Label4.Text = "Exporter"
        b_excel.Text = "        Enregister sous Excel"
        b_save_txt.Text = "        Enregister fichier texte"
        Label6.Text = "Options de sauvegarde"

        b_autoopen.Text = "        Ouverture aut. du port"
        b_tech.Text = "        Afficher la technologie"
        b_mem.Text = "        Afficher la position"
        b_dupli.Text = "        Afficher les doublons"
        b_guarda_conf.Text = "        Sauvegarder les options"

        Label1.Text = "Compteur"
        LinkLabel1.Text = "Au sujet de..."
        b_23digitos.Text = "        Afficher les 23 chiffres"
    End Sub
    ''' <summary>
    ''' Called only from b_ingles_Click. At load, English captions come from the form as built.
    ''' </summary>
    Private Sub ingles()
        Label5.Text = "Port"
        Label3.Text = "Basic operations"
        b_abrir_puerto.Text = "        Open port"
        b_duplicados.Text = "        Duplicates search"
        b__ver_tabla_duplicados.Text = "        Delete duplicates"
        Label4.Text = "Export"
        b_excel.Text = "        Save to excel"
        b_save_txt.Text = "        Save to .txt"
        Label6.Text = "Settings"

        b_autoopen.Text = "        Open port automatically"
        b_tech.Text = "        Save tech. column"
        b_mem.Text = "        Save position column"
        b_dupli.Text = "        Save duplicates column"
        b_guarda_conf.Text = "        Save settings"

        Label1.Text = "Count"
        LinkLabel1.Text = "About us"
        b_23digitos.Text = "        Show 23 digits"
    End Sub
    ''' <summary>
    ''' Runs in two modes. With an empty argument it is the first load: columns are created,
    ''' linea_grid is reset and the language comes from the INI file. With a language code it
    ''' rebuilds the grid style in that language and re-reads the other settings.
    ''' </summary>
    Private Sub inicializa(ByVal idiom As String)
        Dim errores As Integer = 0
        Dim col1 As DataGridTextBoxColumn
        Dim i As Integer
        muestra_duplicados = False
        Dim ruta As String = AppDomain.CurrentDomain.BaseDirectory & "settings.ini"
        Dim puerto As Integer
        If idiom = "" Then linea_grid = 0
        Dim valor_config As String
        Dim historyTableStyle As DataGridTableStyle
        ' A line feed is appended on every call, so whatever text is last in the box becomes a
        ' complete line that extrae_rs232 will scan.
        texto_aux.Text = texto_aux.Text & ChrW(10)
        '---------------------------------------------------------------------
        '                       compruebo fich. ini
        '---------------------------------------------------------------------

        valor_config = iniaccess.INIRead(ruta, "General Settings", "language", "Unknown")

        ' At load (idiom empty) the INI value decides, and a bad one counts as an error and keeps
        ' the designer's English; on a language change the argument does.
        If idiom = "" Then

            Select Case valor_config
                Case "espa"
                    idioma = "espa"
                Case "eng"
                    idioma = "eng"
                Case "fr"
                    idioma = "fr"
                Case Else
                    errores = errores + 1
                    idioma = "eng"
            End Select
        Else
            idioma = idiom
        End If
        '------------------- creo tabla-------------------------------------
        If idiom = "" Then
            ' Columns are created only at load, so a language change keeps the existing columns
            ' and rows.
            dt.Columns.Add(New DataColumn("Microchip code", GetType(System.String)))
            dt.Columns.Add(New DataColumn("Technology", GetType(System.String)))
            dt.Columns.Add(New DataColumn("Position", GetType(System.String)))


        End If
        dr = dt.NewRow

        '---------------------------------------------------------------------
        '                       inicializa tabla
        '---------------------------------------------------------------------

        historyTableStyle = New DataGridTableStyle
        historyTableStyle.MappingName = "mitabla"
        historyTableStyle.AlternatingBackColor = Color.LightGray
        historyTableStyle.BackColor = Color.Snow
        historyTableStyle.ForeColor = Color.Blue
        historyTableStyle.HeaderForeColor = Color.Blue
        historyTableStyle.LinkColor = SystemColors.Control
        historyTableStyle.AllowSorting = False

        col1 = New DataGridTextBoxColumn
        col1.MappingName = "Microchip code"
        Select Case idioma
            Case "espa"
                col1.HeaderText = "Microchip"
            Case "eng"
                col1.HeaderText = "Microchip code"
            Case "fr"
                col1.HeaderText = "Numero du chip"
        End Select
        col1.Width = 201
        col1.NullText = ""
        historyTableStyle.GridColumnStyles.Add(col1)

        col1 = New DataGridTextBoxColumn
        col1.MappingName = "Technology"
        Select Case idioma
            Case "espa"
                col1.HeaderText = "Tecnología"
            Case "eng"
                col1.HeaderText = "Technology"
            Case "fr"
                col1.HeaderText = "Technologie"
        End Select
        col1.Width = 116
        col1.NullText = ""
        historyTableStyle.GridColumnStyles.Add(col1)

        col1 = New DataGridTextBoxColumn
        col1.MappingName = "Position"
        Select Case idioma
            Case "espa"
                col1.HeaderText = "Posición"
            Case "eng"
                col1.HeaderText = "Position"
            Case "fr"
                col1.HeaderText = "Position"
        End Select
        col1.Width = 116
        col1.NullText = ""
        historyTableStyle.GridColumnStyles.Add(col1)

        col1 = New DataGridTextBoxColumn
        ' Empty mapping and zero width keep this style blank until grid_con_duplicados maps it to
        ' the Duplicates column.
        col1.MappingName = ""
        Select Case idioma
            Case "espa"
                col1.HeaderText = "Duplicados"
            Case "eng"
                col1.HeaderText = "Duplicates"
            Case "fr"
                col1.HeaderText = "Doublons"
        End Select
        col1.Width = 0
        col1.NullText = ""
        historyTableStyle.GridColumnStyles.Add(col1)


        ' On a language change the old style is removed first, so the new one takes index 0, which
        ' the grid_* routines address.
        If idiom <> "" Then
            DataGrid1.TableStyles.RemoveAt(0)
        End If
        DataGrid1.TableStyles.Add(historyTableStyle)
        DataGrid1.DataSource = dt
        '---------------------------------------------------------------------
        '                           autoarranque
        '---------------------------------------------------------------------
        valor_config = iniaccess.INIRead(ruta, "General Settings", "autoopen", "Unknown")

        ' Each flag key must be "0" or "1". The "Unknown" default for a missing key, or any other
        ' value, adds an error and leaves the control as it was.
        Select Case valor_config
            Case "0"
                b_autoopen.Selected = False
            Case "1"
                b_autoopen.Selected = True
            Case Else
                errores += 1
        End Select

        '---------------------------------------------------------------------
        '                           tecnología
        '---------------------------------------------------------------------
        valor_config = iniaccess.INIRead(ruta, "General Settings", "tech", "Unknown")

        Select Case valor_config
            Case "0"
                b_tech.Selected = False
            Case "1"
                b_tech.Selected = True
            Case Else
                errores += 1
        End Select

        '---------------------------------------------------------------------
        '                           memoria
        '---------------------------------------------------------------------
        valor_config = iniaccess.INIRead(ruta, "General Settings", "memory", "Unknown")

        Select Case valor_config
            Case "0"
                b_mem.Selected = False
            Case "1"
                b_mem.Selected = True
            Case Else
                errores += 1
        End Select

        '---------------------------------------------------------------------
        '                           duplicados
        '---------------------------------------------------------------------
        valor_config = iniaccess.INIRead(ruta, "General Settings", "saveduplicates", "Unknown")

        Select Case valor_config
            Case "0"
                b_dupli.Selected = False
            Case "1"
                b_dupli.Selected = True
            Case Else
                errores += 1
        End Select


        '---------------------------------------------------------------------
        '                           puerto
        '---------------------------------------------------------------------
        valor_config = iniaccess.INIRead(ruta, "General Settings", "port", "Unknown")
        Try
            puerto = CInt(valor_config)
            ' Only numbers up to 15 are accepted. For example, "16" or a non-numeric value adds an
            ' error and leaves t_puerto unchanged.
            If puerto > 15 Then
                errores = errores + 1
            Else
                t_puerto.Text = valor_config
            End If
        Catch ex As Exception
            errores = errores + 1
        End Try

        '---------------------------------------------------------------------
        '                          duplicados
        '---------------------------------------------------------------------
        valor_config = iniaccess.INIRead(ruta, "General Settings", "saveduplicates", "Unknown")

        ' The same key is read a second time, so a bad value counts twice. That does no harm,
        ' because errores is only tested for being above zero.
        Select Case valor_config
            Case "0"
                b_dupli.Selected = False
            Case "1"
                b_dupli.Selected = True
            Case Else
                errores += 1
        End Select

        '---------------------------------------------------------------------
        '                     mostrar 23 digitos
        '---------------------------------------------------------------------
        Try
            ' Default "True" means a missing key shows 23 digits. A value Boolean.Parse rejects
            ' leaves both the field and the button unchanged, with no message.
            mostrar23 = Boolean.Parse(iniaccess.INIRead(ruta, "GENERAL SETTINGS", "Most23", "True"))
            b_23digitos.Selected = mostrar23
        Catch ex As Exception

        End Try

        ' One message for any number of errors. It can appear again on every language change,
        ' since the INI file is read again each time.
        If errores > 0 Then
            Select Case idioma
                Case "espa"
                    MsgBox("Error cargando fichero .ini")
                Case "eng"
                    MsgBox("Error loading .ini file")
                Case "fr"
                    MsgBox("Erreur chargement fichier.INI")
            End Select
        End If
        If idioma = "espa" Then
            espa()
        End If
        If idioma = "fr" Then
            frances()
        End If
        ' Runs on every call, so the port list is rebuilt after each language change.
        listado_puertos()

        If b_autoopen.Selected Then
            Dim abierto As Boolean = False
            For i = 1 To 16
                ' The Integer slot is compared with the text through implicit conversion. Only a
                ' listed port is opened automatically.
                If puertos_validos(i) = t_puerto.Text Then
                    abrir_puerto(CInt(t_puerto.Text))
                    ' The arrows are hidden here whether or not the Open inside abrir_puerto
                    ' succeeded.
                    b_sube_puerto.Visible = False
                    b_baja_puerto.Visible = False
                    abierto = True
                    Exit For
                End If
            Next
            If Not abierto Then
                ' Turns auto-open off only on the form, without saving. The box then shows the
                ' first listed port, which is 0 when no port was found.
                b_autoopen.Selected = False 'desactivar opción
                t_puerto.Text = puertos_validos(1)
            End If
        End If
        '-----------------------------------------------------------------------
        '                   parte del puerto serie
        '-----------------------------------------------------------------------
        Try
        Catch ex As Exception

        End Try

    End Sub


    Private Sub b_frances_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_frances.Click
        frances()
        ' inicializa then rebuilds the grid headers and re-reads the flags from the INI file.
        ' Option changes that were not saved are replaced by the stored values when those are
        ' valid.
        inicializa("fr")
    End Sub

    Private Sub b_espanol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_espanol.Click
        espa()
        inicializa("espa")
    End Sub

    Private Sub b_ingles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_ingles.Click
        ingles()
        inicializa("eng")
    End Sub

    Private Sub b_23digitos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_23digitos.Click
        ' Turning the option off shortens the existing codes through PasarA15. Turning it on with
        ' rows present only warns that codes already shortened cannot be restored.
        If b_23digitos.Selected = False Then 'viene pulsado estado original, antes de pulsar
            PasarA15()


        ElseIf dt.Rows.Count = 0 Then
            Return
        Else
            Dim texto As String = ""
            Dim titulo As String = ""
            Select Case idioma
                Case "espa"
                    titulo = "ATENCIÓN"
                    texto = "Los códigos de 15 dígitos no se pueden transformar a 23." & Chr(13) & Chr(10) & "Los nuevos códigos recibidos se mostrarán con 23 dígitos."
                Case "eng"
                    titulo = "ATTENTION"
                    texto = "The 15-digit codes cannot be transformed to 23-digit codes." & Chr(13) & Chr(10) & "The new received codes will be shown with 23 digits."
                Case "fr"
                    titulo = "ATTENTION"
                    texto = "Mensaje en francés"
            End Select
            MessageBox.Show(texto, titulo, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub
    ''' <summary>
    ''' Asks for confirmation, then cuts every code of exactly 23 characters to its last 15, the
    ''' same rule escribe_grid applies to new codes. The local dr hides the form field of the same
    ''' name.
    ''' </summary>
    Private Sub PasarA15()
        If dt.Rows.Count = 0 Then
            Return
        End If
        Dim titulo, texto As String
        texto = "Esta operación es irreversible." & Chr(13) & Chr(10) & "¿Desea continuar?"
        titulo = "ATENCIÓN"
        Select Case idioma
            Case "espa"
                titulo = "ATENCIÓN"
                texto = "Los códigos mostrados se van a transformar en códigos de 15 dígitos." & Chr(13) & Chr(10) & "No se podrán volver a transformar en códigos de 23 dígitos.¿Desea continuar?"

            Case "eng"
                titulo = "WARNING"
                texto = "The shown codes will be transformed in 15-digit codes." & Chr(13) & Chr(10) & "These codes will not be transformed in 23-digit codes." & Chr(13) & Chr(10) & "Would you like to continue?"

            Case "fr"
                titulo = "ATTENTION"
                texto = "Mensaje en frances"
        End Select


        Dim dr As DialogResult
        dr = MessageBox.Show(texto, titulo, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

        If dr = DialogResult.Yes Then
            ' The bar maximum equals the row count, so each row moves it by one step.
            barra_progreso.Maximum = dt.Rows.Count
            barra_progreso.Value = 0
            barra_progreso.Visible = True
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                If dt.Rows(i)(0).ToString.Length = 23 Then
                    dt.Rows(i)(0) = dt.Rows(i)(0).ToString.Substring(8)
                End If
                barra_progreso.Value += 1

            Next
            barra_progreso.Visible = False
        End If

    End Sub
    Private Sub moRS232_listado_CommEvent(ByVal source As Rs232, ByVal Mask As Rs232.EventMasks) Handles moRS232_listado.CommEvent

    End Sub
    ''' <summary>
    ''' Matches the signature of EscribirAux so that Invoke can pass it the received text.
    ''' </summary>
    Private Delegate Sub delegado(ByVal texto As String)
    ''' <summary>
    ''' SerialPort raises DataReceived on a worker thread, so the text is passed to the UI thread
    ''' with Invoke, which waits until EscribirAux has run. Exceptions raised there, such as after
    ''' the form has closed, are only written to the console.
    ''' </summary>
    Private Sub PuertoLector_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles PuertoLector.DataReceived
        If PuertoLector.BytesToRead = 0 Then Exit Sub
        Dim txt As String
        txt = PuertoLector.ReadExisting
        If txt.Length = 0 Then Exit Sub

        Try
            Invoke(New delegado(AddressOf EscribirAux), New Object() {txt})
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread. Every received chunk triggers a scan from linea_grid, so a line split
    ''' across chunks is parsed once its line break arrives.
    ''' </summary>
    Private Sub EscribirAux(ByVal texto As String)
        texto_aux.AppendText(texto)
        extrae_rs232()
    End Sub

End Class
