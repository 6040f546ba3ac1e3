Imports System.IO
Imports System.Text

Namespace Global.Rk2PutErrLog

    ''' <summary>
    ''' Appends one dated line to Rk2AutoBackupErr.log in the log folder.
    ''' </summary>
    Public Class Rk2PutErrLog

        ''' <summary>
        ''' Called from Catch blocks, so a failure to write is ignored and nothing is thrown.
        ''' </summary>
        Public Sub Putlog(ByVal LogFolder As String, ByVal ErrAction As String, ByVal ErrParam1 As String, ByVal ErrParam2 As String)

            Try
                Dim outline As String = DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss") & "," & ErrAction & "," & ErrParam1 & "," & ErrParam2
                File.AppendAllLines(LogFolder & "\Rk2AutoBackupErr.log", {outline}, Encoding.GetEncoding("shift_jis"))
            Catch ex As Exception
            End Try

        End Sub

    End Class

End Namespace
