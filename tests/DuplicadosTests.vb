''' <summary>The duplicates search and delete.</summary>
Public Class DuplicadosTests
    Inherits Ayuda

    ''' <summary>
    ''' Four reads give codes 1, 2, 1, 1. Only the later repeats get "Duplicated" in column 3, and
    ''' the first one of each code gets "". After row 2 is edited to a new code, the second search
    ''' is expected to judge every row again: row 2 loses its mark, and row 3 keeps it because it
    ''' still repeats row 0.
    ''' </summary>
    <Test> Public Sub Busqueda_MarcaLasRepeticionesYJuzgaDeNuevo()
        Dim f As Form1 = Abre()
        LeeCodigos(f, "982000000000001", "982000000000002", "982000000000001", "982000000000001")
        Clic(f.b_duplicados)
        Assert.That(Tabla(f).Rows.Cast(Of DataRow).Select(Function(r) r(3)), [Is].EqualTo({"", "", "Duplicated", "Duplicated"}))
        Assert.That(EstiloDuplicados(f), [Is].EqualTo("Duplicates"))

        Tabla(f).Rows(2)(0) = "982000000000003"
        Clic(f.b_duplicados)
        Assert.That(Tabla(f).Rows.Cast(Of DataRow).Select(Function(r) r(3)), [Is].EqualTo({"", "", "", "Duplicated"}))
    End Sub

    <Test> Public Sub Borrar_QuitaLasMarcadasYRenumera()
        Dim f As Form1 = Abre()
        LeeCodigos(f, "982000000000001", "982000000000002", "982000000000001", "982000000000002", "982000000000003")
        ' Of five reads with two repeats, three rows are expected to remain, with positions
        ' renumbered 1 to 3 and the counter showing 3. Each row has three cells until the
        ' duplicates search adds the fourth column.
        Clic(f.b__ver_tabla_duplicados)
        Assert.That(Filas(f), [Is].EqualTo({"982000000000001|FDXB|1", "982000000000002|FDXB|2", "982000000000003|FDXB|3"}))
        Assert.That(f.cont_chips.Text, [Is].EqualTo("3"))

        Clic(f.b_duplicados)
        Assert.That(Tabla(f).Columns.Count, [Is].EqualTo(4))
        Assert.That(EstiloDuplicados(f), [Is].EqualTo("Duplicates"))
    End Sub
End Class
