Imports System.IO

Namespace Global.Rk2Autobackuplog

    ''' <summary>
    ''' The history of backup runs: Rk2Autobackuplog.csv in the backup root folder, one line a run
    ''' (end time, day folder, result), oldest first.
    ''' </summary>
    Public Class Rk2Autobackuplog

        Private master As New StackMasterlist.StackMasterlist
        Private Putmasterlist As New PutMasterlist.PutMasterlist

        Private Function LogFilePath(ByVal BackUpRootPath As String) As String
            Return BackUpRootPath & "\Rk2Autobackuplog.csv"
        End Function

        Private Function ReadLog(ByVal BackUpRootPath As String) As List(Of String)
            Dim logData As New List(Of String)
            master.StackDBlist(LogFilePath(BackUpRootPath), logData)
            Return logData
        End Function

        Public Sub Putlog(ByVal BackUpRootPath As String, ByVal BackupEndTime As String, ByVal BackupDDPath As String, ByVal Result As Integer)

            Dim logData As List(Of String) = ReadLog(BackUpRootPath)
            logData.Add(BackupEndTime & "," & BackupDDPath & "," & Result.ToString)
            Putmasterlist.PutDBlist(LogFilePath(BackUpRootPath), logData)

        End Sub

        ''' <summary>
        ''' The last recorded run: its start from the RkBackup.ini copied into its day folder, its end
        ''' time, day folder and result from the history. Result 3 when no run is recorded.
        ''' </summary>
        Public Sub GetLastBackupDate(ByVal BackUpRootPath As String, ByRef BackupStartTime As String, ByRef BackupEndTime As String, ByRef BackupDDPath As String, ByRef Result As Integer)

            Dim logData As List(Of String) = ReadLog(BackUpRootPath)
            If logData.Count = 0 Then
                BackupStartTime = ""
                BackupEndTime = ""
                Result = 3
                Exit Sub
            End If

            Dim lastRun As String() = logData(logData.Count - 1).Split(","c)
            BackupDDPath = lastRun(1)
            Call New GetBackupini.GetBackupini().GetBackupini(BackupDDPath, BackupStartTime, "", 0)
            BackupEndTime = lastRun(0)
            Result = CInt(Val(lastRun(2)))

        End Sub

        ''' <summary>
        ''' Keeps the newest 世代数 runs in the history.
        ''' </summary>
        Public Sub Deletelog(ByVal BackUpRootPath As String, ByVal 世代数 As Integer)

            Dim logData As List(Of String) = ReadLog(BackUpRootPath)
            If logData.Count > 世代数 Then
                Putmasterlist.PutDBlist(LogFilePath(BackUpRootPath), logData.GetRange(logData.Count - 世代数, 世代数))
            End If

        End Sub

        ''' <summary>
        ''' Deletes the Backup&lt;DD&gt; folders that the newest 世代数 runs of the history don't name,
        ''' so 世代数 generations stay.
        ''' </summary>
        Public Sub DeleteDD(ByVal BackUpRootPath As String, ByVal 世代数 As Integer)

            Dim logData As List(Of String) = ReadLog(BackUpRootPath)
            Dim keptFolders As New List(Of String)
            For Each logLine As String In logData.Skip(Math.Max(0, logData.Count - 世代数))
                Dim folderPath As String = logLine.Split(","c)(1)
                keptFolders.Add(folderPath.Substring(folderPath.LastIndexOfAny({"\"c, "/"c}) + 1))
            Next

            For Each backupDir As String In Directory.GetDirectories(BackUpRootPath, "Backup*")
                Dim dirName As String = Path.GetFileName(backupDir)
                If dirName Like "Backup##" AndAlso Not keptFolders.Contains(dirName) Then
                    Directory.Delete(backupDir, True)
                End If
            Next

        End Sub

    End Class

End Namespace
