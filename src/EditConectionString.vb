Imports System.Data.SqlClient

Namespace Global.EditConectionString

    Public Class EditConectStr

        ''' <summary>
        ''' The connection string to the document database docsearchsqldb on the given host, with SQL
        ''' Server authentication as the login Rk2AutoBackup. An empty host gives "".
        ''' </summary>
        Public Sub ContctionStrings(ByVal SQLServerHostName As String, ByRef ConectionStringText As String)

            ConectionStringText = ""
            If SQLServerHostName = "" Then
                Exit Sub
            End If
            Dim builder As New SqlConnectionStringBuilder
            builder.DataSource = SQLServerHostName
            builder.InitialCatalog = "docsearchsqldb"
            builder.UserID = "Rk2AutoBackup"
            builder.Password = ""
            ConectionStringText = builder.ConnectionString

        End Sub

    End Class

End Namespace
