Namespace Global.Rk2BukSystemCtl

    ''' <summary>
    ''' Reads SystemCtl.ini as frm_EvtSet.Put_SetParam writes it, with quotes removed. 世代数 and
    ''' DilayTime are numbers.
    ''' </summary>
    Public Class GetSystemCtl

        Public SQLServerHostName As String
        Public SaveOpelogDays As String
        Public StorageRootPath As String
        Public BackUpRootPath As String
        Public Set世代数 As Integer
        Public Set日週月区分 As String
        Public Set指定日 As String
        Public Set曜日 As String
        Public Set時刻 As String
        Public SetDilayTime As Integer

        ''' <summary>
        ''' A missing file leaves every value empty or 0 (the first run, before any settings).
        ''' </summary>
        Public Sub SystemCtl(ByVal SysComPath As String)

            Dim iniValues As New Dictionary(Of String, String)
            Dim iniData As New List(Of String)
            Call New StackMasterlist.StackMasterlist().StackDBlist(SysComPath & "\SystemCtl.ini", iniData)
            For Each iniLine As String In iniData
                Dim pos As Integer = iniLine.IndexOf("=")
                If pos > 0 Then
                    iniValues(iniLine.Substring(0, pos)) = iniLine.Substring(pos + 1).Replace("""", "")
                End If
            Next

            SQLServerHostName = IniValue(iniValues, "SQLServerHostName")
            SaveOpelogDays = IniValue(iniValues, "SaveOpelogDays")
            StorageRootPath = IniValue(iniValues, "StorageRootPath")
            BackUpRootPath = IniValue(iniValues, "BackUpRootPath")
            Set世代数 = CInt(Val(IniValue(iniValues, "世代数")))
            Set日週月区分 = IniValue(iniValues, "日週月区分")
            Set指定日 = IniValue(iniValues, "指定日")
            Set曜日 = IniValue(iniValues, "曜日")
            Set時刻 = IniValue(iniValues, "時刻")
            SetDilayTime = CInt(Val(IniValue(iniValues, "DilayTime")))

        End Sub

        Private Function IniValue(ByVal iniValues As Dictionary(Of String, String), ByVal iniKey As String) As String

            If iniValues.ContainsKey(iniKey) Then
                Return iniValues(iniKey)
            End If
            Return ""

        End Function

    End Class

End Namespace
