Imports System.Globalization

Namespace Global.cvtdatetime

    Public Class cvtdatetime

        ''' <summary>
        ''' Turns date text, such as DateTime.Now.ToString gives, into "yyyy/MM/dd HH:mm:ss". rc is 0
        ''' when it could, and 1 with an empty result when the text is no date.
        ''' </summary>
        Public Sub CvtDateTime(ByVal DateText As String, ByRef Result As String, ByRef rc As Integer)

            Dim dt As DateTime
            If DateTime.TryParse(DateText, dt) Then
                Result = dt.ToString("yyyy/MM/dd HH:mm:ss", CultureInfo.InvariantCulture)
                rc = 0
            Else
                Result = ""
                rc = 1
            End If

        End Sub

    End Class

End Namespace
