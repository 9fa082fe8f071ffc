' When the form loads, fills RichTextBox1 from about.rtf in the application's base directory,
' reading it as rich or plain text depending on the file's extension.
Imports System.IO

Public Class about

    Private Sub about_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim s_FileName As String

        s_FileName = System.AppDomain.CurrentDomain.BaseDirectory & "about.rtf"

        Dim s_File As FileStream = Nothing
        Try
            s_File = New FileStream(s_FileName, FileMode.Open, FileAccess.Read)
            Dim s_FileInfo As New FileInfo(s_FileName)
            Dim s_Extension As String

            s_Extension = s_FileInfo.Extension.ToUpper

            If s_Extension.Equals(".RTF") Then
                RichTextBox1.LoadFile(s_File, RichTextBoxStreamType.RichText)
            Else
                RichTextBox1.LoadFile(s_File, RichTextBoxStreamType.PlainText)
            End If

            s_File.Close()
        Catch ex As Exception
            ' Any failure, such as a missing file, is swallowed here: the stream is closed if it
            ' was opened, and the box is left as it was.
            If s_File IsNot Nothing Then s_File.Close()
        End Try
    End Sub
End Class
