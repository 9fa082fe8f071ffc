''' <summary>Reading chips, and the 23-digit option.</summary>
Public Class LecturaTests
    Inherits Ayuda

    <Test> Public Sub SeisFormatos_SonFilasYElContadorLasSigue()
        Dim f As Form1 = Abre()
        Dim largos As Integer() = {30, 31, 36, 37, 39, 45}
        ' The six line lengths each use Linea's layout for that length. The technology is "T" plus
        ' the length, and the code ends in the index, so row i is expected to carry code ...i,
        ' technology Tn and position i + 1.
        Lee(f, String.Concat(largos.Select(Function(n, i) Linea(n, "T" & n, "98200000000000" & i) & vbCrLf)))
        Assert.That(Filas(f), [Is].EqualTo(largos.Select(Function(n, i) "98200000000000" & i & "|T" & n & "|" & (i + 1))))
        Assert.That(f.cont_chips.Text, [Is].EqualTo("6"))
    End Sub

    <Test> Public Sub SoloLineasCompletasYValidasSonFilas()
        Dim f As Form1 = Abre()
        Dim entera As String = Linea(30, "FDXB", "982000000000001")
        ' The first 12 characters alone make no row. The rest, ended by CR LF, completes the line,
        ' so the reader's text has to be held across calls.
        Lee(f, entera.Substring(0, 12))
        Assert.That(Filas(f), [Is].Empty)
        Lee(f, entera.Substring(12) & vbCrLf)
        Assert.That(Filas(f), [Is].EqualTo({"982000000000001|FDXB|1"}))

        ' The batch holds five lines: two whose first character is replaced by Chr(170), one of 33
        ' characters, one of 39 x's and a repeat of the whole line. Only one of these is expected
        ' to become a row, giving two in all.
        Lee(f, Chr(170) & entera.Substring(1) & vbCrLf & Chr(170) & Linea(31, "HDX", "982000000000002").Substring(1) & vbCrLf & Linea(33, "FDXB", "982000000000003") & vbCrLf & New String("x"c, 39) & vbCrLf & entera & vbCrLf)
        Assert.That(Filas(f), Has.Length.EqualTo(2))
        Assert.That(f.cont_chips.Text, [Is].EqualTo("2"))
    End Sub

    <Test> Public Sub Codigo23_SeCortaA15SoloConLaOpcionApagada()
        Dim f As Form1 = Abre()
        Dim codigo As String = "12345678982000000000001"
        For Each largo As Integer In {39, 45}
            ' Selected is set directly rather than clicked, so the click handling for this option
            ' does not run between the reads.
            f.b_23digitos.Selected = False
            Lee(f, Linea(largo, "FDXB", codigo) & vbCrLf)
            f.b_23digitos.Selected = True
            Lee(f, Linea(largo, "FDXB", codigo) & vbCrLf)
        Next
        ' With the option off only the last 15 of the 23 characters are kept (Substring(8)), and
        ' with it on the whole code is kept, for both the 39 and the 45 layout.
        Assert.That(Tabla(f).Rows.Cast(Of DataRow).Select(Function(r) r(0)), [Is].EqualTo({codigo.Substring(8), codigo, codigo.Substring(8), codigo}))
    End Sub

    <Test> Public Sub Apagar23_ConSiCortaLosCodigosYConNoLosDeja()
        For Each respuesta As String In {"Yes", "No"}
            ' The single message that turning the option off raises gets this answer. Yes is
            ' expected to cut the stored 23-digit code to its last 15 characters, No to keep it,
            ' and the 15-digit code stays the same either way.
            Using d As New Dialogos(respuesta)
                Dim f As Form1 = Abre()
                Lee(f, Linea(39, "FDXB", "12345678982000000000001") & vbCrLf & Linea(30, "FDXB", "982000000000002") & vbCrLf)
                Clic(f.b_23digitos)
                Assert.That(d.Mensajes, Has.Count.EqualTo(1))
                Dim primero As String = If(respuesta = "Yes", "982000000000001", "12345678982000000000001")
                Assert.That(Tabla(f).Rows.Cast(Of DataRow).Select(Function(r) r(0)), [Is].EqualTo({primero, "982000000000002"}))
                f.Close()
            End Using
        Next
    End Sub

    <Test> Public Sub Encender23_AvisaYNoCambiaNingunCodigo()
        Using d As New Dialogos
            ' most23=False starts the option off, so the 39-character read is stored already cut
            ' to 15 digits.
            Dim f As Form1 = Abre(Ini("most23=False"))
            Lee(f, Linea(39, "FDXB", "12345678982000000000001") & vbCrLf)
            ' Turning the option on is expected to show one message starting with "ATTENTION" and
            ' leave the stored code uncut, not restored to 23 digits.
            Clic(f.b_23digitos)
            Assert.That(d.Mensajes, Has.Count.EqualTo(1).And.Some.StartsWith("ATTENTION"))
            Assert.That(Filas(f), [Is].EqualTo({"982000000000001|FDXB|1"}))
        End Using
    End Sub
End Class
