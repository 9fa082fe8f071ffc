''' <summary>The port arrows and opening, and the start's port list.</summary>
Public Class PuertoTests
    Inherits Ayuda

    <Test> Public Sub Flechas_RecorrenLosPuertosListadosYDanLaVuelta()
        Dim f As Form1 = Abre()
        ' Campo hands back the form's private list of valid ports, and the test writes 3 and 5
        ' into entries 1 and 2 so the arrows have known ports to step through.
        Dim puertos As Integer() = CType(Campo(f, "puertos_validos"), Integer())
        puertos(1) = 3
        puertos(2) = 5
        f.t_puerto.Text = "3"
        Dim vistos As New List(Of String)
        ' Starting from 3, up, up, down, down should give 5, 3, 5, 3: moving past either end of
        ' the list wraps round to the other end.
        For Each flecha In {f.b_sube_puerto, f.b_sube_puerto, f.b_baja_puerto, f.b_baja_puerto}
            Clic(flecha)
            vistos.Add(f.t_puerto.Text)
        Next
        Assert.That(vistos, [Is].EqualTo({"5", "3", "5", "3"}))

        ' A port that is not in the list goes to the first listed port (3) on up and to the last
        ' (5) on down.
        f.t_puerto.Text = "7"
        Clic(f.b_sube_puerto)
        Assert.That(f.t_puerto.Text, [Is].EqualTo("3"))
        f.t_puerto.Text = "7"
        Clic(f.b_baja_puerto)
        Assert.That(f.t_puerto.Text, [Is].EqualTo("5"))

        ' With the entry that held 5 now 0, up from the displayed 5 should still land on 3.
        puertos(2) = 0
        Clic(f.b_sube_puerto)
        Assert.That(f.t_puerto.Text, [Is].EqualTo("3"))
    End Sub

    <Test> Public Sub AbrirPuertoQueNoExiste_MuestraElErrorYSePuedeReintentar()
        Using d As New Dialogos
            Dim f As Form1 = Abre()
            ' Opening port 9 should raise exactly one error message, then leave the open button
            ' enabled, labelled again and with the arrows visible, so the user can try again.
            f.t_puerto.Text = "9"
            Clic(f.b_abrir_puerto)
            Assert.That(d.Mensajes, Has.Count.EqualTo(1).And.Some.StartsWith("Conection Error"))
            Assert.That(f.b_abrir_puerto.Enabled, [Is].True)
            Assert.That(f.b_abrir_puerto.Text.Trim, [Is].EqualTo("Open port"))
            Assert.That(f.b_sube_puerto.Visible, [Is].True)
        End Using
    End Sub

    <Test> Public Sub InicioSinPuertosCOM_TerminaYQuitaLaAperturaAutomatica()
        Using d As New Dialogos
            ' The settings ask to open port 2 automatically. With no COM ports found, the form
            ' should still appear, turn auto-open off, show port 0 and raise no dialog.
            Dim f As Form1 = Abre(Ini("autoopen=1", "port=2"))
            Assert.That(f.Visible, [Is].True)
            Assert.That(f.b_autoopen.Selected, [Is].False)
            Assert.That(f.t_puerto.Text, [Is].EqualTo("0"))
            Assert.That(d.Mensajes, [Is].Empty)
        End Using
    End Sub
End Class
