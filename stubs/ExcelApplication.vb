' Stand-in for Excel, a host program that can't run here. CreateObject("Excel.Application") makes this
' class through its ProgId; it holds only what b_excel_Click calls, and SaveAs writes the sheet as
' tab-separated text, one line per row, a layout that Excel opens.

<System.Runtime.InteropServices.ProgId("Excel.Application")>
Public Class ExcelApplication
    Public ReadOnly Property Workbooks As New ExcelWorkbooks

    Public Sub Quit()
    End Sub
End Class

Public Class ExcelWorkbooks
    Public Function Add() As ExcelWorkbook
        Return New ExcelWorkbook
    End Function
End Class

Public Class ExcelWorkbook
    Private mHoja As New ExcelWorksheet

    Public Function Worksheets(ByVal index As Integer) As ExcelWorksheet
        Return mHoja
    End Function

    Public Sub SaveAs(ByVal path As String)
        System.IO.File.WriteAllLines(path, mHoja.Lineas())
    End Sub

    Public Sub Close(ByVal saveChanges As Boolean)
    End Sub
End Class

Public Class ExcelWorksheet
    ''' <summary>Cells by 1-based row and column; the sheet reaches up to UltimaFila and UltimaColumna.</summary>
    Friend Celdas As New System.Collections.Generic.Dictionary(Of Point, Object)
    Friend UltimaFila, UltimaColumna As Integer

    ''' <summary>A cell such as "A1": the letters give the column, the digits the row.</summary>
    Public Function Range(ByVal cell As String) As ExcelRange
        Dim columna As Integer = 0
        Dim i As Integer = 0
        Do While i < cell.Length AndAlso Char.IsLetter(cell(i))
            columna = columna * 26 + (Asc(Char.ToUpper(cell(i))) - Asc("A") + 1)
            i += 1
        Loop
        Return New ExcelRange(Me, CInt(cell.Substring(i)), columna, 1, 1)
    End Function

    ''' <summary>One tab-separated line per row; a cell's leading apostrophe, Excel's text prefix, is dropped.</summary>
    Friend Function Lineas() As String()
        Dim salida(UltimaFila - 1) As String
        For r As Integer = 1 To UltimaFila
            Dim textos(UltimaColumna - 1) As String
            For c As Integer = 1 To UltimaColumna
                Dim celda As Object = Nothing
                Celdas.TryGetValue(New Point(c, r), celda)
                textos(c - 1) = If(celda Is Nothing, "", celda.ToString())
                If textos(c - 1).StartsWith("'") Then textos(c - 1) = textos(c - 1).Substring(1)
            Next
            salida(r - 1) = String.Join(vbTab, textos)
        Next
        Return salida
    End Function
End Class

Public Class ExcelRange
    Private mHoja As ExcelWorksheet
    Private mFila, mColumna, mFilas, mColumnas As Integer

    Friend Sub New(ByVal hoja As ExcelWorksheet, ByVal fila As Integer, ByVal columna As Integer, ByVal filas As Integer, ByVal columnas As Integer)
        mHoja = hoja
        mFila = fila
        mColumna = columna
        mFilas = filas
        mColumnas = columnas
    End Sub

    Public Function Resize(ByVal rows As Integer, ByVal columns As Integer) As ExcelRange
        Return New ExcelRange(mHoja, mFila, mColumna, rows, columns)
    End Function

    ''' <summary>Set with a two-dimensional array, it fills the range's cells from it.</summary>
    Public WriteOnly Property Value As Object
        Set(ByVal datos As Object)
            Dim tabla As Array = CType(datos, Array)
            For r As Integer = 0 To mFilas - 1
                For c As Integer = 0 To mColumnas - 1
                    mHoja.Celdas(New Point(mColumna + c, mFila + r)) = tabla.GetValue(r, c)
                Next
            Next
            mHoja.UltimaFila = Math.Max(mHoja.UltimaFila, mFila + mFilas - 1)
            mHoja.UltimaColumna = Math.Max(mHoja.UltimaColumna, mColumna + mColumnas - 1)
        End Set
    End Property
End Class
