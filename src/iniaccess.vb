''' <summary>
''' Reads and writes settings.ini, a text file of [section] headers and key=value lines. Section
''' and key names match without regard to case.
''' </summary>
Module iniaccess

    ''' <summary>
    ''' Returns the index of the key's line in the section, or -1. fin gets the index after the
    ''' section's last non-blank line, or -1 when the section is missing.
    ''' </summary>
    Private Function BuscaClave(ByVal lineas As System.Collections.Generic.List(Of String), ByVal section As String, ByVal key As String, ByRef fin As Integer) As Integer
        Dim enSeccion As Boolean = False
        fin = -1
        For i As Integer = 0 To lineas.Count - 1
            Dim linea As String = lineas(i).Trim
            If linea.StartsWith("[") Then
                enSeccion = String.Equals(linea.Trim("["c, "]"c).Trim, section, StringComparison.OrdinalIgnoreCase)
                If enSeccion Then fin = i + 1
            ElseIf enSeccion And linea <> "" Then
                fin = i + 1
                Dim igual As Integer = linea.IndexOf("="c)
                If igual > 0 AndAlso String.Equals(linea.Substring(0, igual).Trim, key, StringComparison.OrdinalIgnoreCase) Then
                    Return i
                End If
            End If
        Next
        Return -1
    End Function

    Private Function LeeLineas(ByVal path As String) As System.Collections.Generic.List(Of String)
        Dim lineas As New System.Collections.Generic.List(Of String)
        If System.IO.File.Exists(path) Then lineas.AddRange(System.IO.File.ReadAllLines(path))
        Return lineas
    End Function

    ''' <summary>
    ''' The value of key in [section], or defaultValue when the file, the section or the key is missing.
    ''' </summary>
    Public Function INIRead(ByVal path As String, ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
        Dim lineas As System.Collections.Generic.List(Of String) = LeeLineas(path)
        Dim fin As Integer
        Dim i As Integer = BuscaClave(lineas, section, key, fin)
        If i < 0 Then Return defaultValue
        Return lineas(i).Substring(lineas(i).IndexOf("="c) + 1).Trim
    End Function

    ''' <summary>
    ''' Sets key=value in [section], creating the file, the section or the key as needed; an
    ''' existing key is replaced in place and every other line is kept.
    ''' </summary>
    Public Sub INIWrite(ByVal path As String, ByVal section As String, ByVal key As String, ByVal value As String)
        Dim lineas As System.Collections.Generic.List(Of String) = LeeLineas(path)
        Dim fin As Integer
        Dim i As Integer = BuscaClave(lineas, section, key, fin)
        If i >= 0 Then
            lineas(i) = key & "=" & value
        ElseIf fin >= 0 Then
            lineas.Insert(fin, key & "=" & value)
        Else
            lineas.Add("[" & section & "]")
            lineas.Add(key & "=" & value)
        End If
        System.IO.File.WriteAllLines(path, lineas.ToArray)
    End Sub
End Module
