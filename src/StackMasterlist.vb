Imports System.IO
Imports System.Text

Namespace Global.StackMasterlist

    ''' <summary>
    ''' Reads a Shift_JIS text file into a list, one item a line.
    ''' </summary>
    Public Class StackMasterlist

        ''' <summary>
        ''' A missing file leaves the list empty, so callers may read a file that is not there yet.
        ''' </summary>
        Public Sub StackDBlist(ByVal FilePath As String, ByRef StackData As List(Of String))

            If File.Exists(FilePath) Then
                StackData.AddRange(File.ReadAllLines(FilePath, Encoding.GetEncoding("shift_jis")))
            End If

        End Sub

    End Class

End Namespace
