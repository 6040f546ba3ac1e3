Namespace Global.GetBackupini

    Public Class GetBackupini

        ''' <summary>
        ''' Reads RkBackup.ini in the folder as frm_main.Create_Backupini and SetResult_Backupini write
        ''' it. A run that stopped before its result section gives an empty end time and Result 2
        ''' (abnormal).
        ''' </summary>
        Public Sub GetBackupini(ByVal iniFolder As String, ByRef BackupStartTime As String, ByRef BackupEndTime As String, ByRef Result As Integer)

            Dim iniData As New List(Of String)
            Call New StackMasterlist.StackMasterlist().StackDBlist(iniFolder & "\RkBackup.ini", iniData)
            BackupStartTime = ""
            BackupEndTime = ""
            Result = 2
            For Each iniLine As String In iniData
                If iniLine.StartsWith("BackupStartTime=") Then
                    BackupStartTime = iniLine.Substring(16)
                ElseIf iniLine.StartsWith("BackupEndTime=") Then
                    BackupEndTime = iniLine.Substring(14)
                ElseIf iniLine.StartsWith("Result=") Then
                    Result = CInt(Val(iniLine.Substring(7)))
                End If
            Next

        End Sub

    End Class

End Namespace
