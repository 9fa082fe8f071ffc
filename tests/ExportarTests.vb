''' <summary>The .txt and Excel exports, through the save dialog.</summary>
Public Class ExportarTests
    Inherits Ayuda

    ''' <summary>Clicks the export button, answers the save dialog and returns what was written.</summary>
    Private Shared Function Exporta(ByVal boton As Control) As String
        ' No buttons are queued, so any message box would be answered OK and recorded, and the
        ' empty Mensajes check shows that none appeared. A fresh GUID file name in the temp folder
        ' keeps runs apart, and the file is deleted once it has been read.
        Using d As New Dialogos
            d.Archivo = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".out")
            Clic(boton)
            Assert.That(d.Guardados, [Is].EqualTo(1))
            Assert.That(d.Mensajes, [Is].Empty)
            Dim texto As String = File.ReadAllText(d.Archivo)
            File.Delete(d.Archivo)
            Return texto
        End Using
    End Function

    <Test> Public Sub Txt_UnaLineaPorFilaConLasColumnasElegidas()
        Dim f As Form1 = Abre()
        LeeCodigos(f, "982000000000001", "982000000000001")
        ' With the default settings each line is code, technology, position and mark, separated by
        ' tabs. An unmarked row ends in a trailing tab because its empty mark still takes a
        ' column.
        Assert.That(Exporta(f.b_save_txt), [Is].EqualTo("982000000000001" & vbTab & "FDXB" & vbTab & "1" & vbTab & vbCrLf & "982000000000001" & vbTab & "FDXB" & vbTab & "2" & vbTab & "Duplicated" & vbCrLf))
        ' Toggling b_tech and b_dupli is expected to drop the technology and mark columns and
        ' leave code and position.
        Clic(f.b_tech)
        Clic(f.b_dupli)
        Assert.That(Exporta(f.b_save_txt), [Is].EqualTo("982000000000001" & vbTab & "1" & vbCrLf & "982000000000001" & vbTab & "2" & vbCrLf))
    End Sub

    <Test> Public Sub Excel_HojaConElCodigoYLasColumnasElegidas()
        Dim f As Form1 = Abre()
        LeeCodigos(f, "982000000000001", "982000000000001")
        ' The Excel stub writes one tab-separated line per row. Splitting on CR and LF with empty
        ' entries removed drops the final line break.
        Assert.That(Exporta(f.b_excel).Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries), [Is].EqualTo({"982000000000001" & vbTab & "FDXB" & vbTab & "1" & vbTab, "982000000000001" & vbTab & "FDXB" & vbTab & "2" & vbTab & "Duplicated"}))
        ' Toggling b_mem removes only the position column, so the code, technology and mark stay.
        Clic(f.b_mem)
        Assert.That(Exporta(f.b_excel).Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries), [Is].EqualTo({"982000000000001" & vbTab & "FDXB" & vbTab, "982000000000001" & vbTab & "FDXB" & vbTab & "Duplicated"}))
    End Sub

    <Test> Public Sub TablaVacia_NoAbreDialogo()
        ' The dialog answerer is created before the form, so it would also catch anything shown
        ' during Load. With no rows, neither export may open the save dialog.
        Using d As New Dialogos
            Dim f As Form1 = Abre()
            Clic(f.b_save_txt)
            Clic(f.b_excel)
            Assert.That(d.Guardados, [Is].EqualTo(0))
        End Using
    End Sub
End Class
