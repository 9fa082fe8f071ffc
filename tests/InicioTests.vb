''' <summary>The start reads settings.ini, and Save settings writes it back.</summary>
Public Class InicioTests
    Inherits Ayuda

    <Test> Public Sub Inicio_MuestraIdiomaYOpcionesDeSettingsIni()
        Using d As New Dialogos
            ' Ini swaps only the given keys into the shipped settings. The expected option states
            ' follow from tech=0, saveduplicates=0 and most23=False, and the other keys keep their
            ' shipped values.
            Dim f As Form1 = Abre(Ini("language=espa", "port=3", "tech=0", "saveduplicates=0", "most23=False"))
            Assert.That(f.Text, [Is].EqualTo("Data-Transfer"))
            Assert.That(f.b_abrir_puerto.Text.Trim, [Is].EqualTo("Abrir puerto"))
            Assert.That(Cabeceras(f), [Is].EqualTo({"Microchip", "Tecnología", "Posición", "Duplicados"}))
            Assert.That({f.b_autoopen.Selected, f.b_tech.Selected, f.b_mem.Selected, f.b_dupli.Selected, f.b_23digitos.Selected}, [Is].EqualTo({False, False, True, False, False}))
            Assert.That(f.t_puerto.Text, [Is].EqualTo("3"))
            Assert.That(d.Mensajes, [Is].Empty)
        End Using
    End Sub

    <Test> Public Sub ValorMaloEnSettingsIni_UnMensajeYElRestoCarga()
        ' Two bad cases: a port out of range together with a bad tech, and a port that is not a
        ' number. Each also carries memory=0, so the test can check that one bad value yields one
        ' message, the port falls back to "1" and the other keys still load.
        For Each malos As String() In {New String() {"port=16", "tech=7"}, New String() {"port=abc"}}
            Using d As New Dialogos
                Dim f As Form1 = Abre(Ini(malos.Concat({"memory=0"}).ToArray))
                Assert.That(d.Mensajes, Has.Count.EqualTo(1).And.Some.Contains("Error loading .ini file"))
                Assert.That(f.t_puerto.Text, [Is].EqualTo("1"))
                Assert.That(f.b_mem.Selected, [Is].False)
                Assert.That(f.b_dupli.Selected, [Is].True)
                ' Each pass closes its own form, because TearDown runs only once the whole test
                ' has ended.
                f.Close()
            End Using
        Next
    End Sub

    <Test> Public Sub GuardarConfiguracion_VuelveAlSiguienteInicio()
        Dim f As Form1 = Abre()
        ' Each of these clicks changes a saved value. The second form reads settings.ini back, so
        ' it must show French text, the flipped tech and 23-digit options, and port 4.
        Clic(f.b_frances)
        Clic(f.b_tech)
        Clic(f.b_23digitos)
        f.t_puerto.Text = "4"
        Clic(f.b_guarda_conf)
        f.Close()

        Dim g As Form1 = Abre()
        Assert.That(g.Label3.Text, [Is].EqualTo("Opérations de base"))
        Assert.That({g.b_tech.Selected, g.b_mem.Selected, g.b_dupli.Selected, g.b_23digitos.Selected}, [Is].EqualTo({False, True, True, False}))
        Assert.That(g.t_puerto.Text, [Is].EqualTo("4"))
    End Sub
End Class
