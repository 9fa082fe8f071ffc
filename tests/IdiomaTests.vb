''' <summary>The language buttons and the about window.</summary>
Public Class IdiomaTests
    Inherits Ayuda

    <Test> Public Sub CambioDeIdioma_TextosCabecerasYMarcas()
        Dim f As Form1 = Abre()
        LeeCodigos(f, "982000000000001", "982000000000001")
        ' Duplicates are marked while the form is in English, and the second search after
        ' switching to Spanish is expected to write the Spanish mark. The fourth style stays bound
        ' to the "Duplicates" column whatever its header says.
        Clic(f.b_duplicados)
        Clic(f.b_espanol)
        Assert.That(f.b_abrir_puerto.Text.Trim, [Is].EqualTo("Abrir puerto"))
        Assert.That(f.Label1.Text, [Is].EqualTo("Total"))
        Assert.That(Cabeceras(f), [Is].EqualTo({"Microchip", "Tecnología", "Posición", "Duplicados"}))
        Clic(f.b_duplicados)
        Assert.That(Tabla(f).Rows(1)(3), [Is].EqualTo("Duplicados"))
        Assert.That(EstiloDuplicados(f), [Is].EqualTo("Duplicates"))

        ' After the language change, reading still adds rows: 2 + 1 = 3.
        LeeCodigos(f, "982000000000002")
        Assert.That(Filas(f), Has.Length.EqualTo(3))
    End Sub

    <Test> Public Sub SinIdiomaEnSettingsIni_InglesConUnMensajeYElBotonLoFija()
        Using d As New Dialogos
            ' An empty language value is expected to give exactly one load-error message and leave
            ' the marks in English until a language button is used.
            Dim f As Form1 = Abre(Ini("language="))
            Assert.That(d.Mensajes, Has.Count.EqualTo(1).And.Some.Contains("Error loading .ini file"))
            LeeCodigos(f, "982000000000001", "982000000000001")
            Clic(f.b_duplicados)
            Assert.That(Tabla(f).Rows(1)(3), [Is].EqualTo("Duplicated"))
            Clic(f.b_frances)
            Assert.That(Cabeceras(f)(0), [Is].EqualTo("Numero du chip"))
            Clic(f.b_duplicados)
            Assert.That(Tabla(f).Rows(1)(3), [Is].EqualTo("Doublon"))
        End Using
    End Sub

    <Test> Public Sub AcercaDe_MuestraAboutRtf()
        Dim f As Form1 = Abre()
        ' LinkLabel has no public way to raise a click, so OnLinkClicked is invoked by reflection
        ' with its first link. Single then requires exactly one about window to be open.
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.LinkLabel1, New Object() {New LinkLabelLinkClickedEventArgs(f.LinkLabel1.Links(0))})
        Dim w As about = Application.OpenForms.OfType(Of about).Single
        Assert.That(w.RichTextBox1.Text, Does.Contain("Data-Transfer").And.Contain("Datatransfer v1.5"))
    End Sub
End Class
