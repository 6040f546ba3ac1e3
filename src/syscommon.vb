Namespace Global.syscommon

    ''' <summary>
    ''' Reads SystemCommon.ini as frm_EvtSet.Put_SetParam writes it: the data, Env and Log folders,
    ''' each with its quotes removed.
    ''' </summary>
    Public Class getcommon

        Public sysdata As String
        Public sysenv As String
        Public syslog As String

        ''' <summary>
        ''' A missing file leaves the three folders empty (the first run, before any settings).
        ''' </summary>
        Public Sub Common(ByVal SysComPath As String)

            sysdata = ""
            sysenv = ""
            syslog = ""
            Dim iniData As New List(Of String)
            Call New StackMasterlist.StackMasterlist().StackDBlist(SysComPath & "\SystemCommon.ini", iniData)
            For Each iniLine As String In iniData
                Dim pos As Integer = iniLine.IndexOf("=")
                If pos < 0 Then Continue For
                Dim iniValue As String = iniLine.Substring(pos + 1).Replace("""", "")
                Select Case iniLine.Substring(0, pos)
                    Case "SystemDataFolder"
                        sysdata = iniValue
                    Case "SystemEnvFolder"
                        sysenv = iniValue
                    Case "SystemLogFolder"
                        syslog = iniValue
                End Select
            Next

        End Sub

    End Class

End Namespace
