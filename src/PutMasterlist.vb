Imports System.IO
Imports System.Text

Namespace Global.PutMasterlist

    ''' <summary>
    ''' Writes a list as a whole Shift_JIS text file, one item a line.
    ''' </summary>
    Public Class PutMasterlist

        Public Sub PutDBlist(ByVal FilePath As String, ByVal PutData As List(Of String))

            File.WriteAllLines(FilePath, PutData, Encoding.GetEncoding("shift_jis"))

        End Sub

    End Class

End Namespace
